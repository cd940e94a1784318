Imports System.Drawing.Printing
Imports PCOLCK

Public Class PrintTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "print.pckd")

    ''' <summary>The sample project with a second column base, P2.</summary>
    Private Sub SetTwoColumnBases()
        SetSampleProject()
        ReDim Preserve ColBase(2)
        ColBase(2) = ColBase(1).Clone()
        ColBase(2).Name = "P2" : ColBase(2).Index = 2
        ColBaseNum = 2
    End Sub

    <Fact>
    Public Sub Print_WritesOnePagePerColumnBaseThroughThePrintQueue()
        SetTwoColumnBases()
        Dim pdfFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(pdfFolder)
        Dim before As String() = Directory.GetFiles(pdfFolder)
        Using frm As frmMain = OpenFromRecentFiles(Path)
            WhenShown(Of frmPreview)(Sub(p)
                                         WhenShown(Of Form)(Sub(d) d.AcceptButton.PerformClick())
                                         p.ToolStripButton1.PerformClick()
                                         p.Close()
                                     End Sub)
            frm.menuPrint.PerformClick()
        End Using
        ' The queue writes the job as a PDF file; each page is one "/Type /Page" object.
        Dim pdf As String = Nothing
        For waited As Integer = 1 To 300
            pdf = Directory.GetFiles(pdfFolder).Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(500)
        Dim content As String = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf))
        Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(content, "/Type\s*/Page[^s]").Count)
        ' The page numbers at the foot of each page are on the paper, both at the same place.
        Dim text As String = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Dim numbers = System.Text.RegularExpressions.Regex.Matches(text, "yMin=""([\d.]+)""[^>]*>\([12]/2\)<")
        Assert.Equal(2, numbers.Count)
        Assert.Equal(Val(numbers(0).Groups(1).Value), Val(numbers(1).Groups(1).Value), 0)
    End Sub

    <Fact>
    Public Sub PrintedRange_StopsAtToPage()
        SetTwoColumnBases()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Dim pages As Integer = 0
            WhenShown(Of frmPreview)(Sub(p)
                                         With p.PrintDocument1
                                             AddHandler .PrintPage, Sub() pages += 1
                                             .PrinterSettings.PrintRange = PrintRange.SomePages
                                             .PrinterSettings.FromPage = 1
                                             .PrinterSettings.ToPage = 1
                                             .PrintController = New PreviewPrintController()
                                             .Print()
                                         End With
                                         p.Close()
                                     End Sub)
            frm.menuPrint.PerformClick()
            Assert.Equal(1, pages)
        End Using
    End Sub

End Class
