' Builds the built-in catalogues of bolts, bolt strength grades and member sections from
' comma-separated text into 1-based arrays, and handles the list of column bases that the form
' edits. Picking a member section, editing a numeric box, renaming, moving or deleting a base
' writes into ColBase, sets EditData and RefreshFlg, then calls Me.Refresh. Form_Paint reacts to
' RefreshFlg by drawing and calling Keisan once per request, then Set_ControlEnabled enables or
' hides controls from the loaded file, list contents and selections. Handlers check Enabled on the
' form and on their sender, so values set while a control is disabled, as Init_Text and Init_Combo
' do, don't fire the edit logic.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "変数宣言"
    '

#End Region

#Region "リスト選択"

    Private Sub Select_MemList()
        ' The ItemData ID of the chosen section is its index into MemList, whose slot 0 is unused,
        ' so an ID of 0 or less changes nothing.
        Dim i As Integer = CType(ComboBox4.SelectedItem, ModuleControl.ItemData).ID
        If i > 0 Then
            With MemList(i)
                ' The base plate starts as the section plus a margin: 50 for H, 100 for box, and
                ' D+100 on both sides for pipe. For example, H-200x100x5.5x8 (B=100, H=200) gives
                ' BPL1=150 and BPL2=250.
                If .Type = 0 Then
                    '"H"の場合 
                    NumTextBoxBPL1.Text = .B + 50
                    NumTextBoxBPL2.Text = .H + 50
                ElseIf .Type = 1 Then
                    '"□"の場合
                    NumTextBoxBPL1.Text = .B + 100
                    NumTextBoxBPL2.Text = .H + 100
                ElseIf .Type = 2 Then
                    '"○"の場合 
                    NumTextBoxBPL1.Text = .D + 100
                    NumTextBoxBPL2.Text = .D + 100 '"○"の場合 
                End If
                ' Anchor distances are filled in only when they are still zero or negative, so
                ' values the user has already typed are kept. With BPL1=150, each one that is
                ' filled becomes 250.
                If NumTextBoxA1.Value <= 0 Then
                    NumTextBoxA1.Text = NumTextBoxBPL1.Value + 100
                End If
                If NumTextBoxA2.Value <= 0 Then
                    NumTextBoxA2.Text = NumTextBoxBPL1.Value + 100
                    NumTextBoxA3.Text = NumTextBoxBPL1.Value + 100
                End If
                ' The section and the derived plate and bolt sizes are stored only when a base is
                ' selected; otherwise they stay on the form alone.
                If SelectColBaseIndex > 0 Then
                    '
                    With ColBase(SelectColBaseIndex)
                        .ColIndex = i
                        .BasePL.B = NumTextBoxBPL1.Value
                        .BasePL.D = NumTextBoxBPL2.Value
                        .Bolt.a(1) = NumTextBoxA1.Value
                        .Bolt.a(2) = NumTextBoxA2.Value
                        .Bolt.a(3) = NumTextBoxA3.Value
                    End With
                End If
                EditData = True
                RefreshFlg = True
                Me.Refresh()
            End With
        End If
    End Sub
    '============================================================================================
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If Me.Enabled Then
            If sender.enabled Then
                If ComboBox5.SelectedIndex >= 0 Then
                    ' The chosen item's ID is stored as the base's T_Num, not its list position.
                    With CType(ComboBox5.SelectedItem, ModuleControl.ItemData)
                        ColBase(SelectColBaseIndex).Bolt.T_Num = .ID
                    End With
                    '
                    EditData = True
                    RefreshFlg = True
                    Me.Refresh()
                End If
            End If
        End If
    End Sub
    '============================================================================================
    'コントロール初期化
    Sub Init_Text(ByVal text_Box As Object, _
                  Optional ByVal Txt As String = "")
        '
        text_Box.enabled = False
        ' The box is disabled while its text is set, so handlers that check sender.enabled, such
        ' as NumTextBoxXY_Validated, ignore this programmatic change.
        text_Box.text = Txt
        text_Box.enabled = True
    End Sub
    '============================================================================================
    Sub Init_Combo(ByVal Combo_Box As Object, _
                   Optional ByVal Indx As Integer = -1)
        '
        Combo_Box.enabled = False
        ' An index of -1, the default, clears the selection; disabling first keeps
        ' SelectedIndexChanged handlers that check Enabled from treating it as a user edit.
        Combo_Box.SelectedIndex = Indx
        Combo_Box.enabled = True
    End Sub
    '============================================================================================
    Private Sub Set_BoltList()

        ' Each entry holds name, d, Ae, s, la(1), la(2). For example, "M16, 16, 157, 33, 128, 128"
        ' gives Name "M16", d=16, Ae=157, s=33 and la(1)=la(2)=128.
        Dim BoltListName() As String = _
            {"M12, 12, 84.3, 22, 96, 0", _
             "M16, 16, 157, 33, 128, 128", _
             "M20, 20, 245, 35.5, 160, 160", _
             "M22, 22, 303, 38, 176, 176", _
             "M24, 24, 353, 40.5, 192, 192", _
             "M27, 27, 459, 42.5, 216, 216"}
        Dim i As Integer
        '
        BoltListNum = BoltListName.Length
        ' ReDim to Length gives indices 0..Length, and entries are written from 1, so slot 0 stays
        ' unused and the catalogue is 1-based.
        ReDim BoltList(BoltListNum)
        '
        For i = 0 To BoltListNum - 1
            Dim Dim_Val() As String = BoltListName(i).Split(","c)
            With BoltList(i + 1)
                .Initialize()
                .Index = i + 1
                .Name = Dim_Val(0)
                ' Single.Parse accepts the leading space left by splitting on ", ", so the fields
                ' need no Trim.
                .d = Single.Parse(Dim_Val(1))
                .Ae = Single.Parse(Dim_Val(2))
                .s = Single.Parse(Dim_Val(3))
                .la(1) = Single.Parse(Dim_Val(4))
                .la(2) = Single.Parse(Dim_Val(5))

            End With
        Next i
    End Sub
    '============================================================================================
    Private Sub Set_BoltKyoudoList()
        ' Each entry holds name, F, Fu, so "SNR400B,235,400" gives F=235 and Fu=400, stored from
        ' index 1 like the bolt list.
        Dim BoltKyoudoListName() As String = _
            {"SNR400B,235,400", _
             "SNR490B,325,490"}
        Dim i As Integer

        '
        BoltKyoudoListNum = BoltKyoudoListName.Length
        ReDim BoltKyoudoList(BoltKyoudoListNum)
        '
        For i = 0 To BoltKyoudoListNum - 1
            Dim Dim_Val() As String = BoltKyoudoListName(i).Split(","c)
            '
            With BoltKyoudoList(i + 1)
                .Index = i + 1
                .Name = Dim_Val(0)
                .F = Single.Parse(Dim_Val(1))
                .Fu = Single.Parse(Dim_Val(2))
            End With
        Next i
    End Sub
    '============================================================================================
    Private Sub Set_MemList()
        ' The first field picks the shape. H rows give H, B, tw, tf; box rows give H, B, t; pipe
        ' rows give D, t. The trailing commas on box and pipe rows only add empty fields that are
        ' never parsed.
        Dim MemListName() As String = _
            {"H, 150 ,75, 5, 7", _
             "H, 175, 90 ,5, 8", _
             "H, 175, 175, 7.5, 11", _
             "H, 198, 99, 4.5, 7", _
             "H, 200, 100, 5.5, 8", _
             "H, 248, 124, 5, 8", _
             "H, 250, 125, 6, 9", _
             "H, 298, 149, 5.5, 8", _
             "H, 300, 150, 6.5, 9", _
             "H, 346, 174, 6, 9", _
             "H, 350, 175, 7, 11", _
             "H, 396, 199, 7, 11", _
             "H, 400, 200, 8, 13", _
             "H, 148, 100, 6, 9", _
             "H, 194, 150, 6, 9", _
             "H, 244, 175, 7, 11", _
             "H, 294, 200, 8, 12", _
             "H, 298, 201, 9, 14", _
             "H, 336, 249, 8, 12", _
             "H, 340, 250, 9, 14", _
             "H, 150, 150, 7, 10", _
             "H, 200, 200, 8, 12", _
             "H, 248, 249, 8, 13", _
             "H, 250, 250, 9, 14", _
             "H, 100, 50, 5, 7", _
             "H, 125, 60, 6, 8", _
             "H, 240, 250, 9, 14", _
             "H, 100, 100, 6, 8", _
             "H, 125, 125, 6.5, 9", _
             "H, 175, 175, 11, 13", _
             "H, 300, 300, 10, 15", _
             "□,80,40,2.8,", _
             "□,90,45,2.8,", _
             "□,100,50,3.2,", _
             "□,125,75,3.2,", _
             "□,150,100,3.2,", _
             "□,200,100,4.5,", _
             "□,250,125,4.5,", _
             "□,300,150,6,", _
             "□,75,75,2.8,", _
             "□,80,80,2.8,", _
             "□,90,90,2.8,", _
             "□,100,100,3.2,", _
             "□,125,125,3.2,", _
             "□,150,150,3.2,", _
             "□,175,175,4.5,", _
             "□,200,200,4.5,", _
             "□,250,250,6,", _
             "□,300,300,6,", _
             "○,101.6,3.2,,", _
             "○,114.3,2.8,,", _
             "○,139.8,2.8,,", _
             "○,165.2,4.5,,", _
             "○,190.7,4.5,,", _
             "○,216.3,6,,", _
             "○,267.4,6,,", _
             "○,318.5,6,,", _
             "○,355.6,6,,"}
        Dim i As Integer
        '
        MemListNum = MemListName.Length
        ReDim MemList(MemListNum)
        '
        For i = 0 To MemListNum - 1
            Dim Dim_Val() As String = MemListName(i).Split(","c)
            With MemList(i + 1)
                .Index = i + 1
                ' nSta is the last field joined into the display name. It stays 0 for an unknown
                ' tag, so then only field 1 is appended.
                Dim nSta As Short = 0
                If Dim_Val(0) = "H" Then
                    .Type = 0
                    .name = "H-"
                    .H = Single.Parse(Dim_Val(1))
                    .B = Single.Parse(Dim_Val(2))
                    .tw = Single.Parse(Dim_Val(3))
                    .tf = Single.Parse(Dim_Val(4))
                    nSta = 4
                ElseIf Dim_Val(0) = "□" Then
                    .Type = 1
                    .name = "□-"
                    .H = Single.Parse(Dim_Val(1))
                    .B = Single.Parse(Dim_Val(2))
                    .t = Single.Parse(Dim_Val(3))
                    nSta = 3
                ElseIf Dim_Val(0) = "○" Then
                    .Type = 2
                    .name = "○-"
                    .D = Single.Parse(Dim_Val(1))
                    .t = Single.Parse(Dim_Val(2))
                    nSta = 2
                End If
                ' The name is built from the trimmed fields joined by "x". For example, "H, 150
                ' ,75, 5, 7" becomes "H-150x75x5x7", "□,80,40,2.8," becomes "□-80x40x2.8" and
                ' "○,101.6,3.2,," becomes "○-101.6x3.2".
                .Name = .Name & Dim_Val(1).Trim
                For ix As Short = 2 To nSta
                    .Name = .Name & "x" & Dim_Val(ix).Trim()
                Next ix
            End With
        Next i
    End Sub
