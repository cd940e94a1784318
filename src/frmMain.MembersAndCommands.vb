' Handles main-window commands: adding sections to the shared MemList through the H, B and P
' dialogs, copying the picture or grid to the clipboard, starting distance and angle measurement,
' opening dropped .PCKD files, and setting KisoType on the selected ColBase entry. The handlers
' share form-level state rather than passing results. EditData marks unsaved changes, RefreshFlg
' with Refresh redraws, ClickNum, ClickX, ClickY and MesureMode drive measurement, and DataFile
' names the open file. Handlers that change member or base data set EditData, so the drop handler
' can offer to save before replacing the data.
Option Explicit On
Imports System.IO
Imports System.IO.Path

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Mesure用

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Kind is 1, 2 or 3 for the first, second or third radio button and is passed to
        ' Make_MemListComboBox; indNum stays 0 when the dialog is not accepted, which skips the
        ' list rebuild at the end.
        Dim Kind As Integer = -1
        Dim indNum As Integer
        indNum = 0

        If RadioButton1.Checked = True Then
            '要素を追加
            dlgAddListH.ShowDialog(Me)
            ' The dialog reports acceptance through its Tag; any other Tag leaves Kind and indNum
            ' unchanged.
            If dlgAddListH.Tag = "OK" Then
                Dim H As Single
                Dim B As Single
                Dim T As Single
                Dim Tf As Single
                H = CSng(dlgAddListH.NumTextBox1.Value)
                B = CSng(dlgAddListH.NumTextBox2.Value)
                T = CSng(dlgAddListH.NumTextBox3.Value)
                Tf = CSng(dlgAddListH.NumTextBox4.Value)
                Kind = 1

                '登録済みか否か
                For i As Integer = 1 To MemListNum
                    ' An entry of the same Type with equal dimensions is reused instead of being
                    ' added twice; Type 0, 1 and 2 go with Kind 1, 2 and 3, and dimensions are
                    ' compared as exact Single values.
                    If MemList(i).Type = 0 AndAlso MemList(i).H = H And MemList(i).B = B And MemList(i).Tw = T And MemList(i).Tf = Tf Then
                        '同じデータがある
                        indNum = i
                        Exit For
                    End If
                Next i

                If indNum = 0 Then
                    MemListNum += 1
                    ' MemList is 1-based: the count grows first, then ReDim Preserve makes room,
                    ' so the new entry sits at MemListNum and its Index equals its position.
                    ReDim Preserve MemList(MemListNum)
                    With MemList(MemListNum)
                        .Index = MemListNum
                        .Type = 0
                        .H = H
                        .B = B
                        .Tw = T
                        .Tf = Tf
                        ' Name joins the dimensions with x, e.g. H=200, B=100, T=5.5, Tf=8 gives
                        ' H-200x100x5.5x8.
                        .Name = "H-" & H.ToString
                        .Name &= "x" & B.ToString
                        .Name &= "x" & T.ToString
                        .Name &= "x" & Tf.ToString
                    End With
                    indNum = MemListNum
                End If
            End If
            ' Disposed once its values have been read, so the next access creates a new default
            ' instance.
            dlgAddListH.Dispose()
        ElseIf RadioButton2.Checked = True Then
            dlgAddListB.ShowDialog(Me)
            If dlgAddListB.Tag = "OK" Then
                Kind = 2
                Dim H As Single
                Dim B As Single
                Dim T As Single
                H = CSng(dlgAddListB.NumTextBox1.Value)
                B = CSng(dlgAddListB.NumTextBox2.Value)
                T = CSng(dlgAddListB.NumTextBox3.Value)

                '登録済みか否か
                For i As Integer = 1 To MemListNum
                    If MemList(i).Type = 1 AndAlso MemList(i).H = H And MemList(i).B = B And MemList(i).T = T Then
                        '同じデータがある
                        indNum = i
                        Exit For
                    End If
                Next i

                If indNum = 0 Then
                    MemListNum += 1
                    ReDim Preserve MemList(MemListNum)
                    With MemList(MemListNum)
                        .Index = MemListNum
                        .Type = 1
                        .H = H
                        .B = B
                        .T = T
                        .Name = "□-" & H.ToString
                        .Name &= "x" & B.ToString
                        .Name &= "x" & T.ToString
                    End With
                    indNum = MemListNum
                End If
            End If
            dlgAddListB.Dispose()

        ElseIf RadioButton3.Checked Then
            dlgAddListP.ShowDialog(Me)
            If dlgAddListP.Tag = "OK" Then
                Kind = 3
                Dim D As Single
                Dim T As Single
                D = CSng(dlgAddListP.NumTextBox1.Value)
                T = CSng(dlgAddListP.NumTextBox2.Value)
                '登録済みか否か
                For i As Integer = 1 To MemListNum
                    If MemList(i).Type = 2 AndAlso MemList(i).D = D And MemList(i).T = T Then
                        '同じデータがある
                        indNum = i
                        Exit For
                    End If
                Next i

                If indNum = 0 Then
                    MemListNum += 1
                    ReDim Preserve MemList(MemListNum)
                    With MemList(MemListNum)
                        .Index = MemListNum
                        .Type = 2
                        .D = D
                        .T = T
                        .Name = "○-" & D.ToString
                        .Name &= "x" & T.ToString
                    End With
                    indNum = MemListNum
                End If
            End If
            dlgAddListP.Dispose()
        End If

        ' Runs for both new and reused entries, so the list is rebuilt for Kind and the entry at
        ' indNum is passed to List_Index and Select_MemList.
        If indNum > 0 Then
            '部材リスト作り直し
            Call Make_MemListComboBox(Kind)
            EditData = True
            If ComboBox4.Items.Count > 0 Then
                List_Index(ComboBox4, indNum)
                Call Select_MemList()
            End If
        End If
    End Sub

    Private Sub menuCopyPict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCopyPict.Click
        Clipboard.SetImage(Pict.Image)
    End Sub

    Private Sub menuCopyGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCopyGrid.Click
        ' Selects from the current cell to the last row and column so Clip holds that whole block,
        ' then restores a single-cell selection at the same cell.
        Grd1.Select(Grd1.Row, Grd1.Col, Grd1.Rows.Count - 1, Grd1.Cols.Count - 1, False)
        Clipboard.SetDataObject(Grd1.Clip)
        Grd1.Select(Grd1.Row, Grd1.Col)
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Refresh()
    End Sub

    Private Sub menuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRefresh.Click
        Refresh()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        dlgBoltList.ShowDialog(Me)
    End Sub

    '距離測定
    Private Sub MesureDistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MesureDistance.Click
        ' Starts a measurement: ClickNum 1 means the first point has been taken from Pict.X and
        ' Pict.Y, and MesureMode says how later clicks are used.
        ClickNum = 1
        ClickX(1) = Pict.X
        ClickY(1) = Pict.Y
        Pict.Refresh()
        Refresh()
        MesureMode = "Line"
    End Sub

    '角度測定
    Private Sub MesureAngle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MesureAngle.Click
        ' Same start as distance measurement, but in Angle mode.
        ClickNum = 1
        ClickX(1) = Pict.X
        ClickY(1) = Pict.Y
        Pict.Refresh()
        Refresh()
        MesureMode = "Angle"
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels a measurement in progress by clearing ClickNum and forcing a redraw.
        If e.KeyCode = Keys.Escape Then
            ClickNum = 0
            RefreshFlg = True
            Refresh()
        End If
    End Sub

    '終了
    Private Sub menuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuEnd.Click

        ' The form closes only on Yes.
        If MsgBox("システムを終了します。", vbYesNo Or vbExclamation Or vbDefaultButton1 Or MsgBoxStyle.Question, "システム終了") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    'データフォルダー
    Private Sub menu_DataFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_DataFolder.Click
        ' Explorer opens on the folder only when DataFile exists on disk; otherwise nothing
        ' happens.
        If File.Exists(DataFile) Then
            Dim FileDir As String = GetDirectoryName(DataFile)
            Call System.Diagnostics.Process.Start("EXPLORER.EXE", FileDir)
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped path is used, and it is opened only if it is an existing file whose
    ''' extension is .PCKD in any letter case.
    ''' </summary>
    Private Sub Form_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        '取得したDroppedFilesの最初のファイル(フォルダ)を取得する
        Dim FileName As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())(0)

        'ファイルであるか調べ、ファイルならば開く
        If File.Exists(FileName) AndAlso GetExtension(FileName).ToUpper = ".PCKD" Then
            '現データのチェック
            If EditData = True And DataFile <> "" Then
                ' With unsaved edits to a named file: Yes saves and records it in the history
                ' before opening, No opens without saving, and Cancel keeps the current data.
                Dim result As Integer
                result = CInt(MsgBox("データが更新されていますが、保存しますか？", vbYesNoCancel Or MsgBoxStyle.Question, "データ保存確認"))
                If result = vbYes Then
                    Call DataFileIO("O", DataFile)
                    Call SetFileHistory(DataFile)
                    EditData = False
                ElseIf result = vbCancel Then
                    Exit Sub
                End If
            End If
            Call DataFileOpen(FileName)
        End If
    End Sub

    Private Sub Form_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Accepting file drops as Copy here is what lets DragDrop be raised; other data is
            ' refused.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    '基準情報
    Private Sub KisoType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KisoType_1.CheckedChanged, KisoType_2.CheckedChanged, KisoType_0.CheckedChanged
        ' The same handler serves all three buttons and may run once for the button losing the
        ' check and once for the one gaining it, so it reads the current Checked states rather
        ' than the sender.
        Kiso_LB.Enabled = Not KisoType_0.Checked
        Kiso_B.Enabled = Not KisoType_0.Checked

        With ColBase(SelectColBaseIndex)
            If KisoType_0.Checked = True Then
                .KisoType = 0
                Kiso_B.Text = ""
            ElseIf KisoType_1.Checked = True Then
                .KisoType = 1
                ' Types 1 and 2 need a width; when none is set, it defaults to BasePL.B plus 200,
                ' e.g. 450 gives 650. Type 0 disables and clears the inputs instead.
                If Kiso_B.Value <= 0 Then Kiso_B.Value = .BasePL.B + 200
            ElseIf KisoType_2.Checked = True Then
                .KisoType = 2
                If Kiso_B.Value <= 0 Then Kiso_B.Value = .BasePL.B + 200
            End If
            ' The width shown is stored, unless a base is being loaded.
            If Me.Enabled Then .KisoB = Kiso_B.Value

            ' Label5 and NumTextBoxA3 are shown only for type 1.
            Label5.Visible = KisoType_1.Checked
            NumTextBoxA3.Visible = KisoType_1.Checked

            ' Every change marks the data edited and forces a redraw.
            EditData = True
            RefreshFlg = True
            Call Refresh()
        End With
    End Sub
End Class
