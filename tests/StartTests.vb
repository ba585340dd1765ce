''' <summary>
''' Checks that the application's form-creation step yields an ObnoNo main form which, once shown,
''' is visible, has an icon and the expected save caption, and shows its three named controls.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensThroughTheApplication()
        Dim app As New Global.ObnoNo.My.MyApplication()
        Editor.Run(app, "OnCreateMainForm")
        ' MainForm is protected on WindowsFormsApplicationBase, so reflection with NonPublic is
        ' needed to read it from outside.
        Dim mainForm = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
        Dim f = Assert.IsType(Of Global.ObnoNo.ObnoNo)(mainForm)
        f.Show()
        ' Pending window messages are processed so Show has finished before Visible is checked.
        Application.DoEvents()

        Assert.True(f.Visible)
        Assert.NotNull(f.Icon)
        Assert.Equal("シナリオを保存する", f.cmdSaveToText.Text)
        Assert.True(f.dgvList.Visible And f.dgvCurrentMarker.Visible And f.brsGps.Visible)
        f.Close()
    End Sub

End Class
