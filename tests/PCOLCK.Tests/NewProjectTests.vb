Imports PCOLCK

Public Class NewProjectTests

    <Fact>
    Public Sub NewProject_SetsTheProjectAndTheDataFile()
        Using frm As frmMain = StartMain()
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
        End Using
    End Sub

End Class
