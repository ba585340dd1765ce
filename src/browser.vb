''' <summary>
''' Takes text in the constructor and, when the form loads, POSTs it as the URL-encoded
''' scenario_text field to a preview page shown in the embedded WebBrowser.
''' </summary>
Public Class browser

    Dim postDataString As String

    Public Sub New(ByVal DataString As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        postDataString = DataString
    End Sub

    Private Sub browser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' UrlEncode leaves only ASCII characters, so the ASCII byte conversion below loses
        ' nothing.
        Dim postData As String = "scenario_text=" + System.Web.HttpUtility.UrlEncode(postDataString)
        '文字列をバイト型配列に変換
        Dim postDataBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(postData)

        'ヘッダのContent-Typeにapplication/x-www-form-urlencodedを指定
        Dim header As String = "Content-Type: application/x-www-form-urlencoded" + Microsoft.VisualBasic.Constants.vbCrLf

        ' Passing post data bytes makes Navigate send a POST instead of a GET.
        Me.WebBrowser1.Navigate("http://preview.example/garravio/test_scenario.php", Nothing, postDataBytes, header)

    End Sub
End Class