#End Region
#Region "リストアップダウンクリック"
    ''' <summary>
    ''' Button3 moves the selected base up and Button4 moves it down. The list order is then copied
    ''' into ColBase, so list position and ColBase index stay equal.
    ''' </summary>
    Private Sub UpDn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click, Button4.Click
        '
        If Me.Enabled Then
            If sender.enabled Then
                With ListBox1
                    '
                    .Enabled = False
                    '
                    If sender.name = "Button3" Then
                        '-- 上移動
                        If .SelectedIndex > 0 Then
                            ' Swaps with the item above. For example, with [A,B,C] and B selected,
                            ' the list becomes [B,A,C] with index 0 selected, and ColBaseFromList
                            ' makes B's data ColBase(1).
                            Dim itm As ModuleControl.ItemData = .Items(.SelectedIndex)
                            .Items(.SelectedIndex) = .Items(.SelectedIndex - 1)
                            .Items(.SelectedIndex - 1) = itm
                            .SelectedIndex = .SelectedIndex - 1
                            ColBaseFromList()
                        End If
                    Else
                        '-- 下移動
                        If .SelectedIndex >= 0 AndAlso .SelectedIndex < .Items.Count - 1 Then
                            Dim itm As ModuleControl.ItemData = .Items(.SelectedIndex)
                            .Items(.SelectedIndex) = .Items(.SelectedIndex + 1)
                            .Items(.SelectedIndex + 1) = itm
                            .SelectedIndex = .SelectedIndex + 1
                            ColBaseFromList()
                        End If
                    End If

                    ' EditData is set even when the move was not possible.
                    EditData = True
                    .Enabled = True
                End With
                RefreshFlg = True
                Me.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts ColBase in the order of ListBox1 after a move or delete, numbers the list IDs from 1
    ''' again and points SelectColBaseIndex at the selected base, or 0 when it was deleted.
    ''' </summary>
    Private Sub ColBaseFromList()
        ' The new array is sized to Count, so index 0 stays unused and indices match 1-based list
        ' positions.
        Dim NewColBase(ListBox1.Items.Count) As ColbaseDataType
        Dim NewSelect As Integer = 0
        For i As Integer = 1 To ListBox1.Items.Count
            Dim itm As ModuleControl.ItemData = ListBox1.Items(i - 1)
            NewColBase(i) = ColBase(itm.ID)
            If itm.ID = SelectColBaseIndex Then NewSelect = i
            ' Replacing each item renumbers its ID to its new position, so later ID lookups index
            ' the reordered ColBase correctly.
            ListBox1.Items(i - 1) = New ModuleControl.ItemData(itm.Text, i)
        Next
        ColBase = NewColBase : ColBaseNum = ListBox1.Items.Count : SelectColBaseIndex = NewSelect
    End Sub
