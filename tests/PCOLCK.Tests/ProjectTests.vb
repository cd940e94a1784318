Imports PCOLCK

Public Class ProjectTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "project.pckd")

    <Fact>
    Public Sub AboutBoxAndProjectRename()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Dim version As String = Nothing
            ' The About dialog is modal, so Label2 is read inside the handler before the dialog is
            ' closed.
            WhenShown(Of frmAbout)(Sub(a)
                                       version = a.Label2.Text
                                       a.Close()
                                   End Sub)
            frm.バージョンAToolStripMenuItem.PerformClick()
            Assert.Equal("1.0.0.0", version)

            AnswerInputBox("改修工事")
            ' Clicking MessageLabel asks for a new name through an InputBox; the answer updates
            ' ProjectData and the label and marks the data as edited.
            frm.MessageLabel.PerformClick()
            Assert.Equal("改修工事", ProjectData.Name)
            Assert.Equal("改修工事", frm.MessageLabel.Text)
            Assert.True(EditData)
        End Using
    End Sub

    <Fact>
    Public Sub Exit_OffersToSaveTheEditsAndRecordsTheFile()
        SetSampleProject()
        ' Pattern 1 has one bolt across, so the X box is disabled and shows "-".
        ColBase(1).Bolt.Pattern = 1
        ' DataPath points at a folder that is not there; after exit the INI must hold the folder
        ' of the saved file instead.
        DataPath = "/nowhere"
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.Equal("-", frm.NumTextBoxX.Text)
            ' ComboBox6 index 2 comes back from the saved file as Fc 24.
            frm.ComboBox6.SelectedIndex = 2
            ' A D typed by hand outlives the validation of every box on close.
            frm.NumTextBoxD.Text = "130"
            Fire(frm.NumTextBoxD, "OnValidated")
            ' Exit shows a confirmation first and then a save form, so the nested handler is armed
            ' before the confirmation is accepted, in order to catch the second modal.
            WhenShown(Of Form)(Sub(confirm)
                                   WhenShown(Of Form)(Sub(save) save.AcceptButton.PerformClick())
                                   confirm.AcceptButton.PerformClick()
                               End Sub)
            frm.menuEnd.PerformClick()
            Assert.False(frm.Visible)
        End Using

        ' Reading the INI and the file back shows what exit wrote.
        IniFileIO("I")
        Assert.Equal(IO.Path.GetDirectoryName(Path), DataPath)
        DataFileIO("I", Path)
        Assert.Equal(24, ColBase(1).RC.FC)
        Assert.Equal(130.0F, ColBase(1).Bolt.D)
    End Sub

    <Fact>
    Public Sub CancelOnTheSavePrompt_KeepsTheProgramOpen()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.ComboBox6.SelectedIndex = 2
            ' Cancel on the save prompt stops the close: the window stays visible and the edits
            ' stay pending.
            WhenShown(Of Form)(Sub(save) save.CancelButton.PerformClick())
            frm.Close()
            Assert.True(frm.Visible)
            Assert.True(EditData)
        End Using
    End Sub

    <Fact>
    Public Sub SavingTheOldestFileAgain_PutsItAtTheTopOfTheRecentFiles()
        SetSampleProject()
        ' Index 0 stays empty because the list is used from 1; files(1) is shown in the third
        ' recent slot, DataLst3.
        Dim files As String() = {"", "", "", ""}
        For i As Integer = 1 To 3
            files(i) = IO.Path.Combine(IO.Path.GetTempPath(), "history" & i & ".pckd")
            DataFileIO("O", files(i))
        Next
        hisFileListNum = 3
        hisFileList = files
        IniFileIO("O")
        Using frm As frmMain = StartMain()
            Assert.Equal(files(1), frm.DataLst3.Tag)
            frm.DataLst3.PerformClick()
            ' Saving shows a modal form, answered with OK; afterwards files(1) has moved to
            ' DataLst1.
            WhenShown(Of Form)(Sub(m) m.AcceptButton.PerformClick())
            frm.menuSave.PerformClick()
            Assert.Equal(files(1), frm.DataLst1.Tag)
        End Using
    End Sub

End Class
