Imports ObnoNo.Tests.Editor

Public Class MapTests

    <Fact>
    Public Sub ZoomButtonsStepWithinTheZoomRange()
        Dim f = OpenEmpty()
        f.numZoom.Value = 0
        ' Zoom out at 0 and zoom up at Maximum are expected to stay within the range.
        f.cmdZoomOut.PerformClick()
        Assert.Equal(0D, f.numZoom.Value)
        f.cmdZoomUp.PerformClick()
        Assert.Equal(1D, f.numZoom.Value)
        f.numZoom.Value = f.numZoom.Maximum
        f.cmdZoomUp.PerformClick()
        Assert.Equal(f.numZoom.Maximum, f.numZoom.Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub MapPanelKeepsWorkingWithoutAPage()
        Dim f = OpenEmpty()
        ' Timer1 is expected to be running as soon as the form opens.
        Assert.True(f.Timer1.Enabled)
        f.numLat.Value = 35D
        f.cmdResetMap.PerformClick()

        ' Ticks that find no page leave the marker position as it is.
        Dim until = Date.Now.AddMilliseconds(3 * f.Timer1.Interval)
        ' Pumping messages for three intervals gives Timer1 time to tick with no page loaded.
        While Date.Now < until
            Application.DoEvents()
        End While
        Assert.Equal(35D, f.numLat.Value)
        ' numLat_back is expected to stay at 0 while numLat keeps 35.
        Assert.Equal(0D, f.numLat_back.Value)
        f.Close()
    End Sub

End Class
