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

    <Fact>
    Public Sub NewProjectWithoutAName_IsRefused()
        Using frm As frmMain = StartMain()
            Dim tagAfterOk As Object = Nothing
            Dim asked As Boolean = False
            WhenShown(Of frmNewProject)(Sub(f)
                                            f.TextBox10.Text = "new2"
                                            WhenShown(Of Form)(Sub(m)
                                                                   asked = (m.GetType().Name = "MessageBoxForm")
                                                                   m.Close()
                                                               End Sub)
                                            f.Button1.PerformClick()
                                            tagAfterOk = f.Tag
                                            f.Button2.PerformClick()
                                        End Sub)
            frm.menuNew.PerformClick()

            Assert.True(asked)
            Assert.NotEqual("OK", tagAfterOk)
            Assert.Equal("", DataFile)
        End Using
    End Sub

End Class