#End Region
#Region "リストから選択"
    Private Sub Rename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Me.Enabled Then
            If sender.enabled Then
                '
                If SelectColBaseIndex >= 1 AndAlso _
                    SelectColBaseIndex <= ColBaseNum Then
                    ' The prompt appears at the mouse cursor, prefilled with the current name.
                    Dim rstr As String = ""
                    Dim descnm As String = ColBase(SelectColBaseIndex).Name
                    Dim pt As System.Drawing.Point = System.Windows.Forms.Cursor.Position
                    Do
                        rstr = InputBox("柱脚の符号を入力して下さい。", "変更", descnm, pt.X, pt.Y)
                        ' InputBox returns "" on cancel or on a blank entry, so both exit without
                        ' renaming and without a redraw.
                        If rstr = "" Then
                            GoTo L_EXIT
                        End If
                        Dim chk As Short
                        ' The check covers every base, including the one being renamed.
                        ' Re-entering its current name therefore counts as taken, and the prompt
                        ' repeats until a different unused name or "" is given.
                        For chk = 1 To CShort(ColBaseNum)
                            If rstr = ColBase(chk).Name Then
                                rstr = ""
                                Exit For
                            End If
                        Next chk
                        If rstr <> "" Then
                            ColBase(SelectColBaseIndex).Name = rstr
                            '--リスト上書き
                            ListBox1.Enabled = False
                            ' The list item is replaced rather than edited, so the new text shows.
                            ' It keeps SelectColBaseIndex as its ID, which matches its position
                            ' after ColBaseFromList.
                            ListBox1.Items(ListBox1.SelectedIndex) = New ModuleControl.ItemData(rstr, _
                                                    SelectColBaseIndex)
                            ListBox1.Enabled = True

                            EditData = True
                        End If
                    Loop Until rstr <> ""
                    '
                    RefreshFlg = True
                    Me.Refresh()
                End If
