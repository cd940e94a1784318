Imports PCOLCK

Public Class NewProjectTests

    <Fact>
    Public Sub NewProject_SetsTheProjectAndEmptiesTheList_AndClosingTheDialogKeepsIt()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "new.pckd"))
            ' The dialog sets the code, the name and a file name, which becomes new1.pckd inside
            ' DataPath.
            WhenShown(Of frmNewProject)(Sub(f)
                                            f.TextBox1.Text = "K-01"
                                            f.TextBox2.Text = "新築工事"
                                            f.TextBox10.Text = "new1"
                                            f.Button1.PerformClick()
                                        End Sub)
            frm.menuNew.PerformClick()

            Assert.Equal("新築工事", ProjectData.Name)
            Assert.Equal("K-01", ProjectData.Code)
            Assert.Equal(IO.Path.Combine(DataPath, "new1.pckd"), DataFile)
            Assert.Equal("新築工事", frm.MessageLabel.Text)
            Assert.Equal(0, ColBaseNum)
            Assert.Equal(0, frm.ListBox1.Items.Count)

            ' Button1 asks for a base name through an InputBox, answered with P1, and adds one
            ' base.
            AnswerInputBox("P1")
            frm.Button1.PerformClick()
            ' EditData is cleared so that menuNew asks nothing about saving; closing the dialog
            ' without Button1 leaves the project and its one base as they were.
            EditData = False
            WhenShown(Of frmNewProject)(Sub(f) f.Close())
            frm.menuNew.PerformClick()
            Assert.Equal(1, ColBaseNum)
            Assert.Equal(1, frm.ListBox1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewProject_IntoADataFolderThatDoesNotExistYet_IsSavedOnExit()
        ' The folder name is unique and the folder is never created, so the save on exit has to
        ' make it.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "PckData" & Guid.NewGuid().ToString("N"))
        DataPath = folder
        hisFileListNum = 0
        ' The new DataPath and an empty recent list are written to the INI so that StartMain reads
        ' them.
        IniFileIO("O")
        Using frm As frmMain = StartMain()
            WhenShown(Of frmNewProject)(Sub(f)
                                            f.TextBox10.Text = "nb1"
                                            f.Button1.PerformClick()
                                        End Sub)
            frm.menuNew.PerformClick()
            AnswerInputBox("P1")
            frm.Button1.PerformClick()
            ' Should the save fail, Mono closes again and would ask again; with EditData cleared
            ' it ends instead, and the file is missing.
            WhenShown(Of Form)(Sub(save)
                                   EditData = False
                                   save.AcceptButton.PerformClick()
                               End Sub)
            ' Close raises the save prompt answered above; afterwards the window is hidden and
            ' nb1.pckd exists in the new folder.
            frm.Close()
            Assert.False(frm.Visible)
        End Using
        Assert.True(File.Exists(IO.Path.Combine(folder, "nb1.pckd")))
    End Sub

End Class
