Imports PCOLCK

Public Class NewProjectTests

    <Fact>
    Public Sub NewProject_SetsTheProjectAndEmptiesTheList_AndClosingTheDialogKeepsIt()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "new.pckd"))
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

            AnswerInputBox("P1")
            frm.Button1.PerformClick()
            EditData = False
            WhenShown(Of frmNewProject)(Sub(f) f.Close())
            frm.menuNew.PerformClick()
            Assert.Equal(1, ColBaseNum)
            Assert.Equal(1, frm.ListBox1.Items.Count)
        End Using
    End Sub

End Class
