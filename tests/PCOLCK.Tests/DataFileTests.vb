Imports PCOLCK

''' <summary>
''' Each test works on the module-level project state (ProjectData, ColBase, MemList and their
''' counts) that DataFileIO writes and reads, so every test sets that state itself before writing a
''' file.
''' </summary>
Public Class DataFileTests

    <Fact>
    Public Sub SaveThenOpen_BringsBackJapaneseNamesAndTheColumnBases()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "round.pckd")
        ProjectData = New ProjectDataType With {.Name = "テスト工事", .Code = "A-1"}
        ColBaseNum = 1
        ' Entries are used from index 1, so ReDim to the count of 1 gives elements 0 and 1, and
        ' only element 1 is filled.
        ReDim ColBase(1)
        ColBase(1).Initialize()
        ColBase(1).Name = "P柱1"
        ColBase(1).ColType = 2
        ColBase(1).Bolt.la = 400
        ColBase(1).Bolt.Y(2) = 150
        MemListNum = 1
        ReDim MemList(1)
        MemList(1).Name = "□-200x100x4.5"
        MemList(1).Type = 1
        DataFileIO("O", path)

        ' The project and both counts are cleared before reading, so the asserts below can only
        ' pass if the values come back from the file.
        ProjectData = New ProjectDataType
        ColBaseNum = 0 : MemListNum = 0
        DataFileIO("I", path)

        Assert.Equal("テスト工事", ProjectData.Name)
        Assert.Equal(1, ColBaseNum)
        Assert.Equal("P柱1", ColBase(1).Name)
        Assert.Equal(400.0F, ColBase(1).Bolt.la)
        Assert.Equal(150.0F, ColBase(1).Bolt.Y(2))
        Assert.Equal("□-200x100x4.5", MemList(1).Name)
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub DroppedFile_IsOpened()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "drop.pckd")
        SetSampleProject()
        DataFileIO("O", path)
        Using frm As frmMain = StartMain()
            ' A FileDrop DataObject holds an array of paths, here one, as the shell hands a
            ' dropped file to a window.
            Dim drop As New DataObject(DataFormats.FileDrop, {path})
            ' OnDragDrop is raised directly through Fire, so no real drag takes place; DataFile
            ' then holds the dropped path, and ListBox1 lists the base read from it.
            Fire(frm, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
            Assert.Equal(path, DataFile)
            Assert.Equal({"P1"}, frm.ListBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub VersionOneFile_IsConvertedOnOpen()
        ' A file as version 1 wrote it: version 1.0 at byte 11, the offset table at byte 31, and
        ' column bases without the foundation fields.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "v1.pckd")
        ' The file is deleted first, so the binary writes below start on an empty file and not
        ' over the bytes of an earlier run.
        File.Delete(path)
        Dim old As New ColbaseDataType_V1
        old.Initialize()
        old.Name = "旧P1" : old.ColType = 1 : old.ColIndex = 1
        old.Bolt.la = 300 : old.Bolt.a = {0, 120, 150}
        ' The table is written once as zeros to reserve its place at byte 31; it is written again
        ' at the end, once its entries are known.
        Dim offsets(100) As Integer
        Dim f As Integer = FreeFile()
        FileOpen(f, path, OpenMode.Binary)
        FilePut(f, 1.0F, 11)
        FilePut(f, 0, 21)
        FilePut(f, offsets, 31)
        ' Seek gives the next write position, so each section's offset is taken just before that
        ' section is written; entry 1 points at the project data, and entry 10 at the base count
        ' followed by the V1 base.
        offsets(1) = CInt(Seek(f)) : FilePut(f, New ProjectDataType With {.Name = "旧工事"}, offsets(1))
        offsets(10) = CInt(Seek(f)) : FilePut(f, 1, offsets(10))
        FilePut(f, old)
        ' The table, now filled, is written again at byte 31 so that the reader can find the
        ' sections.
        FilePut(f, offsets, 31)
        FileClose(f)

        DataFileIO("I", path)

        Assert.Equal("旧工事", ProjectData.Name)
        Assert.Equal(1, ColBaseNum)
        Assert.Equal("旧P1", ColBase(1).Name)
        Assert.Equal(0, ColBase(1).KisoType)
        Assert.Equal(300.0F, ColBase(1).Bolt.la)
        ' The converted array gains a fourth element, index 3, which the test expects to equal
        ' a(1), 120.
        Assert.Equal({0.0F, 120.0F, 150.0F, 120.0F}, ColBase(1).Bolt.a)
        File.Delete(path)
    End Sub

End Class
