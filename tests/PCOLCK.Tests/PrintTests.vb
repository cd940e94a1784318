Imports PCOLCK

Public Class PrintTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "print.pckd")

    ''' <summary>
    ''' Prints the sample project with a second column base, P2, as a user does: File >
    ''' 印刷プレビュー, the preview draws its pages, 印刷, and Answer on the print dialog. Returns the
    ''' PDF file that the print queue writes. A failure is thrown only once the preview has closed,
    ''' so that it does not leave the preview open for the next test.
    ''' </summary>
    Private Function PrintFromPreview(ByVal Answer As Action(Of Form)) As String
        SetSampleProject()
        ReDim Preserve ColBase(2)
        ColBase(2) = ColBase(1).Clone()
        ColBase(2).Name = "P2" : ColBase(2).Index = 2
        ColBaseNum = 2
        Dim pdfFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(pdfFolder)
        Dim before As String() = Directory.GetFiles(pdfFolder)
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
            WhenShown(Of frmPreview)(Sub(p)
                                         Try
                                             p.Refresh()
                                             p.PrintPreviewControl1.Refresh()
                                             WhenShown(Of Form)(Answer)
                                             p.ToolStripButton1.PerformClick()
                                         Catch ex As Exception
                                             failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                         End Try
                                         p.Close()
                                     End Sub)
            frm.menuPrint.PerformClick()
            If failure IsNot Nothing Then failure.Throw()
        End Using
        Dim pdf As String = Nothing
        For waited As Integer = 1 To 300
            pdf = Directory.GetFiles(pdfFolder).Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(500)
        Return pdf
    End Function

    ''' <summary>Each page of a PDF file is one "/Type /Page" object.</summary>
    Private Function PageCount(ByVal Pdf As String) As Integer
        Dim content As String = System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(Pdf))
        Return System.Text.RegularExpressions.Regex.Matches(content, "/Type\s*/Page[^s]").Count
    End Function

    <Fact>
    Public Sub Print_WritesOnePagePerColumnBaseThroughThePrintQueue()
        Dim pdf As String = PrintFromPreview(Sub(d) d.AcceptButton.PerformClick())
        Assert.Equal(2, PageCount(pdf))
        ' The page numbers at the foot of each page are on the paper, both at the same place.
        Dim text As String = Process.Start(New ProcessStartInfo("pdftotext", "-bbox """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Dim numbers = System.Text.RegularExpressions.Regex.Matches(text, "yMin=""([\d.]+)""[^>]*>\([12]/2\)<")
        Assert.Equal(2, numbers.Count)
        Assert.Equal(Val(numbers(0).Groups(1).Value), Val(numbers(1).Groups(1).Value), 0)
    End Sub

    <Fact>
    Public Sub PrintedRange_StopsAtToPage()
        ' The print dialog is answered with pages 1 to 1.
        Dim pdf As String = PrintFromPreview(Sub(d)
                                                 Dim range As Control.ControlCollection = d.Controls.OfType(Of GroupBox)().First(Function(b) b.Controls.OfType(Of RadioButton)().Any()).Controls
                                                 range.OfType(Of RadioButton)().First(Function(r) r.Text = "Pa&ges").Checked = True
                                                 Dim fromTo As TextBox() = range.OfType(Of TextBox)().ToArray()
                                                 fromTo(0).Text = "1" : fromTo(1).Text = "1"
                                                 d.AcceptButton.PerformClick()
                                             End Sub)
        Assert.Equal(1, PageCount(pdf))
    End Sub

End Class
