Imports PCOLCK

Public Class ColumnBaseListTests

    ''' <summary>
    ''' Reads the list box back as strings so that the order of the names can be compared as one
    ''' array.
    ''' </summary>
    Private Function Names(ByVal frm As frmMain) As String()
        Return frm.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub ColumnBases_AreAddedRenamedMovedAndDeleted_AndSavedInListOrder()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "list.pckd")
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(path)
            ' Each Button1 click takes its name from the queued answer, so after two clicks the
            ' list holds P1, P2 and P3 and the last one added is selected.
            AnswerInputBox("P2")
            frm.Button1.PerformClick()
            AnswerInputBox("P3")
            frm.Button1.PerformClick()
            frm.RadioButton2.Checked = True
            Assert.Equal({"P1", "P2", "P3"}, Names(frm))
            Assert.Equal(2, frm.ListBox1.SelectedIndex)

            AnswerInputBox("C3")
            frm.Button5.PerformClick()
            Assert.Equal("C3", ColBase(3).Name)

            ' The asserts that follow show Button3 moving the selected base up one place: C3 goes
            ' from index 2 to index 1 and stays selected.
            frm.Button3.PerformClick()
            Assert.Equal({"P1", "C3", "P2"}, Names(frm))
            Assert.Equal(1, frm.ListBox1.SelectedIndex)

            frm.ListBox1.SelectedIndex = 2
            frm.Button9.PerformClick()
            Assert.Equal({"P1", "C3"}, Names(frm))
            Assert.Equal(2, ColBaseNum)

            ' The handler is registered before the click so that it is ready when saving shows a
            ' form.
            WhenShown(Of Form)(Sub(m) m.AcceptButton.PerformClick())
            frm.menuSave.PerformClick()
        End Using
        ' Reading the file back checks that the saved order is the list order rather than the
        ' order of creation, and that the type chosen with RadioButton2 was kept.
        DataFileIO("I", path)
        Assert.Equal({"P1", "C3"}, ColBase.Skip(1).Select(Function(c) c.Name))
        Assert.Equal(2, ColBase(2).ColType)
    End Sub

    <Fact>
    Public Sub DuplicateName_IsRefusedAndAskedAgain()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "list.pckd"))
            Dim refused As Boolean = False
            ' The answer repeats the existing name P1. The inner handler records that a form
            ' appeared, queues Nothing so that the repeated prompt ends without a name, and closes
            ' that form.
            AnswerInputBox("P1", Sub() WhenShown(Of Form)(Sub(m)
                                                             refused = True
                                                             AnswerInputBox(Nothing)
                                                             m.Close()
                                                         End Sub))
            frm.Button1.PerformClick()
            Assert.True(refused)
            ' A refused name adds nothing, so both the count and the list stay at one.
            Assert.Equal(1, ColBaseNum)
            Assert.Equal(1, frm.ListBox1.Items.Count)
        End Using
    End Sub

End Class
