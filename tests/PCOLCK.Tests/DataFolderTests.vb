Imports PCOLCK

Public Class DataFolderTests

    <Fact>
    Public Sub DataFolder_OpensTheFolderOfTheDataFileInExplorer()
        ' An EXPLORER.EXE of the test's own, first on PATH, writes down the folder it is given.
        Dim bin As String = IO.Path.Combine(IO.Path.GetTempPath(), "explorer-bin")
        Dim answer As String = IO.Path.Combine(bin, "folder.txt")
        Directory.CreateDirectory(bin)
        File.Delete(answer)
        File.WriteAllText(IO.Path.Combine(bin, "EXPLORER.EXE"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & answer & """" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(bin, "EXPLORER.EXE")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting bin first with ':' places it ahead of every other PATH entry; the old value is
        ' restored in Finally even when an assert fails.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Dim dataDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "pck-data")
            Directory.CreateDirectory(dataDir)
            SetSampleProject()
            Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(dataDir, "folder.pckd"))
                frm.menu_DataFolder.PerformClick()
            End Using
            ' The script runs as a separate process, so the test polls up to 100 times at 100 ms
            ' for the answer file, then waits 200 ms more so the file is complete before it is
            ' read.
            For waited As Integer = 1 To 100
                If File.Exists(answer) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Threading.Thread.Sleep(200)
            Assert.Equal(dataDir, File.ReadAllText(answer))
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

End Class
