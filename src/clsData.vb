Imports Microsoft.VisualBasic
Imports System.Text

Public Class clsData
    ''' <summary>
    ''' Each value picks one branch in getDateString's Select Case. A value outside the enum matches
    ''' no branch, so the result is an empty string.
    ''' </summary>
    Public Enum dateStringType
        Normal_Full = 1 '/区切り YYYY/MM/DD
        JP_Full_with_Nengou = 2
        JP_Full_without_Nengou = 3
        JP_Full_without_Nengou_PerSlash = 4
        Year_Normal = 5
        Year_JP = 6
        Month = 7
        Day = 8
        Nengou = 9
    End Enum

    'Nothingを置換
    '戻値：置換後の文字列
    '第一引数 [I/ ]：対象文字列
    Public Shared Function nullStr(ByVal sTmp As Object) As String

        Dim sValue As String

        nullStr = ""

        Try
            ' A Nothing argument throws here, so the Catch supplies the empty string for it.
            ' DBNull becomes an empty string below. Any other object is returned through the
            ' implicit String conversion at the assignment to nullStr.
            sValue = sTmp.ToString()

            If IsDBNull(sTmp) Then
                sTmp = ""
            Else
                If sTmp Is Nothing Then
                    sTmp = ""
                End If
            End If
            nullStr = sTmp
        Catch ex As System.Exception
            nullStr = ""
        End Try

    End Function

    '数字型でNothingを置換
    '戻値：置換後の数値
    '第一引数 [I/ ]：対象数値
    Public Shared Function nullNum(ByVal nTmp As Object) As Decimal

        ' Starting at 0 means every failure path returns zero.
        nullNum = 0

        Try
            If IsDBNull(nTmp) Then
                nTmp = 0
            Else
                If nTmp = Nothing Then
                    nTmp = 0
                End If
            End If
            ' Text that Decimal.Parse rejects, such as "abc", lands in the Catch and yields 0, so
            ' callers cannot tell a bad value from a real zero.
            nullNum = Decimal.Parse(nTmp)

        Catch ex As System.Exception
            nullNum = 0
        End Try

    End Function

    '日付型でNothingを置換
    '戻値：置換後の日付
    '第一引数 [I/ ]：対象数値
    Public Shared Function nullDate(ByVal nTmp As Object) As Date

        ' A Date cannot be null, so Nothing here is Date.MinValue. Every early return and every
        ' failure gives that value, which isDateNull then treats as empty.
        nullDate = Nothing

        Try
            If IsDBNull(nTmp) Then
                Return Nothing
            Else
                If nTmp = Nothing Then
                    Return Nothing
                End If
            End If
            ' CDate accepts Date values and date text it can parse. Anything it cannot convert is
            ' caught and gives Date.MinValue.
            nullDate = CDate(nTmp)

        Catch ex As System.Exception
            nullDate = Nothing
        End Try

    End Function

    '時刻型でNothingを置換
    '戻値：置換後の時刻
    '第一引数 [I/ ]：対象数値
    Public Shared Function nullTime(ByVal nTmp As Object) As TimeSpan

        ' Nothing for a TimeSpan is TimeSpan.Zero, so null, DBNull and failed conversions all
        ' return a zero duration.
        nullTime = Nothing

        Try
            If IsDBNull(nTmp) Then
                Return Nothing
            Else
                If nTmp = Nothing Then
                    Return Nothing
                End If
            End If
            nullTime = CType(nTmp, TimeSpan)

        Catch ex As System.Exception
            nullTime = Nothing
        End Try

    End Function

    '日付型がNothingまたは1868/09/08(明治改元)より古い場合、trueを返す（日付型比較用）
    '第一引数 [I/ ]：対象数値
    Public Shared Function isDateNull(ByVal dDate As Date) As Boolean

        ' Comparing a Date to Nothing tests for Date.MinValue, the value nullDate returns for
        ' missing data.
        If dDate = Nothing Then
            '日付値がnull(nothing)の場合true
            Return True
        End If

        If IsDBNull(dDate) Then
            Return True
        End If

        ' This uses the same cutoff as getDateString, so a date that passes here can be formatted
        ' there with the Japanese calendar.
        If dDate < Date.Parse("1868/09/08") Then
            Return True
        End If

        isDateNull = False

    End Function

    '半角文字かどうかを判定する
    '半角ならtrueを戻す
    '第一引数 [I/ ]：対象文字列
    Public Shared Function isNarrow(ByVal sStr As String) As Boolean
        Dim bNarrow As Boolean = True

        ' Len and Mid$ are 1-based. An empty or Nothing string skips the loop and returns True.
        For i As Int32 = 1 To Len(sStr)
            ' Asc gives the character's code in the system ANSI code page. The first code outside
            ' 0 to 255 marks the string as not narrow and stops the scan.
            Dim ckAsc As Int32 = Asc(Mid$(sStr, i, 1))
            'IMEでひらがなまたは全半でスペースのみ
            If ckAsc < 0 Or ckAsc > 255 Then
                bNarrow = False : Exit For
            End If
        Next

        Return bNarrow
    End Function

    '指定した日付の末日の日付を返す

    '第一引数[I/ ]:日付型
    '戻データ : 末日日付
    Public Shared Function getLastDay(ByVal dDate As Date) As Date

        Dim castDate As Date
        castDate = New Date

        ' The date is re-parsed as the first of its month, moved forward one month, then back one
        ' day, which lands on the month's last day. For example, a day in month 2 of a leap year
        ' goes to the 1st, then to the 1st of month 3, then back to the 29th.
        If Date.TryParse(dDate.ToString("yyyy/MM/01"), castDate) Then
            castDate = castDate.AddMonths(1).AddDays(-1)

        End If

        ' If TryParse fails, castDate keeps its default value, Date.MinValue, and that is
        ' returned.
        getLastDay = castDate

    End Function

    '指定した日付の末日の日付を返す

    '第一引数[I/ ]:日付の年値
    '第二引数[I/ ]:日付の月値
    '戻データ : 末日日付
    Public Shared Function getLastDay(ByVal yyyy As String, ByVal mm As String) As Date

        Dim castDate As Date
        castDate = New Date

        ' yyyy and mm are joined as text. An invalid value such as month 13 fails TryParse, and
        ' Date.MinValue is returned.
        If Date.TryParse(yyyy & "/" & mm & "/01", castDate) Then
            castDate = castDate.AddMonths(1).AddDays(-1)

        End If

        getLastDay = castDate

    End Function

    '指定した日付の末日の日付を返す

    '第一引数[I/ ]:日付の年値
    '第二引数[I/ ]:日付の月値
    '戻データ : 末日(Int)
    Public Shared Function getLastDayNum(ByVal yyyy As String, ByVal mm As String) As Int32

        Dim castDate As Date
        castDate = New Date

        ' This is the same computation as getLastDay(yyyy, mm), but it returns the day number:
        ' month 4 gives 30. A failed parse gives 1, because the day of Date.MinValue formats as
        ' "01".
        If Date.TryParse(yyyy & "/" & mm & "/01", castDate) Then
            castDate = castDate.AddMonths(1).AddDays(-1)

        End If

        Return Int32.Parse(castDate.ToString("dd"))

    End Function

    '日付を文字列に変換して返す

    '第一引数[I/ ]:日付
    '第二引数[I/ ]:識別区分
    '戻データ : 整形した文字列
    Public Shared Function getDateString(ByVal dDate As Date, ByVal eType As dateStringType) As String

        Dim sRes As String = ""

        ' A ja-JP culture switched to JapaneseCalendar makes "gg" print the era name and "yy" the
        ' year within that era. Formats that do not pass cl use the current culture and its
        ' calendar.
        Dim cl As New Globalization.CultureInfo("ja-JP")
        cl.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar

        ' JapaneseCalendar has no era for earlier dates, and this guard keeps such dates away from
        ' the cl formats.
        If dDate < Date.Parse("1868/09/08") Then
            '明治改元(1868.09.08)より古い場合は空文字で返す
            Return ""
        End If

        Select Case eType
            Case dateStringType.Normal_Full
                ' In a custom format, "/" is the culture's date separator, so this output follows
                ' the current culture.
                sRes = dDate.ToString("yyyy/MM/dd")
            Case dateStringType.JP_Full_with_Nengou
                sRes = dDate.ToString("ggyy年MM月dd日", cl)
            Case dateStringType.JP_Full_without_Nengou
                sRes = dDate.ToString("yy年MM月dd日", cl)
            Case dateStringType.JP_Full_without_Nengou_PerSlash
                sRes = dDate.ToString("yy/MM/dd", cl)
            Case dateStringType.Year_Normal
                sRes = dDate.ToString("yyyy")
            Case dateStringType.Year_JP
                sRes = dDate.ToString("yy", cl)
            Case dateStringType.Month
                sRes = dDate.ToString("MM")
            Case dateStringType.Day
                sRes = dDate.ToString("dd")
            Case dateStringType.Nengou
                sRes = dDate.ToString("gg", cl)
        End Select

        ' An eType outside the enum leaves sRes empty.
        getDateString = sRes

    End Function

    ' 小数点以下丸め処理関数

    '第一引数[I/ ]:対象数値
    '第二引数[I/ ]:丸区分
    '　"1" -> 切り捨て
    '　"2" -> 四捨五入
    '　"3" -> 切り上げ
    '第三引数[I/ ]:端数処理を適用する小数点位置(規定値0)
    '戻データ : 整形した数値
    Public Shared Function getRoundNum(ByVal dNum As Decimal, ByVal sRoundKbn As String, Optional ByVal iDecimalPoint As Int32 = 0) As Decimal

        Dim dWk As Decimal = 0
        Dim dMulTmp As Decimal

        Dim blnIsMinus As Boolean
        ' The sign is recorded here and the rounding works on the absolute value, with the sign
        ' restored at the end. Rounding is therefore symmetric around zero.
        blnIsMinus = dNum < 0

        '10の乗数を求める
        dMulTmp = CDec(Math.Pow(10, iDecimalPoint))

        If blnIsMinus = True Then
            dNum = Math.Abs(dNum)
        End If

        Select Case sRoundKbn
            ' 切捨て
            Case "1"
                ' Int drops the fraction of the scaled value: 2.349 with point 2 becomes 234.9,
                ' then 234, then 2.34. After the Abs above, Math.Sign is 1, or 0 for zero.
                dWk = Math.Sign(dNum) * Int(Math.Abs(dNum) * dMulTmp) / dMulTmp
                ' 四捨五入
            Case "2"
                ' Adding 0.5 before Int rounds halves up on the magnitude. For -2.345 with point
                ' 2, 234.5 + 0.5 = 235, giving 2.35, then -2.35 once the sign is restored. The 0.5
                ' literal is a Double, so this case is computed in Double and converted back to
                ' Decimal.
                dWk = Math.Sign(dNum) * Int(Math.Abs(dNum) * dMulTmp + 0.5) / dMulTmp
                ' 切上げ
            Case "3"
                ' Adding just under 1 raises any remaining fraction: 1.231 with point 2 gives
                ' 123.1 + 0.99999999999999, Int gives 124, so the result is 1.24. A scaled
                ' fraction smaller than 0.00000000000001 is not raised.
                dWk = Math.Sign(dNum) * Int(Math.Abs(dNum) * dMulTmp + 0.99999999999999) / dMulTmp
            Case Else
                ' デフォルトは切捨て
                dWk = Math.Sign(dNum) * Int(Math.Abs(dNum) * dMulTmp) / dMulTmp
        End Select

        If blnIsMinus = True Then
            dWk *= -1
        End If

        getRoundNum = dWk

    End Function


    'データグリッドをCSVファイルに出力する

    '第一引数[IO/ ]:データグリッドView{DataGridView}
    '第二引数[I / ]:デフォルトファイル名
    '第三引数[I / ]:出力ダイアログタイトル
    '戻データ : 終了状態{True/False}
    Public Shared Function dgv_outCSV(ByRef dgvTmp As DataGridView, _
                                      Optional ByVal sFileName As String = "明細一覧.csv", _
                                      Optional ByVal sDialogTitle As String = "明細一覧出力") As Boolean

        ' False is returned for an empty grid and for a write error. A cancelled dialog returns
        ' True, so callers see cancelling as a normal finish.
        dgv_outCSV = False

        Dim saveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        ' A missing grid, or one with no rows, stops here with a warning before any dialog is
        ' shown.
        If dgvTmp Is Nothing OrElse dgvTmp.RowCount <= 0 Then
            MessageBox.Show("データを検索・表示して下さい。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Function
        End If

        With saveFileDialog1
            .Title = sDialogTitle                               'ダイアログのタイトル
            .RestoreDirectory = True                            'ダイアログを閉じる前にカレントディレクトリを復元するか
            .CheckPathExists = True                             '存在しないパスが指定された場合の警告
            .Filter = "CSV形式(*.csv)|*.csv"                   'ファイルタイプの設定
            .DefaultExt = ".csv"                                'デフォルトの拡張子
            .FileName = sFileName                               '既定のファイル名

            If .ShowDialog() = DialogResult.Cancel Then Return True
            sFileName = .FileName

        End With

        With dgvTmp
            Dim intColumnsCount As Integer
            Dim intRowsCount As Integer
            Dim strWk As String

            Try

                intColumnsCount = .ColumnCount
                intRowsCount = .RowCount

                '明細一覧データ出力
                Using FS As New System.IO.StreamWriter(sFileName, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
                    ' The writer opened above overwrites any existing file and encodes the text as
                    ' Shift_JIS.
                    For intRowsLoop As Integer = 0 To intRowsCount - 1

                        ' DoEvents processes pending window messages on each row, so the form
                        ' keeps responding and other UI events can run while the grid is being
                        ' read.
                        Application.DoEvents()
                        strWk = ""

                        'カラムデータ生成
                        If intRowsLoop = 0 Then
                            ' The header line is written once, just before the first data row,
                            ' from each column's HeaderText.
                            For intColLoop As Integer = 0 To intColumnsCount - 1
                                strWk = strWk & IIf(intColLoop = 0, "", ",") & """" & nullStr(.Columns(intColLoop).HeaderText) & """"
                            Next
                            FS.WriteLine(strWk)
                            strWk = ""
                        End If

                        For intColLoop As Integer = 0 To intColumnsCount - 1
                            ' Every field is wrapped in double quotes and embedded quotes are
                            ' doubled, so a cell 5"x3 becomes "5""x3". Header text is quoted, but
                            ' its quotes are not doubled.
                            strWk = strWk & IIf(intColLoop = 0, "", ",") & """" & nullStr(.Item(intColLoop, intRowsLoop).Value).Replace("""", """""") & """"
                        Next
                        FS.WriteLine(strWk)
                    Next
                End Using

            Catch ex As Exception
                ' Any exception while opening or writing the file ends the export with False. Rows
                ' already written stay in the file, because the Using block flushes the writer
                ' when it is disposed.
                MessageBox.Show("ファイル出力中にエラーが発生しました。処理を中断します。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End Try

        End With

        MessageBox.Show("CSVファイルを出力しました。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        dgv_outCSV = True

    End Function


    'データテーブルをCSVファイルに出力する

    '第一引数[IO/ ]:対象DataTable
    '第二引数[I / ]:デフォルトファイル名
    '第三引数[I / ]:出力ダイアログタイトル
    '戻データ : 終了状態{True/False}
    Public Shared Function dt_outCSV(ByRef dtTmp As DataTable, _
                                     Optional ByVal sFileName As String = "明細一覧.csv", _
                                     Optional ByVal sDialogTitle As String = "明細一覧出力", _
                                     Optional ByVal sDirectory As String = "",
                                     Optional ByVal bIsDoSilent As Boolean = False,
                                     Optional ByVal bIsOutputHeader As Boolean = True) As Boolean

        dt_outCSV = False

        Dim encSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim encUTF8 As System.Text.Encoding = System.Text.Encoding.UTF8

        Dim encUnicode As System.Text.Encoding = System.Text.Encoding.Unicode


        Dim saveFileDialog1 = New System.Windows.Forms.SaveFileDialog

        ' データ存在チェック
        Dim isDataExists As Boolean = True
        ' A missing table, or one with no rows, returns False. bIsDoSilent only suppresses the
        ' warning.
        If dtTmp Is Nothing Then
            isDataExists = False
        Else
            If dtTmp.Rows.Count <= 0 Then isDataExists = False
        End If
        If isDataExists = False Then
            If bIsDoSilent = False Then
                MessageBox.Show("データがありません。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Function
        End If

        ' A trailing backslash is ensured here so the directory can be joined directly with the
        ' file name in silent mode.
        If sDirectory.Length > 0 Then

            ' フォルダ名が設定されている場合はセットする
            If sDirectory.Substring(sDirectory.Length - 1, 1) <> "\" Then
                sDirectory = sDirectory & "\"
            End If
            ' In dialog mode, the directory only sets where the dialog opens.
            saveFileDialog1.InitialDirectory = sDirectory

        End If

        ' ダイアログを表示する場合
        If bIsDoSilent = False Then

            With saveFileDialog1
                .Title = sDialogTitle                       'ダイアログのタイトル
                .RestoreDirectory = True                            'ダイアログを閉じる前にカレントディレクトリを復元するか
                .CheckPathExists = True                             '存在しないパスが指定された場合の警告
                .Filter = "CSV形式(*.csv)|*.csv"                   'ファイルタイプの設定
                .DefaultExt = ".csv"                                'デフォルトの拡張子
                .FileName = sFileName                               '既定のファイル名

                ' Cancel returns True, as in dgv_outCSV.
                If .ShowDialog() = DialogResult.Cancel Then Return True
                sFileName = .FileName

            End With

            ' ダイアログを表示しない場合
        Else

            ' ファイルパスが存在しない場合は例外扱い
            If System.IO.Directory.Exists(sDirectory) = False Then Return False

            ' ファイル名をパスに結合する
            sFileName = sDirectory & sFileName

            ' ファイル名の有効性チェック

            If sFileName.Length <= 0 Then Return False

        End If

        ' By here, in silent mode, sFileName is sDirectory joined with the given name, and that
        ' directory had to exist. An empty sDirectory therefore makes every silent call return
        ' False.
        With dtTmp
            Dim intColumnsCount As Integer
            Dim intRowsCount As Integer
            Dim strWk As String

            Try

                intColumnsCount = .Columns.Count
                intRowsCount = .Rows.Count

                '明細一覧データ出力
                'エンコーディングの変更対応
                Using FS As New System.IO.StreamWriter(sFileName, False, encSJIS)
                    ' No DoEvents runs per row here. When bIsOutputHeader is False, only data
                    ' lines are written.
                    For intRowsLoop As Integer = 0 To intRowsCount - 1
                        strWk = ""

                        'カラムデータ生成
                        If intRowsLoop = 0 And bIsOutputHeader = True Then
                            For intColLoop As Integer = 0 To intColumnsCount - 1
                                strWk = strWk & IIf(intColLoop = 0, "", ",") & """" & (.Columns(intColLoop).ColumnName) & """"
                            Next
                            FS.WriteLine(strWk)
                            strWk = ""
                        End If

                        For intColLoop As Integer = 0 To intColumnsCount - 1
                            ' ToString turns DBNull into an empty field. Quoting and quote
                            ' doubling match dgv_outCSV.
                            strWk = strWk & IIf(intColLoop = 0, "", ",") & """" & .Rows(intRowsLoop).Item(intColLoop).ToString().Replace("""", """""") & """"
                        Next
                        FS.WriteLine(strWk)
                    Next
                End Using

            Catch ex As Exception
                ' Errors are shown only in dialog mode. Silent callers get just the False result.
                If bIsDoSilent = False Then
                    MessageBox.Show("ファイル出力中にエラーが発生しました。処理を中断します。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                dt_outCSV = False
                Exit Function
            End Try

        End With

        If bIsDoSilent = False Then
            MessageBox.Show("CSVファイルを出力しました。", sDialogTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        dt_outCSV = True

    End Function

    '住所検索用に住所を整形する関数

    '第一引数[IO/ ]:対象住所(String)
    '戻データ : 整形済み住所
    Public Shared Function smoothingAddressString(ByVal Address As String) As String

        ' 「大字」「字」を文字を削除する
        Address = Address.Replace("大字", "").Replace("字", "")

        ' 「丁目」「番地」, ハイフン系記号を削除する
        Address = Address.Replace("丁目", "").Replace("番地", "").Replace("-", "").Replace("－", "").Replace("―", "").Replace("ー", "").Replace("‐", "")

        '　漢数字を数字に置き換える(1,2,3,4,5,6,7,8,9のみ)
        Address = Address.Replace("一", "1").Replace("二", "2").Replace("三", "3").Replace("四", "4").Replace("五", "5")
        ' Only single digits are mapped, so compound numerals keep their 十: 二十三 becomes 2十3. The
        ' replacement applies anywhere in the string, so these kanji inside place names are
        ' changed as well.
        Address = Address.Replace("六", "6").Replace("七", "7").Replace("八", "8").Replace("九", "9")

        '　すべてカタカナに置き換える
        Address = StrConv(Address, VbStrConv.Katakana)

        ' 小書き文字を標準文字に置き換える（検索を行いやすくするため）
        Address = Address.Replace("ッ", "ツ").Replace("ァ", "ア").Replace("ィ", "イ").Replace("ゥ", "ウ").Replace("ェ", "エ").Replace("ォ", "オ")
        ' This runs after StrConv, so small hiragana have already become katakana and are covered
        ' here. The long-vowel mark ー was already removed along with the hyphens above.
        Address = Address.Replace("ャ", "ヤ").Replace("ュ", "ユ").Replace("ョ", "ヨ")

        ' A Nothing Address throws NullReferenceException at the first Replace call, and an empty
        ' string comes back empty.
        Return Address

    End Function

    ' ログ出力を行う
    Public Shared Function writeLog(ByVal Message As String, _
                                    Optional ByVal isNoDateTime As Boolean = False, _
                                    Optional ByVal fileNameHeader As String = "", _
                                    Optional ByVal LogLevel As Int32 = 2) As Boolean

        ' LogLevelによる出力メンテナンス用

        Dim currentDir As String = System.IO.Directory.GetCurrentDirectory()


        'ファイル名生成
        Dim Filename As String = _
            fileNameHeader & _
            Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Now.Year.ToString, 2) & _
            Microsoft.VisualBasic.Right("00" & Microsoft.VisualBasic.Now.Month.ToString, 2) & ".log"

        ' The log path is the process's current directory plus fileNameHeader, the last two digits
        ' of the year and the zero-padded month, so each month gets its own file. For example,
        ' header "app" with month 7 of a year ending in 24 gives app2407.log.
        Try
            If Microsoft.VisualBasic.Right(currentDir, 1) <> "\" Then currentDir = currentDir & "\"
            currentDir = currentDir & Filename

            ' A new file starts with a creation line, and later calls only append to it.
            If System.IO.File.Exists(currentDir) = False Then
                Using fs As New System.IO.StreamWriter(currentDir, False, System.Text.Encoding.GetEncoding(932))
                    fs.WriteLine(Microsoft.VisualBasic.Now.ToString("yyyy/MM/dd HH:mm:ss.ff") & " // ログファイル作成")
                End Using
            End If

            ' Code page 932 is Shift_JIS, the same encoding as the CSV exports. The file is opened
            ' and closed on every call.
            Using fs2 As New System.IO.StreamWriter(currentDir, True, System.Text.Encoding.GetEncoding(932))
                ' When isNoDateTime is True, Message is written alone. Otherwise it is prefixed
                ' with a timestamp to hundredths of a second and " // ".
                fs2.WriteLine(IIf(isNoDateTime = True, "", Microsoft.VisualBasic.Now.ToString("yyyy/MM/dd HH:mm:ss.ff") & " // ") & Message)
            End Using

        Catch ex As Exception
            ' Any I/O failure, such as an unwritable directory, is swallowed and reported only as
            ' False.
            Return False
        End Try

        Return True

    End Function

    ' MD5ハッシュ化処理を行う
    Public Shared Function MD5(ByVal password As String) As String
        ' Encoding.Default is the system's default encoding, so the bytes hashed, and therefore
        ' the hash, depend on the machine's encoding setting.
        Dim data As Byte() = System.Text.Encoding.Default.GetBytes(password)
        Dim md5Provider As System.Security.Cryptography.MD5CryptoServiceProvider = New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim md5_hash As Object = md5Provider.ComputeHash(data)
        ' ハッシュ値を16進数文字列に変換
        Dim sb As String = ""
        ' Each of the 16 hash bytes becomes two lowercase hex digits, with a leading zero below 16
        ' (10 gives "0a"), so the result is always 32 characters.
        For Each b As Byte In md5_hash
            If b < 16 Then
                sb &= "0" + b.ToString("x")
            Else
                sb &= b.ToString("x")
            End If
        Next

        Return sb
    End Function

End Class
