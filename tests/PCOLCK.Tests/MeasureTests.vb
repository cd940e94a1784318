Imports PCOLCK

Public Class MeasureTests

    <Fact>
    Public Sub DistanceMeasure_DrawsItsLineFromTheFirstPointToTheClick()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(IO.Path.Combine(IO.Path.GetTempPath(), "measure.pckd"))
            ' The first move places the pointer before the measure mode starts; the move and left
            ' press at 200, 300 then end the line there, drawn on the screen in dark green.
            Fire(frm.Pict, "OnMouseMove", MouseAt(MouseButtons.None, 40, 40))
            frm.MesureDistance.PerformClick()
            Fire(frm.Pict, "OnMouseMove", MouseAt(MouseButtons.None, 200, 300))
            Fire(frm.Pict, "OnMouseDown", MouseAt(MouseButtons.Left, 200, 300))
            Assert.True(ShownOnScreen(frm.Pict, Color.DarkGreen))
        End Using
    End Sub

End Class
