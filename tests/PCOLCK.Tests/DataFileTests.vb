Imports PCOLCK

Public Class DataFileTests

    <Fact>
    Public Sub SaveThenOpen_BringsBackJapaneseNamesAndTheColumnBases()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "round.pckd")
        ProjectData = New ProjectDataType With {.Name = "テスト工事", .Code = "A-1"}
        ColBaseNum = 1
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

End Class