L_EXIT:
            End If
        End If
    End Sub
#End Region
#Region "リストから削除"
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Me.Enabled Then
            If sender.enabled Then
                With ListBox1
                    .Enabled = False

                    ' The position is saved before removal so the item that moves into that slot
                    ' can be selected afterwards.
                    Dim pos As Short = .SelectedIndex
                    .Items.Remove(.SelectedItem)
                    ' The deleted base's ID no longer appears in the list, so SelectColBaseIndex
                    ' becomes 0 here.
                    ColBaseFromList()
                    EditData = True
                    .Enabled = True
                    If .Items.Count > 0 Then
                        ' When the last item was deleted, pos is past the end, so nothing is
                        ' selected.
                        If pos <= .Items.Count - 1 Then
                            .SelectedIndex = pos
                        End If
                    End If
                End With
                RefreshFlg = True
                Me.Refresh()
            End If
        End If
    End Sub
#End Region
#Region "再描画"
    Private Sub Form_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' This block runs on the first paint only: a .PCKD file (extension case ignored) passed as
        ' the first command-line argument is opened if it exists.
        If FirstStepProcess Then
            FirstStepProcess = False
            '
            Dim arg As String() = System.Environment.GetCommandLineArgs()
            If arg.Length > 1 Then
                Dim fpath As String = arg(1)
                If System.IO.File.Exists(fpath) Then
                    Dim exp As String = System.IO.Path.GetExtension(fpath)
                    If exp.ToUpper = ".PCKD" Then
                        Call DataFileOpen(fpath)
                    End If
                End If
            End If
        End If


        If Pict.Visible Then
            If Me.Enabled Then
                If RefreshFlg Then
                    ' The flag is cleared before drawing, so several Refresh requests lead to one
                    ' Draw and Keisan. The checkbox states and selected base are copied into
                    ' fields first, for Draw to read.
                    RefreshFlg = False
                    '
                    CheckBox1_Checked = CheckBox1.Checked
                    DispSunpou1_Checked = DispSunpou1.Checked
                    DispSunpou2_Checked = DispSunpou2.Checked
                    DrawColBaseIndex = SelectColBaseIndex
                    Call Draw(Pict)
                    Keisan()
                End If
                ' This runs on every paint while the picture is visible and the form is enabled,
                ' even without a redraw, so control states follow the latest list and selections.
                Set_ControlEnabled()
            End If
        End If
    End Sub
    '============================================================================================
    Private Sub Set_ControlEnabled()
        Dim EnabledBool As Boolean
        '
        EnabledBool = Not (DataFile.Trim = "")
        '
        If EnabledBool Then
            MessageLabel.Text = ProjectData.Name
        Else
            MessageLabel.Text = "-"
        End If
        '
        DataList.Enabled = (hisFileListNum > 0)
        Pict.Visible = EnabledBool
        Button2.Visible = EnabledBool
        GroupBox1.Visible = EnabledBool
        GroupBox2.Visible = EnabledBool
        GroupBox3.Visible = EnabledBool
        GroupBox4.Visible = EnabledBool
        GroupBox5.Visible = EnabledBool
        '----------------------------------------------------------------------
        Me.menuBtnSave.Enabled = EnabledBool '保存
        Me.menuBtnSaveAs.Enabled = EnabledBool '名前を付けて保存
        Me.menuBtnPrint.Enabled = EnabledBool '印刷
        'データフォルダ表示
        menu_DataFolder.Enabled = EnabledBool
        '
        Me.menuSave.Enabled = Me.menuBtnSave.Enabled
        Me.menuSaveAs.Enabled = Me.menuBtnSaveAs.Enabled
        Me.menuPrint.Enabled = Me.menuBtnPrint.Enabled
        '
        If EnabledBool Then
            Dim ListItemCnt As Short = CShort(ListBox1.Items.Count)
            Dim ListIndex As Short = CShort(ListBox1.SelectedIndex)
            '
            Me.menuBtnSave.Enabled = (ListItemCnt > 0) And EditData    '保存
            Me.menuBtnSaveAs.Enabled = (ListItemCnt > 0)   '名前を付けて保存
            Me.menuBtnPrint.Enabled = (ListItemCnt > 0)    '印刷
            '
            Me.menuSave.Enabled = Me.menuBtnSave.Enabled
            Me.menuSaveAs.Enabled = Me.menuBtnSaveAs.Enabled
            Me.menuPrint.Enabled = Me.menuBtnPrint.Enabled
            '
            Button3.Enabled = (ListItemCnt > 0) And (ListIndex > 0)
            Button4.Enabled = (ListItemCnt > 0) And (ListIndex < ListBox1.Items.Count - 1)
            Button5.Enabled = (ListItemCnt > 0)
            Button9.Enabled = (ListItemCnt > 0)
            Pict.Enabled = (ListItemCnt > 0)
            GroupBox1.Enabled = (ListItemCnt > 0)
            GroupBox2.Enabled = (ListItemCnt > 0)
            GroupBox3.Enabled = (ListItemCnt > 0)
            GroupBox4.Enabled = (ListItemCnt > 0)
            '
            Dim cno As Short = 0
            ' The section combo and Button6 are usable only after one of the three radio buttons
            ' is checked.
            If RadioButton1.Checked Then
                cno = 1
            ElseIf RadioButton2.Checked Then
                cno = 2
            ElseIf RadioButton3.Checked Then
                cno = 3
            End If
            ComboBox4.Enabled = (cno > 0)
            Button6.Enabled = (cno > 0)
            '
            Dim selNo1 As Short = CShort(ComboBox1.SelectedIndex + 1)
            Dim selNo2 As Short = CShort(ComboBox2.SelectedIndex + 1)
            Dim selNo3 As Short = CShort(ComboBox3.SelectedIndex + 1)
            '
            NumTextBox1.Enabled = (selNo1 > 0) And (selNo2 > 0) And _
                                  (selNo3 > 0) And (ComboBox4.SelectedIndex >= 0)

            ComboBox7.Enabled = (selNo1 > 0) And (selNo2 > 0) And _
                                (selNo3 > 0) And (ComboBox4.SelectedIndex >= 0)

            NumTextBoxA1.Enabled = (selNo1 > 0) And (selNo2 > 0) And _
                                   (selNo3 > 0) And (ComboBox4.SelectedIndex >= 0)

            NumTextBoxA2.Enabled = (selNo1 > 0) And (selNo2 > 0) And _
                                   (selNo3 > 0) And (ComboBox4.SelectedIndex >= 0)

            NumTextBoxA3.Enabled = (selNo1 > 0) And (selNo2 > 0) And _
                                   (selNo3 > 0) And (ComboBox4.SelectedIndex >= 0)

            If ComboBox7.SelectedIndex >= 0 Then
                Dim selIndx As Short = Combo7_Item(ComboBox7.SelectedIndex)
                Dim selKey As String = Combo7_Keys(ComboBox7.SelectedIndex)
                '
                If selKey = "H1" Or selKey = "B2" Or selKey = "C2" Then
                    NumTextBoxX.Enabled = False
                    NumTextBoxY1.Enabled = True
                    NumTextBoxY2.Visible = False
                    NumTextBoxY3.Visible = False
                ElseIf selKey = "H2" Or selKey = "B3" Or selKey = "C3" Then
                    NumTextBoxX.Enabled = True
                    NumTextBoxY1.Enabled = False
                    NumTextBoxY2.Visible = False
                    NumTextBoxY3.Visible = False
                ElseIf selKey = "H3" Or selKey = "B4" Or selKey = "C4" Then
                    NumTextBoxX.Enabled = True
                    NumTextBoxY1.Enabled = True
                    NumTextBoxY2.Visible = False
                    NumTextBoxY3.Visible = False
                ElseIf selKey = "H4" Then
                    NumTextBoxX.Enabled = True
                    NumTextBoxY1.Enabled = True
                    NumTextBoxY2.Visible = True
                    NumTextBoxY3.Visible = False
                ElseIf selKey = "H5" Then
                    NumTextBoxX.Enabled = True
                    NumTextBoxY1.Enabled = True
                    NumTextBoxY2.Visible = True
                    NumTextBoxY3.Visible = True
                End If
            Else
                NumTextBoxX.Enabled = False
                NumTextBoxY1.Enabled = False
                NumTextBoxY2.Visible = False
                NumTextBoxY3.Visible = False
            End If
            '
            If NumTextBoxX.Enabled = False Then
                NumTextBoxX.Text = "-"
            Else
                If NumTextBoxX.Text = "-" Then
                    NumTextBoxX.Text = "0"
                End If
            End If
            If NumTextBoxY1.Enabled = False Then
                NumTextBoxY1.Text = "-"
            Else
                If NumTextBoxY1.Text = "-" Then
                    NumTextBoxY1.Text = "0"
                End If
            End If
        End If
    End Sub
    '計算実行処理
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Requests a redraw, and with it a new Keisan call, on the next paint.
        RefreshFlg = True
        Me.Refresh()
    End Sub

    '============================================================================================

