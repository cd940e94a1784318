Imports PCOLCK

Public Class GridTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "grid.pckd")

    <Fact>
    Public Sub BoltList_ShowsTheBoltsRefusesEditsAndCopiesTheValues()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' The values are copied out inside the handler, because the dialog is modal and
            ' Button7's PerformClick returns only after it closes.
            Dim rows As Integer, name As Object = Nothing, editors As Integer = -1
            WhenShown(Of dlgBoltList)(Sub(d)
                                          rows = d.Grd1.Rows.Count
                                          name = d.Grd1(6, 0)
                                          ' A double-click must open no editor control in Grd1, so
                                          ' editors stays 0; the nested handler closes the message
                                          ' that menuCopy raises.
                                          Fire(d.Grd1, "OnDoubleClick")
                                          editors = d.Grd1.Controls.Count
                                          WhenShown(Of Form)(Sub(m) m.Close())
                                          d.menuCopy.PerformClick()
                                          d.Close()
                                      End Sub)
            frm.Button7.PerformClick()

            Assert.Equal(7, rows)
            Assert.Equal("M27", name)
            Assert.Equal(0, editors)
            ' The clipboard text is tab-separated, with CR-LF between rows; only the whole first
            ' row and the start of the second are checked.
            Assert.StartsWith("12" & vbTab & "84.3" & vbTab & "22" & vbTab & "96" & vbTab & "0" & vbCrLf & "16" & vbTab, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub CopyGridAndDrawing_PutTheAreasAndThePictureOnTheClipboard()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.menuCopyGrid.PerformClick()
            ' menuCopyGrid puts only text on the clipboard, three lines of numbers with thousands
            ' separators, so no image is there until menuCopyPict.
            Assert.Equal("113,601.7" & vbCrLf & "6,927.6" & vbCrLf & "6,927.6", Clipboard.GetText())
            Assert.False(Clipboard.ContainsImage())
            frm.menuCopyPict.PerformClick()
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

End Class
