Imports PCOLCK

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: the main window started as the program starts it, and answers to the modal
''' dialogs that the program opens.
''' </summary>
Module Helpers

    ''' <summary>A new frmMain, shown so that its Load runs as at the program's start.</summary>
    Function StartMain() As frmMain
        Dim frm As New frmMain()
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Runs Answer on the next modal form of type T that opens (a dialog, MsgBox or InputBox),
    ''' from a timer that ticks inside its modal loop.
    ''' </summary>
    Sub WhenShown(Of T As Form)(ByVal Answer As Action(Of T))
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                                If f Is Nothing Then Exit Sub
                                tm.Stop()
                                tm.Dispose()
                                Answer(f)
                            End Sub
        tm.Start()
    End Sub

End Module
