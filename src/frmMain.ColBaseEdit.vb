' Edits column-base records held in the 1-based ColBase array by moving values between the
' selected record and the form's controls. Selecting a list entry first saves the outgoing record
' with FormToData, then clears the controls with ClearForm and loads the new record with
' DataToForm. While loading, the form is disabled, and every change handler returns early when the
' form or its sender is disabled. Choosing a column type, member or bolt pattern resets the
' dependent record fields and controls and rebuilds the member, pattern and bolt-count lists.
' SelectColBaseIndex, ColBaseNum, LbLow and the parallel Combo7_Item/Combo7_Keys arrays are shared
' by all of these handlers.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "柱脚データをフォーム要素にセット/フォーム要素をデータにセット"

	''' <summary>
	''' Asks for a name at the cursor, defaulting to "P" plus the next number, so with 3 bases the
	''' default is "P4". Cancel returns "" and ends the method without adding anything.
	''' </summary>
	Private Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		If sender.enabled = False Then Exit Sub
		Dim defval As String = "P" & (ColBaseNum + 1).ToString
		Dim MsPos As Point = System.Windows.Forms.Cursor.Position
		Dim wStr As String = ""
		Do
			wStr = InputBox("追加する柱脚の符号を入力して下さい。", "柱脚追加", defval, MsPos.X, MsPos.Y)
			If wStr = "" Then Me.Refresh() : Exit Sub
			For i As Short = 1 To ColBaseNum
				If wStr = ColBase(i).Name Then
					' Clearing wStr makes Loop Until prompt again, so a duplicate name is never
					' added.
					MsgBox("(" & wStr & ")既に同名の符号が有ります。", MsgBoxStyle.Exclamation, "追加") : wStr = ""
				End If
			Next
		Loop Until wStr <> ""

		EditData = True
		ColBaseNum = ColBaseNum + 1

        ' Records are used from 1 to ColBaseNum, so ReDim Preserve to the new count adds one slot
        ' and keeps the existing records.
        ReDim Preserve ColBase(ColBaseNum)
		ColBase(ColBaseNum).Initialize()
		ColBase(ColBaseNum).Name = wStr
		ColBase(ColBaseNum).Index = ColBaseNum
		With ListBox1
			' The item's ID is the array index, which ColBaseList_SelectedIndexChanged reads into
			' SelectColBaseIndex. Selecting the new item raises that handler, which saves the
			' previous record and loads this one.
			.Items.Add(New ModuleControl.ItemData(ColBase(ColBaseNum).Name, ColBaseNum))
			.SelectedIndex = .Items.Count - 1
		End With
	End Sub

	''' <summary>
	''' An out-of-range index does nothing. If no type radio is checked, ColType is left at 0 and
	''' the method returns before any other field is written.
	''' </summary>
	Public Sub FormToData(ByVal Indx As Integer)
		If Indx < 1 Or Indx > ColBaseNum Then Exit Sub
		With ColBase(Indx)
			.ColType = 0
			If RadioButton1.Checked Then
				.ColType = 1
			ElseIf RadioButton2.Checked Then
				.ColType = 2
			ElseIf RadioButton3.Checked Then
				.ColType = 3
			Else
				Exit Sub
			End If
			If KisoType_0.Checked Then
				.KisoType = 0
			ElseIf KisoType_1.Checked Then
				.KisoType = 1
			ElseIf KisoType_2.Checked Then
				.KisoType = 2
			End If
			.KisoB = Kiso_B.Value
			.ColIndex = Item_Data(ComboBox4)
			With .Bolt
				' ReDim Preserve makes sure Y and a reach index 3 before indices 1 to 3 are
				' assigned, and it keeps any existing values.
				ReDim Preserve .Y(3)
				ReDim Preserve .a(3)
				.KyoudoIndex = Item_Data(ComboBox1)
				.SekkeiKyoudo = Item_Data(ComboBox2)
				Dim BoltIndx As Integer = Item_Data(ComboBox3)
				If Indx > 0 Then
					.Index = BoltList(BoltIndx).Index
					.Name = BoltList(BoltIndx).Name
					.Fai = BoltList(BoltIndx).d
				End If
				.la = NumTextBox1.Value
				.X = NumTextBoxX.Value
				.Y(1) = NumTextBoxY1.Value
				.Y(2) = NumTextBoxY2.Value
				.Y(3) = NumTextBoxY3.Value
				.a(1) = NumTextBoxA1.Value
				.a(2) = NumTextBoxA2.Value
				.a(3) = NumTextBoxA3.Value
				.T_Num = Item_Data(ComboBox5)
				' Combo7_Item maps a combo position to a pattern number (image index + 1), so 0
				' stands for no pattern.
				If ComboBox7.SelectedIndex >= 0 Then
					.Pattern = Combo7_Item(ComboBox7.SelectedIndex)
				Else
					.Pattern = 0
				End If
			End With
			With .BasePL
				.B = NumTextBoxBPL1.Value
				.D = NumTextBoxBPL2.Value
			End With
			.RC.FC = Item_Data(ComboBox6)
		End With
	End Sub
	''' <summary>
	''' Loads a record into the controls. The member and pattern combos are rebuilt for the stored
	''' type before any stored selection is applied to them.
	''' </summary>
	Public Sub DataToForm(ByVal Indx As Integer)
		If Indx < 1 Or Indx > ColBaseNum Then Exit Sub
		ClearForm()
		With ColBase(Indx)
			Dim ChildType As String = ""
			Dim ColType As Short = -1
			' Disabling the form makes RadioButton_CheckedChanged return early, so checking the
			' stored type here does not reset the record's member, bolt and base plate.
			Enabled = False
			If .ColType = 1 Then
				ColType = 1 : ChildType = "H"
				RadioButton1.Checked = True
			ElseIf .ColType = 2 Then
				ColType = 2 : ChildType = "B"
				RadioButton2.Checked = True
			ElseIf .ColType = 3 Then
				ChildType = "C" : ColType = 3
				RadioButton3.Checked = True
			End If
			Enabled = True
			Call Make_MemListComboBox(ColType)
			Call Make_BoltPatternComboBox(ChildType)
			' ComboBox4 must already be filled by Make_MemListComboBox, otherwise the stored
			' member cannot be selected.
			List_Index(ComboBox4, .ColIndex)
			' KisoType_CheckedChanged stores the width it shows; a width that is stored is kept.
			Dim wKisoB As Single = .KisoB
			If .KisoType = 0 Then
				KisoType_0.Checked = True
			ElseIf .KisoType = 1 Then
				KisoType_1.Checked = True
			ElseIf .KisoType = 2 Then
				KisoType_2.Checked = True
			End If
			.KisoB = wKisoB
			' The width controls are enabled only for KisoType 1 and 2, and the stored width is
			' written back only when they are enabled.
			Kiso_LB.Enabled = Not KisoType_0.Checked
			Kiso_B.Enabled = Not KisoType_0.Checked
			If Kiso_B.Enabled Then Kiso_B.Value = .KisoB
			With .Bolt
				List_Index(ComboBox1, .KyoudoIndex)
				List_Index(ComboBox2, .SekkeiKyoudo)
				List_Index(ComboBox3, .Index)
				If .Index > 0 And .Index <= BoltListNum Then
					' The minimum anchor length is 8 times the bolt diameter, for example d = 24
					' gives 192. It goes into the label and LbLow, and only for an index within 1
					' to BoltListNum.
					Dim wlowVal As Single = 8 * BoltList(.Index).d
					Label105.Text = "8d以上(≧" & wlowVal.ToString & "mm)"
					LbLow = wlowVal
				Else
					Label105.Text = "8d以上"
				End If
				NumTextBox1.Text = .la
				NumTextBoxX.Text = .X
				NumTextBoxY1.Text = .Y(1)
				NumTextBoxY2.Text = .Y(2)
				NumTextBoxY3.Text = .Y(3)
				NumTextBoxA1.Text = .a(1)
				NumTextBoxA2.Text = .a(2)
				NumTextBoxA3.Text = .a(3)
				If .Pattern > 0 Then
					Dim SelItemNum As Integer = -1
					' ComboBox7 is disabled while it is selected, so its handler returns without
					' proposing pitches from the member size over the stored X and Y. If no
					' position holds the stored pattern, the index is -1.
					ComboBox7.Enabled = False
					For i As Integer = 0 To ComboBox7.Items.Count - 1
						If Combo7_Item(i) = .Pattern Then
							SelItemNum = i
							Exit For
						End If
					Next
					ComboBox7.SelectedIndex = SelItemNum
					ComboBox7.Enabled = True
					Dim nx As Integer = 0, ny As Integer = 0
					Call BoltPatternNxNy(Indx, nx, ny)
					' BoltPatternNxNy returns the pattern's column and row counts. A pitch box is
					' shown only when its direction has more than one bolt.
					NumTextBoxX.Visible = (nx > 1) : NumTextBoxY1.Visible = (ny > 1)
				End If

				' Combobox5_Items proposes a D; a D that is stored is kept.
				Dim wD As Single = .D
				Call Combobox5_Items(Indx)
				If wD <> 0 Then .D = wD : NumTextBoxD.Text = wD

				' T_Num is selected only after Combobox5_Items has rebuilt the count list for the
				' current pattern.
				List_Index(ComboBox5, .T_Num)
			End With
			With .BasePL
				NumTextBoxBPL1.Text = .B
				NumTextBoxBPL2.Text = .D
			End With
			With .RC
				List_Index(ComboBox6, .FC)
			End With
			Call Set_ControlEnabled()
		End With
	End Sub
	''' <summary>
	''' The radios are disabled while they are unchecked, so RadioButton_CheckedChanged returns
	''' early instead of resetting the record.
	''' </summary>
	Public Sub ClearForm()
		RadioButton1.Enabled = False
		RadioButton2.Enabled = False
		RadioButton3.Enabled = False
		RadioButton1.Checked = False
		RadioButton2.Checked = False
		RadioButton3.Checked = False
		RadioButton1.Enabled = True
		RadioButton2.Enabled = True
		RadioButton3.Enabled = True
		ComboBox4.Items.Clear()
		Init_Combo(ComboBox1, -1)
		Init_Combo(ComboBox2, -1)
		Init_Combo(ComboBox3, -1)
		Init_Text(NumTextBoxX, "")
		Init_Text(NumTextBoxY1, "")
		Init_Text(NumTextBoxY2, "")
		Init_Text(NumTextBoxY3, "")
		Init_Text(NumTextBoxA1, "")
		Init_Text(NumTextBoxA2, "")
		Init_Text(NumTextBoxA2, "")
		Init_Text(NumTextBoxBPL1, "")
		Init_Text(NumTextBoxBPL2, "")
		Init_Text(NumTextBoxD, "")
		Init_Combo(ComboBox5, -1)
		Init_Combo(ComboBox6, -1)
		Init_Combo(ComboBox7, -1)
		Call ResultClear()
	End Sub
	Public Sub ResultClear()
		' Clearing with AutoRedraw on also clears the persistent drawing on Pict. Setting
		' Rows.Count to 1 keeps only the grid's first row.
		Pict.AutoRedraw = True : Pict.Cls() : Pict.AutoRedraw = False
		Lb21.Text = ""
		Lb22.Text = ""
		Lb23.Text = ""
		Lb24.Text = ""
		Lb31.Text = ""
		Lb32.Text = ""
		Lb33.Text = ""
		Lb34.Text = ""
		Lb35.Text = ""
		Lb36.Text = ""
		Lb37.Text = ""
		Lb38.Text = ""
		Lb41.Text = ""
		Lb42.Text = ""
		Lb43.Text = ""
		Grd1.Rows.Count = 1
	End Sub
	''' <summary>
	''' Runs for both the unchecked and the newly checked radio, and reads whichever radio is
	''' checked now. It returns early while loading, when its sender is disabled by ClearForm, or
	''' when ComboBox1 has no items.
	''' </summary>
	Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged

		If Me.Enabled = False Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If ComboBox1.Items.Count < 1 Then Exit Sub

		Dim ChildType As String = ""
		Dim ColType As Short = -1
		If RadioButton1.Checked Then
			ColType = 1 : ChildType = "H"
		ElseIf RadioButton2.Checked Then
			ColType = 2 : ChildType = "B"
		ElseIf RadioButton3.Checked Then
			ChildType = "C" : ColType = 3
		End If

		EditData = True

		ComboBox4.Items.Clear()
		Init_Combo(ComboBox1, -1)
		Init_Combo(ComboBox2, -1)
		Init_Combo(ComboBox3, -1)
		Init_Text(NumTextBoxX, "")
		Init_Text(NumTextBoxY1, "")
		Init_Text(NumTextBoxY2, "")
		Init_Text(NumTextBoxY3, "")
		Init_Text(NumTextBoxA1, "")
		Init_Text(NumTextBoxA2, "")
		Init_Text(NumTextBoxA3, "")
		Init_Text(NumTextBoxBPL1, "")
		Init_Text(NumTextBoxBPL2, "")
		Init_Text(NumTextBoxD, "")
		Init_Combo(ComboBox5, -1)
		Init_Combo(ComboBox6, -1)

		Call ResultClear()

		Call Make_MemListComboBox(ColType)
		Call Make_BoltPatternComboBox(ChildType)

		' Without a selected base, only the controls are rebuilt and no record is changed.
		If SelectColBaseIndex <= 0 Then GoTo LABEL_EXIT
		With ColBase(SelectColBaseIndex)
			'柱脚タイプセット
			.ColType = ColType
			' A new type invalidates the member, bolt and base plate, so all three are reset. FC
			' falls back to 18 when ComboBox6 has nothing selected or its first entry selected.
			.ColIndex = 0 '部材は未定
			.Bolt.Initialize()
			.BasePL.Initialize()
			'コンクリート強度 初期値18
			If ComboBox6.SelectedIndex <= 0 Then
				List_Index(ComboBox6, 18)
				ColBase(SelectColBaseIndex).RC.FC = 18
			End If

		End With

' The GoTo from a missing selection still leads to the redraw request.
LABEL_EXIT:
		RefreshFlg = True
		Me.Refresh()

	End Sub
	''' <summary>
	''' Lists only the MemList entries whose Type equals Typ - 1, so Typ 1, 2 and 3 match types 0, 1
	''' and 2. The arrays are filled from index 1.
	''' </summary>
	Public Sub Make_MemListComboBox(ByVal Typ As Integer)

		Dim Sort_Num As Integer = 0
		Dim Sort_ele() As String = New String(MemListNum) {}
		Dim Sort_Ele_Point() As Integer = New Integer(MemListNum) {}

		Dim wIndx As Short
		For wIndx = 1 To MemListNum
			If MemList(wIndx).Type = Typ - 1 Then
				Sort_Num = Sort_Num + 1
				Dim wStr As String = ""
				With MemList(wIndx)
					If Typ = 1 Then
						' Each dimension is formatted as six zero-padded digits and joined into
						' one key, so string order follows numeric order by the first dimension,
						' then the next. For example, H 300 gives "000300…", which sorts before H
						' 350.
						wStr = .H.ToString("000000") & .B.ToString("000000") & .Tw.ToString("000000") & .Tf.ToString("000000")
					ElseIf Typ = 2 Then
						wStr = .B.ToString("000000") & .H.ToString("000000") & .T.ToString("000000")
					ElseIf Typ = 3 Then
						wStr = .D.ToString("000000") & .T.ToString("000000")
					End If
				End With
				Sort_ele(Sort_Num) = wStr
				Sort_Ele_Point(Sort_Num) = wIndx
			End If
		Next

		' After QuickSort, Sort_Ele_Point is read in order from 1 to Sort_Num to add the members
		' to the combo.
		QuickSort(Sort_ele, Sort_Num, Sort_Ele_Point)
		With ComboBox4
			.Items.Clear()
			For indx As Short = 1 To Sort_Num
				Dim w As Integer = Sort_Ele_Point(indx)
				If MemList(w).Type = Typ - 1 Then
					.Items.Add(New ModuleControl.ItemData(MemList(w).Name, w))
				End If
			Next
		End With

	End Sub

	''' <summary>
	''' Keeps the ImageList1 images whose key contains Key ("H", "B" or "C"). Because IndexOf("")
	''' returns 0, an empty Key, as for an unknown type, keeps every image. The two arrays are
	''' indexed by combo position and hold the image index + 1 and the image key.
	''' </summary>
	Public Sub Make_BoltPatternComboBox(ByVal Key As String)
		Dim itmNum As Short = ImageList1.Images.Count
		ReDim Combo7_Item(itmNum)
		ReDim Combo7_Keys(itmNum)
		With ComboBox7
			.Items.Clear()
			Dim wNum As Short = 0
			For indx As Short = 0 To itmNum - 1
				Dim KeyStr As String = ImageList1.Images.Keys(indx)
				If KeyStr.IndexOf(Key) >= 0 Then
					Combo7_Item(wNum) = indx + 1
					Combo7_Keys(wNum) = KeyStr
					wNum += 1
					.Items.Add(ImageList1.Images.Item(indx))
				End If
			Next
		End With
	End Sub

	''' <summary>
	''' The items are Image objects, drawn at the item's top-left corner. An Index of -1 means there
	''' is no item to draw.
	''' </summary>
	Private Sub ComboBox7_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboBox7.DrawItem

		If e.Index < 0 Then Exit Sub
		e.DrawBackground()
		Dim cmb As ComboBox = CType(sender, ComboBox)
		Dim pos As Point
		pos.X = e.Bounds.X : pos.Y = e.Bounds.Y
		If e.Index > -1 Then
			Dim img As Image = CType(cmb.Items(e.Index), Image)
			e.Graphics.DrawImage(img, pos)
			e.DrawFocusRectangle()
		End If

	End Sub

	''' <summary>
	''' Stores the chosen pattern and shows pitch boxes by column and row count. It proposes default
	''' pitches from the member size, then rebuilds the bolt-count list.
	''' </summary>
	Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged

		If Me.Enabled = False Then Exit Sub
		If SelectColBaseIndex <= 0 Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If ComboBox7.SelectedIndex < 0 Then Exit Sub

		Dim indx As Short = Combo7_Item(ComboBox7.SelectedIndex)
		Dim keyStr As String = Combo7_Keys(ComboBox7.SelectedIndex)
		Dim nx As Integer = 0, ny As Integer = 0
		Dim PatternChg As Boolean = False
		If ColBase(SelectColBaseIndex).Bolt.Pattern <> indx Then
			PatternChg = True
			ColBase(SelectColBaseIndex).Bolt.Pattern = indx
		End If
		Call BoltPatternNxNy(SelectColBaseIndex, nx, ny)
		LabelX.Enabled = (nx > 1)
		NumTextBoxX.Visible = (nx > 1)
		LabelY.Enabled = (ny > 1)
		NumTextBoxY1.Visible = (ny > 1)
		NumTextBoxY2.Visible = (ny > 2)
		NumTextBoxY3.Visible = (ny > 3)

		With ColBase(SelectColBaseIndex)
			With .Bolt
				' Pitches in directions the pattern lacks are zeroed in both the record and the
				' text box, so values from the previous pattern do not survive.
				If nx < 2 Then .X = 0
				If ny < 2 Then .Y(1) = 0
				If ny < 3 Then .Y(2) = 0
				If ny < 4 Then .Y(3) = 0
			End With
			If nx < 2 Then NumTextBoxX.Text = ""
			If ny < 2 Then NumTextBoxY1.Text = ""
			If ny < 3 Then NumTextBoxY2.Text = ""
			If ny < 4 Then NumTextBoxY3.Text = ""

			Dim wColType As Integer = .ColType
			Dim bH As Single = 0
			Dim hH As Single = 0
			Dim Tf As Single = 0
			' H uses flange width, depth and Tf; box uses B, H and T; round uses D for both, and
			' Tf stays 0. With no member, all stay 0 and no default is proposed.
			If .ColIndex > 0 Then
				If wColType = 1 Then
					bH = MemList(.ColIndex).B
					hH = MemList(.ColIndex).H
					Tf = MemList(.ColIndex).Tf
				ElseIf wColType = 2 Then
					bH = MemList(.ColIndex).B
					hH = MemList(.ColIndex).H
					Tf = MemList(.ColIndex).T
				ElseIf wColType = 3 Then
					bH = MemList(.ColIndex).D
					hH = MemList(.ColIndex).D
				End If
			End If
			' Defaults are proposed only when the pattern actually changed, so reselecting the
			' same pattern keeps edited pitches.
			If PatternChg Then
				With ColBase(SelectColBaseIndex)
					If wColType = 1 Then
						If nx > 1 And bH > 0 Then
							bH = bH / 2
							' X is half the flange width, rounded to the nearest 10: B = 175 gives
							' 87.5, Int(8.75 + 0.5) = 9, so X = 90.
							bH = 10 * Int(bH / 10 + 0.5)
							NumTextBoxX.Text = bH.ToString()
							.Bolt.X = bH
						End If

						If ny > 1 And hH > 0 Then
							Dim wY As Single = hH
							' Pattern 1 puts Y at depth + 100. Other patterns divide the depth
							' inside the flanges by the row count: H = 400, Tf = 13, ny = 2 gives
							' 374 / 2 = 187, rounded to 190. The same value fills Y2 and Y3 when
							' those rows exist.
							If .Bolt.Pattern = 1 Then
								wY = wY + 100
							Else
								wY = wY - 2 * Tf
								wY = wY / ny
								wY = 10 * Int(wY / 10 + 0.5)
							End If

							NumTextBoxY1.Text = wY.ToString
							.Bolt.Y(1) = wY
							If ny > 2 Then
								NumTextBoxY2.Text = wY.ToString : .Bolt.Y(2) = wY
							End If
							If ny > 3 Then
								NumTextBoxY3.Text = wY.ToString : .Bolt.Y(3) = wY
							End If
						End If

					ElseIf wColType = 2 Or wColType = 3 Then
						' For box and round columns, the pitch is the width + 100, for example D =
						' 300 gives 400. The depth falls back to the width when it is 0.
						If nx > 1 And bH > 0 Then
							NumTextBoxX.Text = (bH + 100).ToString : .Bolt.X = bH + 100
						End If
						If ny > 1 And bH > 0 Then
							If hH <= 0 Then hH = bH
							NumTextBoxY1.Text = (hH + 100).ToString : .Bolt.Y(1) = hH + 100
						End If
					End If
				End With
			End If

		End With
		' A T_Num of 0 takes the first count offered. Otherwise the stored count is selected
		' again.
		Call Combobox5_Items(SelectColBaseIndex)
		With ColBase(SelectColBaseIndex).Bolt
			If .T_Num = 0 Then
				If ComboBox5.Items.Count > 0 Then
					ComboBox5.SelectedIndex = 0 : .T_Num = Item_Data(ComboBox5)
				End If
			Else
				List_Index(ComboBox5, .T_Num)
			End If
		End With

		Pict.Focus()
		EditData = True
		RefreshFlg = True

		Me.Refresh()

	End Sub

	''' <summary>
	''' Lists the intermediate bolt counts the pattern allows and proposes their position D. It
	''' needs Indx ≥ 1, a type from 1 to 3 and a chosen member, otherwise the combo and D are left
	''' untouched. It overwrites D and D_PosY, which is why DataToForm puts a stored D back
	''' afterwards.
	''' </summary>
	Private Sub Combobox5_Items(ByVal Indx As Integer)
		If Indx < 1 Then Exit Sub
		Dim nx As Integer = 0, ny As Integer = 0 '列 行
		Call BoltPatternNxNy(Indx, nx, ny)
		Dim itemIndex As Integer = -1
		If ComboBox5.Items.Count > 0 Then itemIndex = ComboBox5.SelectedIndex
		With ColBase(Indx)
			'中間ボルト本数
			Dim hH As Single = 0
			Dim wColType As Integer = .ColType
			If wColType >= 1 And wColType <= 3 Then
				If .ColIndex > 0 Then
					If .ColType = 1 Then
						hH = MemList(.ColIndex).H
					ElseIf .ColType = 2 Then
						hH = MemList(.ColIndex).H
					ElseIf .ColType = 3 Then
						hH = MemList(.ColIndex).D
					End If
					With .Bolt
						.D = 0
						.D_PosY = 0
						ComboBox5.Enabled = False
						ComboBox5.Items.Clear()
						Dim Dhalf As Single = hH / 2

						NumTextBoxD.Text = ""

						Select Case wColType
							Case 1 'H
								Dim bolt_pattern As Short = .Pattern
								.D_PosY = -1
								If bolt_pattern = 1 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("1本", 1))
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									' D lies halfway between the member depth and the outer row.
									' Pattern 1 with hH = 400 and Y1 = 500 gives 450. Pattern 3
									' with Y1 = 190 gives (190 + 400) / 2 = 295, and patterns 4
									' and 5 also add Y2 and Y3.
									NumTextBoxD.Text = (hH + (.Y(1) - hH) / 2).ToString
								ElseIf bolt_pattern = 2 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									NumTextBoxD.Text = Dhalf.ToString
								ElseIf bolt_pattern = 3 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									ComboBox5.Items.Add(New ModuleControl.ItemData("4本", 4))
									NumTextBoxD.Text = ((.Y(1) + hH) / 2).ToString
								ElseIf bolt_pattern = 4 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									ComboBox5.Items.Add(New ModuleControl.ItemData("4本", 4))
									ComboBox5.Items.Add(New ModuleControl.ItemData("6本", 6))
									NumTextBoxD.Text = ((.Y(1) + .Y(2) + hH) / 2).ToString
								ElseIf bolt_pattern = 5 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									ComboBox5.Items.Add(New ModuleControl.ItemData("4本", 4))
									ComboBox5.Items.Add(New ModuleControl.ItemData("6本", 6))
									ComboBox5.Items.Add(New ModuleControl.ItemData("8本", 8))
									NumTextBoxD.Text = ((.Y(1) + .Y(2) + .Y(3) + hH) / 2).ToString
								End If
							Case 2, 3
								Dim bolt_pattern As Short = .Pattern
								.D_PosY = -1
								' Box and round columns share this table. Patterns 6 to 9 and 10
								' to 13 are handled in the same pairs.
								If bolt_pattern = 6 Or bolt_pattern = 10 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("1本", 1))
									NumTextBoxD.Text = (hH / 2).ToString
								ElseIf bolt_pattern = 7 Or bolt_pattern = 11 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("1本", 1))
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									NumTextBoxD.Text = (hH + (.Y(1) - hH) / 2).ToString
								ElseIf bolt_pattern = 8 Or bolt_pattern = 12 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									NumTextBoxD.Text = (hH / 2).ToString
								ElseIf bolt_pattern = 9 Or bolt_pattern = 13 Then
									ComboBox5.Items.Add(New ModuleControl.ItemData("2本", 2))
									ComboBox5.Items.Add(New ModuleControl.ItemData("4本", 4))
									NumTextBoxD.Text = (hH + (.Y(1) - hH) / 2).ToString
								End If
						End Select

						' D is read back from the text box, so the record holds the value that is
						' displayed.
						.D = NumTextBoxD.Value
						' Setting index 0 throws when no count was added, for example when the
						' pattern matches no branch. That case is ignored and the combo stays
						' empty. The stored count stays chosen where the new list has it.
						Try
							ComboBox5.SelectedIndex = 0
						Catch ex As Exception
						End Try
						' If the stored count is not in the new list, index 0 stays selected.
						' T_Num is then read back, so the record always holds the count that is
						' shown.
						List_Index(ComboBox5, .T_Num)
						.T_Num = Item_Data(ComboBox5)
						ComboBox5.Enabled = True
					End With
				End If
			End If
		End With
	End Sub

	Private Sub BoltKyoudo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		If Me.Enabled = False Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If ComboBox1.SelectedIndex < 0 Then Exit Sub
		If SelectColBaseIndex < 1 Then Exit Sub
		' The selected item's ID is stored as the bolt strength index.
		With CType(ComboBox1.SelectedItem, ModuleControl.ItemData)
			ColBase(SelectColBaseIndex).Bolt.KyoudoIndex = CType(.ID, Short)
		End With
		EditData = True : RefreshFlg = True : Me.Refresh()

	End Sub
	Private Sub BoltSekkeiKyoudo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
		If Me.Enabled = False Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If ComboBox2.SelectedIndex < 0 Then Exit Sub
		If SelectColBaseIndex < 1 Then Exit Sub
		' The selected item's ID is stored as the design strength.
		With CType(ComboBox2.SelectedItem, ModuleControl.ItemData)
			ColBase(SelectColBaseIndex).Bolt.SekkeiKyoudo = CType(.ID, Short)
		End With
		EditData = True : RefreshFlg = True : Me.Refresh()

	End Sub
	Private Sub BoltList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
		If Me.Enabled = False Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If SelectColBaseIndex < 1 Then Exit Sub
		If ComboBox3.SelectedIndex < 0 Then Exit Sub
		Dim Index As Integer = CType(ComboBox3.SelectedItem, ModuleControl.ItemData).ID

		' The anchor length is raised to at least 8d: with d = 20, any length under 160 becomes
		' 160.
		Dim wfai As Single = 8 * BoltList(Index).d
		If NumTextBox1.Value < wfai Then
			NumTextBox1.Text = wfai
		End If
		LbLow = wfai : Label105.Text = "8d以上(≧" & wfai.ToString & "mm)"


		With ColBase(SelectColBaseIndex).Bolt
			'アンカーインデックス
			.Index = Index
			'直径
			.Fai = BoltList(Index).d
			'長さ
			.la = NumTextBox1.Value
		End With

		'強度 SNR490適し
		Dim Idx_Kyodo As Integer = Item_Data(ComboBox1)
		' For strength index 2, a bolt whose la(2) is not positive only has the other grade. The
		' strength combo is then reset to its first item, which raises
		' BoltKyoudo_SelectedIndexChanged to store it.
		If Idx_Kyodo = 2 Then
			If BoltList(Index).la(Idx_Kyodo) <= 0 Then
				MsgBox(BoltList(Index).Name & "の強度はSNR400Bのみです。", MsgBoxStyle.Exclamation, "ボルト強度選択")
				ComboBox1.SelectedIndex = 0
			End If
		End If

		EditData = True : RefreshFlg = True : Me.Refresh()

	End Sub

	Private Sub ColBaseList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
		If Me.enabled = False Then Exit Sub
		If sender.Enabled = False Then Exit Sub
		If ListBox1.SelectedIndex < 0 Then Exit Sub		'初期化エラー時

		' The outgoing record is saved before SelectColBaseIndex changes, otherwise unsaved
		' control values would be lost.
		If SelectColBaseIndex > 0 And SelectColBaseIndex <= ColBaseNum Then
			'表データの保存
			FormToData(SelectColBaseIndex)
		End If

		' LbLow is reset here and set again by DataToForm only when the stored bolt is in range.
		LbLow = 0
		Dim BaseItem As ModuleControl.ItemData = ListBox1.SelectedItem
		SelectColBaseIndex = BaseItem.ID
		' Loading with the form disabled keeps the change handlers from resetting the record being
		' shown.
		Me.Enabled = False
		Call Me.ClearForm()
		Call Me.DataToForm(SelectColBaseIndex)
		' Label5 and NumTextBoxA3 are shown only for KisoType 1.
		Label5.Visible = KisoType_1.Checked
		NumTextBoxA3.Visible = KisoType_1.Checked
		Me.Enabled = True
		RefreshFlg = True
		Me.Refresh()
	End Sub

	''' <summary>
	''' A new member invalidates the bolt and base plate, so both the record and the controls are
	''' reset.
	''' </summary>
	Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
		If Me.enabled = False Then Exit Sub
		If sender.enabled = False Then Exit Sub
		If ComboBox4.SelectedIndex < 0 Then Exit Sub

		Init_Combo(ComboBox1, -1)
		Init_Combo(ComboBox2, -1)
		Init_Combo(ComboBox3, -1)
		Init_Text(NumTextBox1, "")
		Init_Text(NumTextBoxX, "")
		Init_Text(NumTextBoxY1, "")
		Init_Text(NumTextBoxY2, "")
		Init_Text(NumTextBoxY3, "")
		Init_Text(NumTextBoxA1, "")
		Init_Text(NumTextBoxA2, "")
		Init_Text(NumTextBoxA3, "")
		Init_Text(NumTextBoxBPL1, "")
		Init_Text(NumTextBoxBPL2, "")
		Init_Text(NumTextBoxD, "")
		Init_Combo(ComboBox5, -1)
		Init_Combo(ComboBox6, -1)

		With Me.ComboBox7
			' ComboBox7 is disabled while its selection is cleared, so its handler returns early
			' instead of running with no pattern.
			.Enabled = False
			.SelectedIndex = -1
			.Enabled = True
		End With

		Call ResultClear()

		If SelectColBaseIndex > 0 Then
			With ColBase(SelectColBaseIndex)
				'アンカーデータ初期化
				.Bolt.Initialize()
				.BasePL.Initialize()

				'コンクリート強度 初期値18
				If ComboBox6.SelectedIndex <= 0 Then
					List_Index(ComboBox6, 18)
					ColBase(SelectColBaseIndex).RC.FC = 18
				End If
			End With
		End If

		Select_MemList()
	End Sub
#End Region

End Class
