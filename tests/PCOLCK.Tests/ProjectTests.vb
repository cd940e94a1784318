Imports PCOLCK

Public Class ProjectTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "project.pckd")

    <Fact>
    Public Sub AboutBoxAndProjectRename()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Dim version As String = Nothing
            WhenShown(Of frmAbout)(Sub(a)
                                       version = a.Label2.Text
                                       a.Close()
                                   End Sub)
            frm.バージョンAToolStripMenuItem.PerformClick()
            Assert.Equal("1.0.0.0", version)

            AnswerInputBox("改修工事")
            frm.MessageLabel.PerformClick()
            Assert.Equal("改修工事", ProjectData.Name)
            Assert.Equal("改修工事", frm.MessageLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Exit_OffersToSaveTheEditsAndRecordsTheFile()
        SetSampleProject()
        DataPath = "/nowhere"
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.ComboBox6.SelectedIndex = 2
            WhenShown(Of Form)(Sub(confirm)
                                   WhenShown(Of Form)(Sub(save) save.AcceptButton.PerformClick())
                                   confirm.AcceptButton.PerformClick()
                               End Sub)
            frm.menuEnd.PerformClick()
            Assert.False(frm.Visible)
        End Using

        IniFileIO("I")
        Assert.Equal(IO.Path.GetDirectoryName(Path), DataPath)
        DataFileIO("I", Path)
        Assert.Equal(24, ColBase(1).RC.FC)
    End Sub

End Class
