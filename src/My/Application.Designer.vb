Option Strict On
Option Explicit On


Namespace My

    'メモ: このファイルは自動生成されます。直接変更しないでください。変更する場合、
    ' またはこのファイルでビルド エラーが発生した場合は、プロジェクト デザイナー へ移動し
    ' (プロジェクト プロパティに移動するか、またはソリューション エクスプローラーのメイン プロジェクト
    ' ノードをダブルクリックします)、[アプリケーション] タブで変更を行います。
    '
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ObnoNo.ObnoNo
        End Sub
    End Class
End Namespace