#End Region
#Region "描画エリア"
    '柱脚名称等(TextBox)
    Private Sub NumTextBox1_Enter(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles _
        NumTextBoxA2.Enter, NumTextBoxA1.Enter, NumTextBox1.Enter, NumTextBoxA3.Enter

        ' The value on entry is kept in Mototext so NumTextBoxXY_Validated can put it back when
        ' NumTextBox1 is given a value below LbLow.
        If SelectColBaseIndex > 0 Then
            If sender.enabled Then
                With CType(sender, NumTextBox)
                    Mototext = .Value
                End With
            End If
        End If
    End Sub
    '===================================================================================================
    Private Sub NumTextBoxXY_Validated(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles _
        NumTextBoxA2.Validated, NumTextBoxBPL1.Validated, NumTextBoxBPL2.Validated, _
        NumTextBoxA3.Validated, NumTextBoxD.Validated, Kiso_B.Validated, NumTextBoxY1.Validated, _
        NumTextBoxY2.Validated, NumTextBoxY3.Validated, NumTextBoxX.Validated, NumTextBoxA1.Validated, NumTextBox1.Validated

        ' Nothing is stored unless a base is selected and the box is enabled, which skips values
        ' set through Init_Text.
        If SelectColBaseIndex > 0 Then
            If sender.enabled Then
                Dim txtBox As NumTextBox = CType(sender, NumTextBox)
                If txtBox.Enabled Then
                    With ColBase(SelectColBaseIndex)
                        ' KisoB is copied from Kiso_B whichever box was validated; the other
                        ' fields are chosen by the control's Name.
                        .KisoB = CSng(Kiso_B.Value)
                        With .Bolt
                            If txtBox.Name = "NumTextBox1" Then
                                ' A value below LbLow is rejected with a message, the value on
                                ' entry is restored, and the method exits without setting EditData
                                ' or redrawing.
                                If txtBox.Value < LbLow Then
                                    Dim nm As String = "8d=" + LbLow.ToString + "(mm)以上の値を入力して下さい。"
                                    MsgBox(nm, MsgBoxStyle.Exclamation)
                                    txtBox.Text = Mototext
                                    Exit Sub
                                End If
                                .la = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxX" Then
                                .X = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxY1" Then
                                ' The ComboBox5 items for this base are rebuilt only when a Y
                                ' offset actually changes, not each time the box is validated.
                                If .Y(1) <> CSng(txtBox.Value) Then .Y(1) = txtBox.Value : Combobox5_Items(SelectColBaseIndex)
                            ElseIf txtBox.Name = "NumTextBoxY2" Then
                                If .Y(2) <> CSng(txtBox.Value) Then .Y(2) = txtBox.Value : Combobox5_Items(SelectColBaseIndex)
                            ElseIf txtBox.Name = "NumTextBoxY3" Then
                                If .Y(3) <> CSng(txtBox.Value) Then .Y(3) = txtBox.Value : Combobox5_Items(SelectColBaseIndex)
                            ElseIf txtBox.Name = "NumTextBoxA1" Then
                                .a(1) = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxA2" Then
                                .a(2) = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxA3" Then
                                .a(3) = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxD" Then
                                .D = txtBox.Value
                            End If
                        End With
                        With .BasePL
                            If txtBox.Name = "NumTextBoxBPL1" Then
                                .B = txtBox.Value
                            ElseIf txtBox.Name = "NumTextBoxBPL2" Then
                                .D = txtBox.Value
                            End If
                        End With
                    End With
                    EditData = True
                    ' After the field is stored, FormToData and Keisan run for the selected base
                    ' before the redraw, which calls Keisan again.
                    FormToData(SelectColBaseIndex)
                    Keisan()
                    RefreshFlg = True
                    Me.Refresh()
                End If
            End If
        End If
    End Sub
#End Region
End Class
