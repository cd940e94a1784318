Imports PCOLCK

Public Class SettingsTests

    <Fact>
    Public Sub SettingsWrittenThenRead_BringBackTheDataFolderAndTheFilesThatStillExist()
        Dim kept As String = IO.Path.GetTempFileName()
        Dim deleted As String = IO.Path.GetTempFileName()
        ' Deleting the second temp file leaves a path to a file that no longer exists, so reading
        ' the settings back should drop it from the history.
        File.Delete(deleted)
        DataPath = "/data/柱脚"
        hisFileListNum = 2
        ' History entries start at index 1, so the blank slot at index 0 is not counted in
        ' hisFileListNum = 2.
        hisFileList = {"", deleted, kept}
        IniFileIO("O")

        ' Clearing the globals before reading shows that the values come back from what
        ' IniFileIO("O") wrote, not from leftover state.
        DataPath = "" : hisFileListNum = 0 : hisFileList = Nothing
        IniFileIO("I")

        Assert.Equal("/data/柱脚", DataPath)
        ' Only the kept file still exists, so the count falls from 2 to 1 and that file moves up
        ' to slot 1.
        Assert.Equal(1, hisFileListNum)
        Assert.Equal(kept, hisFileList(1))
        File.Delete(kept)
    End Sub

    <Fact>
    Public Sub ProfileWrite_ReplacesTheValueAndKeepsTheOtherLines()
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllLines(path, {"[Path]", "Data=/old", "", "[Other]", "Key=1"})
        Dim ini As New ClsIni(path)
        ini.WriteProfileString("Path", "Data", "/new")
        ini.WriteProfileString("Path", "Extra", "x")
        ini.WriteProfileString("New", "A", "b")

        ' A new key goes at the end of its own section, ahead of the blank line, and a new section
        ' is appended at the end of the file.
        Assert.Equal({"[Path]", "Data=/new", "Extra=x", "", "[Other]", "Key=1", "[New]", "A=b"}, File.ReadAllLines(path))
        ' Section and key names are matched without regard to case.
        Assert.Equal("1", ini.GetProfileString("other", "KEY", "d"))
        Assert.Equal("d", ini.GetProfileString("Other", "Missing", "d"))
        File.Delete(path)
    End Sub

End Class
