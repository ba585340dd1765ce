Imports System
Imports System.IO

'--------------------------------------------------------------------------------
'   Class        : clsFilePathStringsUtil
'   Description  : フォルダ/ファイル情報関連のクラス
'--------------------------------------------------------------------------------

''' <summary>
''' フォルダ/ファイル情報関連のクラス
''' </summary>
''' <remarks></remarks>
Public Class clsFilePathStringsUtil

    ' 検索結果のDataTable
    Private dtResult As DataTable

    ' 拡張子フィルタ文字列
    Private sFilterString As String = ""

    ''' <summary>
    ''' The constructor builds the empty two-column result table, so the object can be used before
    ''' any search.
    ''' </summary>
    Public Sub New()

        ' 出力データカラムをセットする
        initList()

    End Sub

    ''' <summary>
    ''' Each call replaces dtResult with a new table of FileName and FullPath string columns. A
    ''' table returned earlier is left as it was, and results never accumulate across calls.
    ''' </summary>
    Private Sub initList()

        ' 検索結果の出力カラムをセットする
        dtResult = New DataTable
        dtResult.Columns.Add("FileName", Type.GetType("System.String"))
        dtResult.Columns.Add("FullPath", Type.GetType("System.String"))

    End Sub

    ' 拡張子フィルタ文字列プロパティ
    Public Property ExtFilterString As String
        Get
            Return sFilterString
        End Get
        Set(value As String)
            ' This holds a comma-separated list of extensions written without a leading dot, such
            ' as "csv,txt". GetFilesMostDeep reads it on every folder visit.
            sFilterString = value
        End Set
    End Property

    ''' <summary>
    ''' 指定されたパスの再下層までの全てのファイルパスのフルパスリスト、
    ''' または設定下層からの全てのファイルパスのフルパスと最後のフォルダ名がペアになった
    ''' オブジェクトを結果として返す
    ''' </summary>
    ''' <param name="FileNames"></param>
    ''' <param name="Pattern">ファイル名パターン(dir指定)。省略するとすべてのファイルを対象とする</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileList(FileNames() As String, Optional Pattern As String = "") As DataTable

        ' Init
        initList()

        ' Each entry is either a folder, expanded recursively through GetFilesMostDeep with
        ' Pattern, or taken as a file path. Paths that do not exist as files are skipped.
        For i As Integer = 0 To FileNames.Length - 1
            Dim strFileName As String
            Dim i_LastDirDiv As Int32

            Dim ary_fName(0) As String
            ary_fName(0) = ""

            If System.IO.Directory.Exists(FileNames(i)) Then
                ary_fName = GetFilesMostDeep(FileNames(i), Pattern)
            Else
                ary_fName(0) = FileNames(i)
            End If

            For i2 As Integer = 0 To ary_fName.Length - 1
                If (System.IO.File.Exists(ary_fName(i2))) Then
                    ' ファイル名だけを取り出す
                    i_LastDirDiv = ary_fName(i2).LastIndexOf("\")
                    If (i_LastDirDiv > -1) And (i_LastDirDiv <= ary_fName(i2).Length - 1) Then
                        strFileName = ary_fName(i2).Substring(i_LastDirDiv + 1)
                    Else
                        strFileName = ary_fName(i2)
                    End If

                    dtResult.Rows.Add(strFileName, ary_fName(i2))
                End If
            Next


        Next

        Return dtResult

    End Function

    ''' <summary>
    ''' 指定されたフォルダに属する全てのファイルパスを再帰的に探して配列として返す
    ''' </summary>
    ''' <param name="stRootPath">フォルダパス</param>
    ''' <returns>検索結果の文字列配列</returns>
    ''' <remarks></remarks>
    Private Function GetFilesMostDeep(ByVal stRootPath As String, _
            Optional ByVal stPattern As String = "") As String()

        ' 内部処理用配列
        Dim aryList As New ArrayList

        ' 戻り値用配列
        Dim aryResult() As String

        ' 拡張子フィルタ
        Dim aryExtFilter() As String = sFilterString.Split(",")

        ' 拡張子検索用文字列
        Dim sExtFilterString As String = ""
        ' Each extension is added in lower and upper case and joined with "|": "csv,txt" gives
        ' "csv|CSV|txt|TXT". The final Substring strips the trailing bar.
        For i As Int32 = 0 To aryExtFilter.Length - 1
            sExtFilterString = sExtFilterString & aryExtFilter(i).ToLower() & "|"
            sExtFilterString = sExtFilterString & aryExtFilter(i).ToUpper() & "|"
        Next
        sExtFilterString = sExtFilterString.Substring(0, sExtFilterString.Length - 1)

        ' 検索パターン
        Dim oRegEx As New System.Text.RegularExpressions.Regex(".+\.(" & sExtFilterString & ")$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

        ' The regex requires the name to end in a dot followed by one of the extensions, which
        ' enter the pattern unescaped and so act as regex text. An empty filter splits into one
        ' empty entry, and the checks below treat that as match-all.
        If stPattern.Length > 0 Then
            ' stPattern first filters names through Directory.GetFiles wildcard matching, and the
            ' extension regex is then applied on top. The same stPattern is passed down to every
            ' subfolder.
            For Each sFileName As String In System.IO.Directory.GetFiles(stRootPath, stPattern)

                If (aryExtFilter.Length = 1) And (aryExtFilter(0) = "") Then
                    ' 拡張子指定が無ければすべてマッチ
                    aryList.Add(sFileName)
                Else
                    ' 拡張子で判定するバージョン
                    If oRegEx.Match(sFileName).Success = True Then
                        aryList.Add(sFileName)
                    End If
                End If

            Next
        Else
            For Each sFileName As String In System.IO.Directory.GetFiles(stRootPath)

                If (aryExtFilter.Length = 1) And (aryExtFilter(0) = "") Then
                    ' 拡張子指定が無ければすべてマッチ
                    aryList.Add(sFileName)
                Else
                    ' 拡張子で判定するバージョン
                    If oRegEx.Match(sFileName).Success = True Then
                        aryList.Add(sFileName)
                    End If
                End If

            Next
        End If

        'カレントディレクトリのサブフォルダに対して再帰的にメソッドをコールする
        For Each sDirName As String In System.IO.Directory.GetDirectories(stRootPath)

            'サブフォルダ内のファイル情報を取得する
            Dim aryChild() As String = GetFilesMostDeep(sDirName, stPattern)

            'サブフォルダ内にファイルがあればArrayListに追加する
            If aryChild IsNot Nothing Then
                ' The recursion reaches subfolders at any depth. A folder that cannot be read
                ' throws from GetFiles or GetDirectories, and the exception reaches the caller of
                ' GetFileList.
                aryList.AddRange(aryChild)
            End If

        Next

        ' ReDim to Count - 1 gives an empty array when nothing matched. The list is sorted with
        ' the default string comparison before copying, so each folder's result, including its
        ' subfolders' files, comes back in sorted order.
        ReDim aryResult(aryList.Count - 1)
        aryList.Sort()
        For i As Integer = 0 To aryList.Count - 1
            aryResult(i) = aryList.Item(i).ToString
        Next

        Return aryResult

    End Function

End Class
