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
    ''' One column base as the program saves it: an H-150x150x7x10 column, four M20 SNR400B bolts
    ''' (pattern H3, two in tension), la 160, base plate 200 x 200, Fc 18.
    ''' </summary>
    Sub SetSampleProject()
        ProjectData = New ProjectDataType With {.Name = "テスト工事"}
        MemListNum = 1
        ReDim MemList(1)
        MemList(1) = New MemList_type With {.Index = 1, .Type = 0, .H = 150, .B = 150, .Tw = 7, .Tf = 10, .Name = "H-150x150x7x10"}
        ColBaseNum = 1
        ReDim ColBase(1)
        ColBase(1).Initialize()
        With ColBase(1)
            .Index = 1 : .Name = "P1" : .ColType = 1 : .ColIndex = 1
            .BasePL.B = 200 : .BasePL.D = 200 : .RC.FC = 18
            .Bolt.Index = 3 : .Bolt.Name = "M20" : .Bolt.Fai = 20 : .Bolt.KyoudoIndex = 1 : .Bolt.SekkeiKyoudo = 1
            .Bolt.Pattern = 3 : .Bolt.la = 160 : .Bolt.X = 80 : .Bolt.Y(1) = 70 : .Bolt.T_Num = 2
            .Bolt.a(1) = 300 : .Bolt.a(2) = 300 : .Bolt.a(3) = 300
        End With
    End Sub

    ''' <summary>
    ''' Saves the module's project to Path, lists it in GNTK.INI as the program does on exit, starts
    ''' the main window and opens the file from File > 最近使ったデータ.
    ''' </summary>
    Function OpenFromRecentFiles(ByVal Path As String) As frmMain
        DataFileIO("O", Path)
        hisFileListNum = 1
        hisFileList = {"", Path}
        IniFileIO("O")
        Dim frm As frmMain = StartMain()
        frm.DataLst1.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>True when some pixel of the control on the screen is near the colour C (lines are smoothed).</summary>
    Function ShownOnScreen(ByVal Ctrl As Control, ByVal C As Color) As Boolean
        Using shot As New Bitmap(Ctrl.Width, Ctrl.Height), g As Graphics = Graphics.FromImage(shot)
            g.CopyFromScreen(Ctrl.PointToScreen(Point.Empty), Point.Empty, shot.Size)
            Return Enumerable.Range(0, shot.Width * shot.Height).Select(Function(i) shot.GetPixel(i Mod shot.Width, i \ shot.Width)).
                Any(Function(p) Math.Abs(CInt(p.R) - C.R) + Math.Abs(CInt(p.G) - C.G) + Math.Abs(CInt(p.B) - C.B) < 60)
        End Using
    End Function

    ''' <summary>Raises an event of the control through its On... method, as the window would.</summary>
    Sub Fire(ByVal Ctrl As Control, ByVal OnEventName As String, Optional ByVal Args As EventArgs = Nothing)
        GetType(Control).GetMethod(OnEventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Ctrl, {If(Args, EventArgs.Empty)})
    End Sub

    Function MouseAt(ByVal Button As MouseButtons, ByVal X As Integer, ByVal Y As Integer) As MouseEventArgs
        Return New MouseEventArgs(Button, 1, X, Y, 0)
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

    ''' <summary>
    ''' Answers the next modal form (an InputBox) with Answer and OK, or with Cancel when Answer is
    ''' Nothing; BeforeAnswer runs first.
    ''' </summary>
    Sub AnswerInputBox(ByVal Answer As String, Optional ByVal BeforeAnswer As Action = Nothing)
        WhenShown(Of Form)(Sub(f)
                               If BeforeAnswer IsNot Nothing Then BeforeAnswer()
                               If Answer Is Nothing Then
                                   f.CancelButton.PerformClick()
                               Else
                                   f.Controls.OfType(Of TextBox)().First().Text = Answer
                                   f.AcceptButton.PerformClick()
                               End If
                           End Sub)
    End Sub

End Module
