Imports PCOLCK

Public Class ColumnBaseListTests

    Private Function Names(ByVal frm As frmMain) As String()
        Return frm.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub ColumnBases_AreAddedRenamedMovedAndDeleted()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "list.pckd"))
            AnswerInputBox("P2")
            frm.Button1.PerformClick()
            Assert.Equal({"P1", "P2"}, Names(frm))
            Assert.Equal(2, ColBaseNum)
            Assert.Equal(1, frm.ListBox1.SelectedIndex)

            AnswerInputBox("C2")
            frm.Button5.PerformClick()
            Assert.Equal("C2", ColBase(2).Name)

            frm.Button3.PerformClick()
            Assert.Equal({"C2", "P1"}, Names(frm))
            Assert.Equal(0, frm.ListBox1.SelectedIndex)

            frm.Button9.PerformClick()
            Assert.Equal({"P1"}, Names(frm))
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateName_IsRefusedAndAskedAgain()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "list.pckd"))
            Dim refused As Boolean = False
            AnswerInputBox("P1", Sub() WhenShown(Of Form)(Sub(m)
                                                             refused = True
                                                             AnswerInputBox(Nothing)
                                                             m.Close()
                                                         End Sub))
            frm.Button1.PerformClick()
            Assert.True(refused)
            Assert.Equal(1, ColBaseNum)
            Assert.Equal(1, frm.ListBox1.Items.Count)
        End Using
    End Sub

End Class
