' Checks the anchor bolts of the selected column base and shows the results, manages the data file
' and its recent-file history, and handles mouse panning, zooming and on-screen measuring in the
' drawing box Pict. Keisan reads ColBase(SelectColBaseIndex) and the BoltList and BoltKyoudoList
' tables, writes each check into labels and Grd1, and stores a Result_Type on the base. New, Open,
' Save and Save As share DataFile, DataPath and the EditData flag, and each one ends by setting
' RefreshFlg and calling Me.Refresh. DataFileOpen loads through DataFileIO("I") before it fills
' ListBox1 and fits the view, so the list always reflects the file just read.
Imports PCOLCK.ModuleControl

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '計測用


    Public Sub Keisan()
        ' Exits without touching any label when no base is selected, the index is beyond
        ' ColBaseNum, or the base has no positive ColType or ColIndex, so ColBase is used from
        ' slot 1.
        If SelectColBaseIndex <= 0 Then Exit Sub
        If SelectColBaseIndex > ColBaseNum Then Exit Sub
        If ColBase(SelectColBaseIndex).ColType <= 0 Then Exit Sub
        If ColBase(SelectColBaseIndex).ColIndex <= 0 Then Exit Sub


        ' LbColor holds one section's verdict color. It starts light green, turns yellow on an NG,
        ' and is reset for each of the three sections before it paints that section's labels.
        Dim LbColor As System.Drawing.Color = Color.LightGreen
        Dim R1 As New Result_Type
        R1.Initialize()
        With ColBase(SelectColBaseIndex)
            ' Fc is the concrete strength set through ComboBox6, and the second section uses it
            ' under a square root.
            Dim Fc As Single = .RC.FC
            With .Bolt

                LbColor = Color.LightGreen

                '----------------------------------
                '*** Le1,αi ******************************
                '----------------------------------
                Lb21.Text = "-"
                Lb22.Text = "-"
                Lb23.Text = "-"
                Lb24.Text = "-"
                ' Le1 is two thirds of D, and the margin is la / Le1, which passes only when it is
                ' strictly above 1. For example, D = 600 gives Le1 = 400, and la = 500 gives 1.250
                ' OK, while la = 400 gives exactly 1.000 and NG. With D <= 0 the labels stay "-"
                ' and R1 keeps its initialized A_ values.
                If .D > 0 Then
                    Lb21.Text = .D.ToString("##0.0")
                    Dim Le1 As Single = .D * 2 / 3
                    Lb22.Text = Le1.ToString("##0.0")
                    Dim Alpa As Single = .la / Le1
                    Lb23.Text = Alpa.ToString("##0.000")
                    Label207.Text = "(=" & .la.ToString("#,##0.0") & "/" & Le1.ToString("###,##0.0") & ")"
                    If Alpa > 1 Then
                        Lb24.Text = "OK"
                    Else
                        LbColor = Color.Yellow
                        Lb24.Text = "NG"
                    End If
                    R1.A_D = .D 'Boltの径
                    R1.A_Le1 = Le1 'Le1の値
                    R1.A_Yoyu = Alpa '余裕度
                    R1.A_OK = (Alpa > 1)
                End If
                ' The color is painted even when D is 0, so a "-" row still shows green.
                Lb21.BackColor = LbColor
                Lb22.BackColor = LbColor
                Lb23.BackColor = LbColor
                Lb24.BackColor = LbColor

                '-------------------------------------------
                '*** Ac,AeFu/0.23√Fc ******************************
                '-------------------------------------------
                Lb31.Text = "-"
                Lb32.Text = "-"
                Lb33.Text = "-"
                LbColor = Color.LightGreen
                ' The second section needs a bolt entry, because BoltList(.Index) supplies the
                ' pitch s and the area Ae.
                If .Index > 0 Then

                    Lb31.Text = BoltList(.Index).s.ToString("##0.0")
                    Lb32.Text = BoltList(.Index).Ae.ToString("##0.0")
                    Dim Fu As Single = 0
                    ' With SekkeiKyoudo = 2, Fu is 1.2 times the strength entry's F (F = 235 gives
                    ' 282.0). Otherwise it is the entry's own Fu. With no strength entry Fu stays
                    ' 0, so AeFu below stays 0.
                    If .KyoudoIndex > 0 Then
                        If .SekkeiKyoudo = 2 Then
                            Fu = 1.2F * BoltKyoudoList(.KyoudoIndex).F
                        Else
                            Fu = BoltKyoudoList(.KyoudoIndex).Fu
                        End If
                        Lb33.Text = Fu.ToString("#0.0")
                    End If
                    Dim Ac As Double = 0
                    Dim AcBuf(100) As Single
                    ' Entries come back in AcBuf(1) to AcBuf(AcCnt), and slot 0 is unused. Keisan_Ac
                    ' numbers at most 100 areas, the slots of its label points AcX and AcY, as in
                    ' the buffer that Draw passes.
                    Dim AcCnt As Integer = Keisan_Ac(Pict, AcBuf, Ac, False)

                    '***計算書で使用する
                    .a(0) = Ac

                    ' AcTotal sums the areas returned in AcBuf(1) to AcBuf(AcCnt).
                    Dim AcTotal As Double = 0

                    ' Each area goes on its own line in Lb34 and in Grd1 row i as "(i)" and its
                    ' value. Rows.Count = AcCnt + 1 keeps row 0 above the data rows.
                    If AcCnt > 0 Then
                        Dim s As String = ""
                        '・・・・・計算書で使用する・・・・
                        Grd1.Rows.Count = AcCnt + 1
                        For i = 1 To AcCnt
                            Dim t As Double = AcBuf(i)
                            If s <> "" Then
                                s &= vbCrLf
                            End If
                            s &= t.ToString("###,##0.0")
                            AcTotal += t

                            Grd1(i, 0) = "(" & i.ToString & ")"
                            Grd1(i, 1) = t.ToString("###,##0.0")

                        Next

                        Lb34.Text = s
                        Lb35.Text = AcTotal.ToString("###,##0.0")

                        ' The Ac multiplier appears in the caption only when it is above 1. For
                        ' example, Ac = 2 gives "2AeFu/0.23√Fc", and Ac = 1 leaves just the
                        ' formula.
                        Label306.Text = IIf(Ac > 1, Ac.ToString, "") & "AeFu/0.23√Fc"
                        Dim AeFu As Double = 0
                        ' AeFu = Ac·Ae·Fu / 0.23 / √Fc, computed only when a bolt, a strength
                        ' entry and a positive Fc exist, which avoids dividing by √0. For example,
                        ' Ac = 1, Ae = 245, Fu = 400 and Fc = 24 give about 86,975.
                        If .Index > 0 And .KyoudoIndex > 0 And Fc > 0 Then
                            AeFu = Ac * BoltList(.Index).Ae * Fu / 0.23 / Math.Sqrt(Fc)
                        End If

                        ' This check passes when AcTotal >= AeFu, including equality, unlike the
                        ' strict test of the first section. When AeFu is 0 the labels show "-" and
                        ' the C_AeFu, C_Yoyu and C_OK fields of R1 keep their initialized values.
                        If AeFu > 0 Then
                            Lb36.Text = AeFu.ToString("###,##0.0")
                            Lb37.Text = (AcTotal / AeFu).ToString("###,##0.000")
                            If AcTotal >= AeFu Then
                                Lb38.Text = "OK"
                            Else
                                Lb38.Text = "NG"
                            End If
                            R1.C_AeFu = AeFu
                            R1.C_Yoyu = AcTotal / AeFu
                            R1.C_OK = (AcTotal >= AeFu)
                        Else
                            Lb36.Text = "-"
                            Lb37.Text = "-"
                            Lb38.Text = "-"
                        End If
                    Else
                        Lb34.Text = "-"
                        Lb35.Text = "-"
                        Lb36.Text = "-"
                        Lb37.Text = "-"
                        Lb38.Text = "-"
                        Grd1.Rows.Count = 1
                    End If
                    ' The color follows Lb38's text, so only an explicit NG turns this section
                    ' yellow, and a "-" stays green.
                    If Lb38.Text = "NG" Then
                        LbColor = Color.Yellow
                    End If
                    ' These C_ fields are written even when AcCnt is 0. The copy loop needs
                    ' R1.C_Ac to have at least AcCnt slots, and AcCnt can reach 100.
                    R1.C_s = BoltList(.Index).s
                    R1.C_Ae = BoltList(.Index).Ae
                    R1.C_F = Fu
                    R1.C_AcN = AcCnt
                    For i = 1 To AcCnt
                        R1.C_Ac(i) = AcBuf(i)
                    Next
                    R1.C_AcTotal = AcTotal

                End If
                Lb31.BackColor = LbColor
                Lb32.BackColor = LbColor
                Lb33.BackColor = LbColor
                Lb34.BackColor = LbColor
                Lb35.BackColor = LbColor
                Lb36.BackColor = LbColor
                Lb37.BackColor = LbColor
                Lb38.BackColor = LbColor
                Grd1.BackColor = LbColor

                '-------------------------------------------
                '***La/d  Laｌmax ******************************
                '-------------------------------------------
                Lb41.Text = "-"
                Lb42.Text = "-"
                Lb43.Text = "-"
                LbColor = Color.LightGreen
                ' Lad is la divided by the bolt diameter and is shown rounded. For example, la =
                ' 800 and d = 24 give 33.3, shown as "33". L is the largest la listed for this
                ' bolt at the chosen strength. When L >= la the bolt is a stock item (既成品),
                ' otherwise it is custom (特注品) and the section turns yellow.
                If .la > 0 And .Index > 0 Then
                    Dim Lad As Single = (.la / BoltList(.Index).d)
                    Lb41.Text = Lad.ToString("##0")
                    R1.S_lad = Lad
                    If .KyoudoIndex > 0 Then
                        Dim L As Single = BoltList(.Index).la(.KyoudoIndex)
                        Lb42.Text = L.ToString("##0")
                        If L >= .la Then
                            Lb43.Text = "既成品"
                            Label404.Text = "la(最大)≧la(=" & .la.ToString("###,##0") & "mm)"
                        Else
                            Lb43.Text = "特注品"
                            Label404.Text = "la(最大)<la(=" & .la.ToString("###,##0") & "mm)"
                            LbColor = Color.Yellow
                        End If
                        R1.S_laMax = L
                        R1.S_Kiseihin = (L >= .la)
                    End If
                End If
                Lb41.BackColor = LbColor
                Lb42.BackColor = LbColor
                Lb43.BackColor = LbColor

            End With

            ' Every run replaces the base's Result with one built from R1, so a section skipped
            ' for lack of input leaves R1's initialized values in the stored result.
            .Result = R1.Clone

        End With


    End Sub


    Private Sub menuBtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNew.Click, menuBtnNew.Click
        Dim Edtf As Boolean
        ' The save prompt appears only when there are edits and a file name is set, so a
        ' never-saved project is discarded without asking.
        If EditData And DataFile <> "" Then
            Dim R As Integer
            ' No continues without saving, and Cancel aborts.
            R = MsgBox("データが更新されていますが、保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "データ保存確認")
            If R = MsgBoxResult.Yes Then
                '上書き保存
                DataFileIO("O", DataFile)
                SetFileHistory(DataFile)
                EditData = False
            ElseIf R = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        '新規作成
        frmNewProject.Tag = ""
        ' frmNewProject reports success by setting its Tag to "OK". The Tag is cleared first so
        ' that an earlier result cannot count as a new confirmation.
        frmNewProject.ShowDialog(Me)
        If frmNewProject.Tag <> "OK" Then
            'キャンセルされた
            frmNewProject.Dispose()


            '初期状態の表示

            Me.Refresh()
            Exit Sub
        End If


        ' A blank DataFile after a confirmed dialog ends here, and the form and the column bases
        ' are left as they were.
        If DataFile = "" Then Exit Sub

        Me.Text = DataFile & " - P柱アンカーボルト検討システム"
        MessageLabel.Text = ProjectData.Name
        EditData = True
        ' The empty name was rejected above, so Edtf is false only when DataFile holds nothing but
        ' spaces.
        Edtf = (DataFile.Trim <> "")
        '-----------------------
        '*** フォームの表示ON/OFF
        '------------------------
        '
        ColBaseNum = 0
        ' Emptying ColBase and setting SelectColBaseIndex to 0 makes Keisan and the
        ' selection-based handlers exit early until bases exist again.
        ColBase = Nothing
        ListBox1.Items.Clear() : SelectColBaseIndex = 0
        Call ClearForm()

        Pict.Visible = Edtf
        GroupBox1.Visible = Edtf
        GroupBox2.Visible = Edtf
        GroupBox3.Visible = Edtf
        GroupBox4.Visible = Edtf
        GroupBox5.Visible = Edtf
        RefreshFlg = True
        Me.Refresh()
        ' EditData was set True above and is cleared here, so a new project starts as unmodified.
        EditData = False

    End Sub

    Private Sub menuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOpen.Click, menuBtnOpen.Click
        Dim OpenFDlg As System.Windows.Forms.OpenFileDialog
        '保存の確認
        If EditData And DataFile <> "" Then
            Dim R As Integer
            R = MsgBox("データが更新されていますが、保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "データ保存確認")
            If R = MsgBoxResult.Yes Then
                '上書き保存
                DataFileIO("O", DataFile)
                SetFileHistory(DataFile)
                EditData = False
            ElseIf R = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        ' The dialog opens in the last data folder and lists only .pckd files. Cancelling leaves
        ' the current data untouched, even after a "No" to saving.
        OpenFDlg = New OpenFileDialog()
        OpenFDlg.InitialDirectory = DataPath
        OpenFDlg.Title = My.Application.Info.ProductName
        OpenFDlg.Filter = "データファイル(*.pckd)|*.pckd"
        If OpenFDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim F As String = OpenFDlg.FileName
            DataFileOpen(F)
        End If
    End Sub
    ''' <summary>
    ''' Called by menuOpen_Click and Datalst_Click. DataFile and DataPath are set first so that
    ''' SetFileInfo and DataFileIO act on the new file and the next Open dialog starts in its
    ''' folder. SelectColBaseIndex is reset after the load because the old index may not exist in
    ''' the new data.
    ''' </summary>
    Private Sub DataFileOpen(ByVal F As String)
        '----------------------
        '*** データファイルを開く
        '----------------------
        '
        DataFile = F
        DataPath = System.IO.Path.GetDirectoryName(F)
        '-----------------------------
        '*** ファイル作成日、更新日
        '-----------------------------
        '
        Call SetFileInfo(DataFile)

        DataFileIO("I", DataFile)
        SelectColBaseIndex = 0

        Call ClearForm()
        Pict.Visible = True

        GroupBox1.Visible = True
        GroupBox2.Visible = True
        GroupBox3.Visible = True
        GroupBox4.Visible = True
        GroupBox5.Visible = True

        '**** リストボックスのセット
        With ListBox1
            ' The list is disabled while it is refilled. Each ItemData pairs a base's Name with
            ' its 1-based ColBase slot i.
            .Enabled = False
            .Items.Clear()
            For i = 1 To ColBaseNum
                .Items.Add(New ItemData(ColBase(i).Name, i))
            Next
            .Enabled = True
            If .Items.Count > 0 Then
                .SelectedIndex = 0
            End If
        End With
        ' Button2 fits the drawing to the loaded extents before the first redraw.
        Call Button2.PerformClick()

        RefreshFlg = True
        Me.Refresh()

        ' A freshly loaded file counts as unmodified, so the next New or Open does not ask to save
        ' it.
        EditData = False

    End Sub

    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click, menuBtnSave.Click
        '--------------------
        '*** データファイルを保存
        '--------------------
        '
        Dim SaveFDg As System.Windows.Forms.SaveFileDialog
        ' An existing file is overwritten only after a Yes. A missing or blank DataFile instead
        ' opens a Save dialog prefilled with the current file name.
        If System.IO.File.Exists(DataFile) Then
            '既に存在する上上書き
            If MsgBox("上書きしてもよろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "上書き確認") = MsgBoxResult.No Then Exit Sub
        Else
            SaveFDg = New SaveFileDialog()
            SaveFDg.Title = My.Application.Info.ProductName
            SaveFDg.Filter = "データファイル(*.pckd)|*.pckd"
            SaveFDg.FileName = System.IO.Path.GetFileName(DataFile)
            If SaveFDg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            DataFile = SaveFDg.FileName
        End If
        ' After writing, SetFileInfo refreshes the title and dates, and SetFileHistory moves the
        ' file to the front of the recent list.
        DataFileIO("O", DataFile)
        SetFileInfo(DataFile)
        SetFileHistory(DataFile)

        'OK
        EditData = False
        RefreshFlg = True
        Me.Refresh()

    End Sub

    Private Sub menuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSaveAs.Click, menuBtnSaveAs.Click
        '--------------------
        '*** 新しい名前でデータファイルを保存
        '--------------------
        '
        Dim SaveFDg As System.Windows.Forms.SaveFileDialog
        SaveFDg = New SaveFileDialog()
        SaveFDg.Title = My.Application.Info.ProductName
        SaveFDg.Filter = "データファイル(*.pckd)|*.pckd"
        SaveFDg.FileName = System.IO.Path.GetFileName(DataFile)
        If SaveFDg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' DataFile takes the new name before the write, so later plain saves go to the new file.
        DataFile = SaveFDg.FileName

        DataFileIO("O", DataFile)
        SetFileInfo(DataFile)
        SetFileHistory(DataFile)

        'OK
        EditData = False
        RefreshFlg = True
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Names are compared case-insensitively. A match is moved to the last slot, which the menu lists
    ''' first, by adjacent swaps and not appended again. For example, [A,B,C] with A reopened becomes
    ''' [B,C,A]. A new name is appended at the end. Slot 0 is unused, and the function always returns 0.
    ''' </summary>
    Private Function SetFileHistory(ByVal F As String) As Integer
        '----------------------
        '*** ファイル利用履歴セット
        '----------------------- 
        Dim s As Integer = hisFileListNum
        Dim i As Integer
        For i = 1 To s
            If F.ToUpper = hisFileList(i).ToUpper Then
                '---- 最初に持って来る
                F = ""
                For j = i To s - 1
                    Call Swap(hisFileList(j), hisFileList(j + 1))
                Next
                Exit For
            End If
        Next
        ' F was blanked only when an existing entry matched. A new name grows the array by one
        ' slot with ReDim Preserve.
        If F <> "" Then
            hisFileListNum += 1
            ReDim Preserve hisFileList(hisFileListNum)
            hisFileList(hisFileListNum) = F
        End If
        Call SetFileHistoryMenu()
        Return 0

    End Function

    ''' <summary>
    ''' Walks the history from the newest slot down, skips files no longer on disk, and fills
    ''' DataLst(0) to DataLst(19) with the file name as text and the full path as Tag. Cnt starts at
    ''' -1, so the first existing file lands in slot 0. Unused slots are hidden and their Tag
    ''' cleared. The menu is enabled from hisFileListNum, not from the count shown, so it stays
    ''' enabled even when every listed file is missing.
    ''' </summary>
    Private Function SetFileHistoryMenu() As Boolean
        '----------------------
        '*** 最近使ったもの履歴に表示
        '----------------------

        Dim Cnt As Integer = -1

        For i = hisFileListNum To 1 Step -1
            If System.IO.File.Exists(hisFileList(i)) Then
                Cnt += 1
                If Cnt > 19 Then Exit For
                DataLst(Cnt).Text = System.IO.Path.GetFileName(hisFileList(i))
                DataLst(Cnt).Tag = hisFileList(i)
                DataLst(Cnt).Visible = True

            End If
        Next
        For i = Cnt + 1 To 19
            DataLst(i).Visible = False
            DataLst(i).Tag = ""
        Next
        DataList.Enabled = (hisFileListNum > 0)

        Return (hisFileListNum > 0)

    End Function


    ''' <summary>
    ''' Does nothing for a blank or missing path. The title shows only the file name with the
    ''' product name, whereas New shows the full path. The creation date is shown without time, and
    ''' the update stamp with time.
    ''' </summary>
    Private Sub SetFileInfo(ByVal F As String)

        Dim CreateT, Updatet As DateTime

        If F = "" Then Exit Sub
        If Not System.IO.File.Exists(F) Then Exit Sub
        CreateT = System.IO.File.GetCreationTime(F)
        Updatet = System.IO.File.GetLastWriteTime(F)


        Dim s As String
        s = System.IO.Path.GetFileName(F)
        Me.Text = s & " - " & My.Application.Info.ProductName
        LbDataFile.Text = s
        LbDateCreate.Text = CreateT.Date
        LbDateUpDate.Text = Updatet
        Exit Sub

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for items wired to it with AddHandler. The trimmed
    ''' Tag holds the full path stored by SetFileHistoryMenu.
    ''' </summary>
    Public Sub Datalst_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        '----------------------------------
        '*** 最近使っただーた開く
        '-----------------------------------
        '
        Dim Index As Short = GetControlIndex(eventSender, DataLst)
        Dim F As String = Trim(DataLst(Index).Tag)

        DataFileOpen(F)
    End Sub

    ''' <summary>
    ''' Matches by Equals and returns the first matching index, or -1 when the sender is not in the
    ''' array.
    ''' </summary>
    Private Overloads Function GetControlIndex(ByVal e As Object, ByVal cnt() As Object) As Short
        '----------------------------------
        '*** 対象コントロールのIndexを返す
        '----------------------------------

        Dim i As Short
        For i = 0 To cnt.Length - 1
            If e.Equals(cnt(i)) Then
                Return i
            End If
        Next i
        Return -1

    End Function



    ''' <summary>
    ''' Probes name0, name1 and onward through FindControlByFieldName. A miss ends the search only
    ''' once the counter has passed 100, so gaps are skipped and the result is compacted: name0 and
    ''' name2 give a two-element array. The array takes the type of the first control found, and
    ''' Nothing is returned when none exist.
    ''' </summary>
    Public Shared Function GetControlArrayByName(ByVal frm As Form, ByVal name As String) As Object
        '-----------------------------
        '*** 配列を返す（Befor）
        '-----------------------------
        '
        Dim ary As ArrayList = New ArrayList
        Dim ctl As Object
        Dim i As Integer = 0
        While True
            ctl = FindControlByFieldName(frm, name & i.ToString)
            i += 1
            If ctl Is Nothing Then
                '見つからない
                If i > 100 Then Exit While
            Else
                '見つかった
                ary.Add(ctl)
            End If
        End While
        If ary.Count = 0 Then
            Return Nothing
        Else
            Return ary.ToArray(ary(0).GetType())
        End If
    End Function

    ''' <summary>
    ''' Looks for a property first and then a field, among public and non-public instance members
    ''' declared on the form's own type, ignoring base classes. Returns Nothing when neither exists.
    ''' </summary>
    Public Shared Function FindControlByFieldName(ByVal frm As Form, ByVal name As String) As Object
        Dim tp As System.Type = frm.GetType()

        'プロパティを探す
        Dim propertyInfo As System.Reflection.PropertyInfo = tp.GetProperty(name, System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
        If propertyInfo IsNot Nothing Then
            'プロパティであれば、取得する
            FindControlByFieldName = propertyInfo.GetValue(frm, Nothing)
            Exit Function
        End If

        'プロパティが見つからない場合はフィールドを探す
        Dim fieldInfo As System.Reflection.FieldInfo = tp.GetField(name, System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
        If fieldInfo Is Nothing Then
            Return Nothing
        End If

        'フィールドであれば、取得する
        FindControlByFieldName = fieldInfo.GetValue(frm)
        Exit Function
    End Function


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' The menu item is disabled while its Checked is set, and menuKeisanDisp_Click ignores a
        ' disabled sender, so these two handlers keep CheckBox1 and the menu item in step.
        With menuKeisanDisp
            .Enabled = False
            .Checked = CheckBox1.Checked
            .Enabled = True
        End With


        RefreshFlg = True
        Me.Refresh()
    End Sub

    Private Sub Pict_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict.MouseDown
        ' A middle press starts a pan, storing the press point in pixels for Pict_MouseMove. A
        ' left press acts only while a measurement is under way, that is, while ClickNum > 0.
        If e.Button = MouseButtons.Middle Then
            Dim pct As ScalePictureBox
            pct = sender
            pct.Focus()

            DownSw = True
            DownX = e.X
            DownY = e.Y
        ElseIf e.Button = MouseButtons.Left And ClickNum > 0 Then
            ' In "Line" mode this click is the end point. The view is redrawn, the overlay
            ' cleared, and the distance from ClickX(1), ClickY(1) is drawn and printed before
            ' ClickNum returns to 0.
            If MesureMode = "Line" Then
                RefreshFlg = True
                Me.Refresh()
                ClickNum = 0
                Pict.Cls()
                Pict.SunpouLineOnly(ClickX(1), ClickY(1), Pict.X, Pict.Y, Color.DarkGreen)
                Pict.ForeColor = Drawing.Color.Green

                Dim s As String = Math.Sqrt((Pict.X - ClickX(1)) ^ 2 + (Pict.Y - ClickY(1)) ^ 2).ToString("###,##0.0")
                Pict.Print(s, ClickX(1), ClickY(1), Pict.X, Pict.Y, 2, 1)


            ElseIf ClickX(ClickNum) = Pict.X And ClickY(ClickNum) = Pict.Y Then
                Exit Sub
            Else
                ClickNum += 1
                ' At the third point the angle is drawn from the two legs. When the start angle
                ' exceeds the end angle, 360 is added so the arc sweeps one way. For example, Sta
                ' = 300 and Eta = 30 become 300 to 390, shown as 90.0.
                If ClickNum = 3 Then
                    RefreshFlg = True
                    Me.Refresh()
                    ClickNum = 0
                    Pict.Cls()
                    Pict.Line(ClickX(1), ClickY(1), ClickX(2), ClickY(2), Color.DarkGreen, Nothing)
                    Pict.Line(ClickX(1), ClickY(1), Pict.X, Pict.Y, Color.DarkGreen, Nothing)
                    Dim R As Double = Math.Sqrt((ClickX(2) - ClickX(1)) ^ 2 + (ClickY(2) - ClickY(1)) ^ 2)
                    Dim Sta As Double = ithta(ClickX(1), ClickY(1), ClickX(2), ClickY(2))
                    Dim Eta As Double = ithta(ClickX(1), ClickY(1), Pict.X, Pict.Y)
                    If Sta > Eta Then
                        Eta += 360
                    End If
                    Pict.Circle(ClickX(1), ClickY(1), CSng(R), Color.DarkGreen, Sta, Eta, 1)

                    Dim s As String
                    s = System.Math.Abs((Eta - Sta)).ToString("###,##0.0")

                    Pict.Print(s, ClickX(1) - 100, ClickY(1), ClickX(1) + 100, ClickY(1), 2, 0)

                Else
                    ClickX(ClickNum) = Pict.X
                    ClickY(ClickNum) = Pict.Y
                End If
            End If
            ' Any handled left click clears MesureMode, so "Line" lasts for one measurement only.
            MesureMode = ""
        End If
    End Sub

    Private Sub Pict_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict.MouseMove
        If Not Pict.Visible Then Exit Sub
        ' Pict takes focus on every move, which lets it receive MouseWheel events.
        Pict.Focus()
        ' The pixel delta since the last step is converted to drawing units and subtracted from
        ' all four scale bounds, so the drawing follows the cursor. DownX and DownY are reset
        ' after each step so each delta is incremental.
        If e.Button = MouseButtons.Middle And DownSw Then
            Dim pct As ScalePictureBox
            pct = sender
            pct.Focus()

            Dim dx, dy As Single
            dx = e.X - DownX
            dy = e.Y - DownY
            dx = pct.ScaleX(dx, 3, 0)
            dy = pct.ScaleY(dy, 3, 0)
            If dx <> 0 Or dy <> 0 Then
                pct.ScaleX1 -= dx
                pct.ScaleY1 -= dy
                pct.ScaleX2 -= dx
                pct.ScaleY2 -= dy
                RefreshFlg = True
                Me.Refresh()

                DownX = e.X
                DownY = e.Y

            End If
        Else
            DownSw = False
        End If

        ' Draws a live preview while measuring. ClickX(0) and ClickY(0) hold the last previewed
        ' position, so the overlay is redrawn only when the cursor has moved. The font is raised
        ' to 12 for the preview and set back to 10.
        If ClickNum > 0 Then
            If ClickX(0) <> Pict.X Or ClickY(0) <> Pict.Y Then
                Pict.Cls()
                Pict.FontSize = 12
                If MesureMode = "Line" Then
                    Pict.SunpouLineOnly(ClickX(1), ClickY(1), Pict.X, Pict.Y, Color.DarkGreen)
                    Pict.ForeColor = Drawing.Color.Green

                    Dim s As String = Math.Sqrt((Pict.X - ClickX(1)) ^ 2 + (Pict.Y - ClickY(1)) ^ 2).ToString("###,##0.0") & "(mm)"
                    Pict.Print(s, ClickX(1), ClickY(1), Pict.X, Pict.Y, 2, 1)

                Else
                    Pict.Cls()
                    ' With only one point, the angle preview shows a single leg. With two points
                    ' it shows both legs, the arc and the live angle in degrees.
                    If ClickNum = 1 Then
                        Pict.Line(ClickX(1), ClickY(1), Pict.X, Pict.Y, Color.DarkGreen, Nothing)
                    Else
                        Pict.Line(ClickX(1), ClickY(1), ClickX(2), ClickY(2), Color.DarkGreen, Nothing)
                        Pict.Line(ClickX(1), ClickY(1), Pict.X, Pict.Y, Color.DarkGreen, Nothing)
                        Dim R As Double = Math.Sqrt((ClickX(2) - ClickX(1)) ^ 2 + (ClickY(2) - ClickY(1)) ^ 2)
                        Dim Sta As Double = ithta(ClickX(1), ClickY(1), ClickX(2), ClickY(2))
                        Dim Eta As Double = ithta(ClickX(1), ClickY(1), Pict.X, Pict.Y)
                        If Sta > Eta Then
                            Eta += 360
                        End If
                        Pict.Circle(ClickX(1), ClickY(1), CSng(R), Color.DarkGreen, Sta, Eta, 1)

                        Dim s As String
                        s = System.Math.Abs((Eta - Sta)).ToString("###,##0.0") & "(Deg)"

                        Pict.ForeColor = Drawing.Color.Green
                        Pict.Print(s, ClickX(1), ClickY(1), Pict.X, Pict.Y, 2, 1)
                    End If
                End If
                Pict.FontSize = 10
            End If
            ClickX(0) = Pict.X
            ClickY(0) = Pict.Y

        End If

    End Sub


    Private Sub Pict_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pict.MouseWheel
        '------------------------------------------------------------------------
        '*** スロール
        '------------------------------------------------------------------------

        Dim ScaleRate As Single = 1
        ' Wheel up uses 0.9 and shrinks the visible range (zoom in), and wheel down uses 1.1. The
        ' bounds scale about the cursor so the point under it stays fixed. For example, bounds 0
        ' to 1000 with the cursor at 200 become 20 to 920.
        If e.Delta > 0 Then
            ScaleRate = 0.9
        ElseIf e.Delta < 0 Then
            ScaleRate = 1.1
        Else
            Exit Sub
        End If

        Dim pct As ScalePictureBox
        pct = sender

        Dim Zx1 As Single = pct.X
        Dim Zy1 As Single = pct.Y

        Dim Sx1 As Single, Sx2 As Single, Sy1 As Single, Sy2 As Single
        Sx1 = Zx1 - ScaleRate * (Zx1 - pct.ScaleX1)
        Sx2 = Zx1 - ScaleRate * (Zx1 - pct.ScaleX2)
        Sy1 = Zy1 - ScaleRate * (Zy1 - pct.ScaleY1)
        Sy2 = Zy1 - ScaleRate * (Zy1 - pct.ScaleY2)


        Call pct.Scale(Sx1, Sy1, Sx2, Sy2)
        RefreshFlg = True
        Me.Refresh()

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Fits the view to the stored extents, passing yMax before yMin.
        Pict.ZoomScale(Scale_xMin, Scale_yMax, Scale_xMax, Scale_yMin)

        RefreshFlg = True
        Me.Refresh()

    End Sub

    Private Sub menuFit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFit.Click
        Call Button2.PerformClick()
    End Sub

    Private Sub menuKeisanDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKeisanDisp.Click
        ' Toggling CheckBox1 raises its CheckedChanged, which updates this menu item's check and
        ' redraws.
        If sender.Enabled = False Then Exit Sub
        CheckBox1.Checked = Not CheckBox1.Checked
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        ' Ignored while the form or the combo box is disabled, with no base selected, or with no
        ' item chosen. Otherwise the item's ID becomes the base's RC.FC, which Keisan reads as Fc.
        If Me.Enabled = False Then Exit Sub
        If SelectColBaseIndex <= 0 Then Exit Sub
        If sender.enabled = False Then Exit Sub
        If ComboBox6.SelectedIndex < 0 Then Exit Sub
        Dim itm As ItemData = ComboBox6.SelectedItem
        ColBase(SelectColBaseIndex).RC.FC = itm.ID
        EditData = True
        RefreshFlg = True
        Me.Refresh()

    End Sub

    Private Sub MessageLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessageLabel.Click
        If sender.enabled = False Then Exit Sub

        ' Renaming is offered only when the project already has a non-blank name. InputBox returns
        ' "" on Cancel, so cancelling or clearing the text keeps the old name.
        If IsNothing(ProjectData.Name) Then Exit Sub
        Dim s As String = ProjectData.Name.Trim
        If s = "" Then Exit Sub

        s = InputBox("プロジェクト名を入力して下さい。", "プロジェクト名変更", ProjectData.Name.Trim)
        If s = "" Then Exit Sub
        ProjectData.Name = s
        MessageLabel.Text = s
        EditData = True
    End Sub

    Private Sub DispSunpou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
            DispSunpou1.Click, DispSunpou2.Click
        If sender.enabled = False Then Exit Sub
        If Me.Enabled = False Then Exit Sub

        Dim mnu As System.Windows.Forms.ToolStripMenuItem
        mnu = sender
        ' Both dimension menu items toggle their own check and trigger a redraw.
        mnu.Checked = Not mnu.Checked
        RefreshFlg = True
        Me.Refresh()

    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If sender.enabled = False Then Exit Sub

        ' Re-applies the current scale window so the drawing refits the new client size. This is
        ' skipped when Pict is hidden or the window is minimized.
        If Pict.Visible = True And Me.WindowState <> FormWindowState.Minimized Then
            Call Pict.ZoomScale(Pict.ScaleX1, Pict.ScaleY1, Pict.ScaleX2, Pict.ScaleY2)

            RefreshFlg = True
            Me.Refresh()
        End If

    End Sub

    Private Sub バージョンAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョンAToolStripMenuItem.Click
        ' The About form is shown modally and disposed once it closes.
        frmAbout.ShowDialog(Me)
        frmAbout.Dispose()
    End Sub

    Private Sub menuBtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPrint.Click, menuBtnPrint.Click
        '------------------------------------------------------------
        '*** プレビュー印刷
        '------------------------------------------------------------
        '
        frmPreview.ShowDialog(Me)
        frmPreview.Dispose()
    End Sub

End Class
