''' <summary>
''' Shows the bolt data in a read-only grid and lets the user copy it to the clipboard. On load, row
''' 0 gets the column headings and each later row one BoltList entry; BeforeEdit cancels every edit,
''' and the copy menu selects all data cells, copies their text, then collapses the selection again.
''' </summary>
Public Class dlgBoltList

    Private Sub dlgBoltList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Grd1
            ' Row 0 holds headings, so grid rows 1 to BoltListNum map directly to BoltList indices
            ' 1 to BoltListNum.
            .Rows.Count = BoltListNum + 1
            .Rows(0).Height = 50
            .Item(0, 1) = "d" & vbCrLf & "(mm)"
            .Item(0, 2) = "Ae" & vbCrLf & "(mm2)"
            .Item(0, 3) = "s" & vbCrLf & "(mm)"
            .Item(0, 4) = "la(mm)" & vbCrLf & "(SNR400B)"
            .Item(0, 5) = "la(mm)" & vbCrLf & "(SNR490B)"

            For i As Integer = 1 To BoltListNum
                .Item(i, 0) = BoltList(i).Name
                .Item(i, 1) = BoltList(i).d
                .Item(i, 2) = BoltList(i).Ae
                .Item(i, 3) = BoltList(i).s
                .Item(i, 4) = BoltList(i).la(1)
                .Item(i, 5) = BoltList(i).la(2)
            Next
        End With
    End Sub

    'ボルトデータのコピー
    Private Sub menuCopy_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles menuCopy.Click

        '選択範囲をコピーし、クリップボードに問答無用で貼り付け
        Grd1.Select(1, 1, Grd1.Rows.Count - 1, Grd1.Cols.Count - 1, False)
        Clipboard.SetDataObject(Grd1.Clip)
        Grd1.Select(Grd1.Row, Grd1.Col)
        MsgBox("ボルトデータをクリップボードにコピーしました。", MsgBoxStyle.Information, "コピー")
    End Sub

    '変更を禁止
    Private Sub Grd1_BeforeEdit(ByVal sender As Object, _
            ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles Grd1.BeforeEdit
        e.Cancel = True
    End Sub

End Class
