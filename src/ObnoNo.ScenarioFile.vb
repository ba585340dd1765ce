' Saves and loads a scenario as a .sce text file of double-quoted, comma-separated fields, and
' resets the editor. saveToText builds a 16-field header line from the form's controls plus one
' 11-field line per grid row, and either writes them through a save dialog or only returns the
' text. The load button and file drops both ask before discarding unsaved edits, then go through
' loadScenario, which wraps loadDataFromFile with a loading panel and records the path.
' loadDataFromFile fills the controls and dgvList, rebuilds the markers and pushes the start
' position into the brsGps page.
Option Strict On
Option Explicit On
Imports System.Web
Imports System.IO

Partial Public Class ObnoNo
    Inherits System.Windows.Forms.Form

    'シナリオデータのハンドリングを行うオブジェクト
    Private objFilePathStringsUtil As clsFilePathStringsUtil

    Private Enum editingControl
        None
        EventList
        Team1Description
        Team2Description
        Team3Description
        CatchText
    End Enum

    Friend WithEvents numTeam3_Troops As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTeam2_Troops As System.Windows.Forms.NumericUpDown
    Friend WithEvents numTeam1_Troops As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSCEN_NO As System.Windows.Forms.TextBox
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    ''' <summary>
    ''' After a successful load these receive the start latitude and longitude, together with numLat
    ''' and numLng.
    ''' </summary>
    Friend WithEvents numLng_back As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLat_back As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' データをファイル出力する
    ''' </summary>
    ''' <param name="fileName">出力したいファイルがある場合は指定。
    ''' または出力した際のファイル名を取得する。</param>
    ''' <returns>出力に成功すればTrue、失敗の場合FALSE</returns>
    ''' <remarks>ファイル出力</remarks>
    Private Function saveToText(Optional ByRef fileName As String = "", Optional ByVal isOnlyGetText As Boolean = False, Optional ByRef ScenDataText As String = "") As Boolean
        ' Builds the same text in both modes; only the dialog, the writer, the closing and the
        ' settings update are skipped when isOnlyGetText is True.
        Dim sfd As SaveFileDialog               '保存先を選択するSave Dialog
        Dim commandstr As String
        Dim lat As String
        Dim lng As String
        Dim markerIndex As String
        Dim imageUrl As String
        Dim second As String
        Dim direction As String
        Dim team As String
        Dim message As String
        Dim objStreamWriter As StreamWriter = Nothing

        ' Reset so the ByRef text holds only this call's lines, each ending in vbCrLf.
        ScenDataText = ""

        'ダイアログを表示し、ファイル名と格納先の選択を求める
        If isOnlyGetText = False Then
            ' The dialog opens only when writing a file, so objStreamWriter stays Nothing in
            ' text-only mode and every use of it is guarded by isOnlyGetText.
            sfd = New SaveFileDialog
            sfd.CheckPathExists = True
            sfd.AddExtension = True
            ' The caller's fileName preselects the dialog, and the ByRef parameter is overwritten
            ' with the chosen path after OK.
            sfd.FileName = fileName
            sfd.DefaultExt = ".sce"
            sfd.Title = "シナリオデータ保存"
            sfd.Filter = "シナリオファイル|*.sce"

            ' On cancel nothing is written, ScenDataText stays empty and the caller gets False.
            If sfd.ShowDialog() <> DialogResult.OK Then
                Return False
            End If

            fileName = sfd.FileName

            'StreamWriter オブジェクトを生成
            'BOMつきUTF-8で、Shift-JISで保存すると文字化けしてしまい編集不能になるため
            objStreamWriter = New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
        End If

        Dim csv As String = ""
        With Me
            csv = ""
            ' The order of these 16 fields must match the indexes loadDataFromFile reads (0
            ' scenario number through 15 catch text); only the last field has no trailing comma.
            csv = csv & """" & .txtSCEN_NO.Text.Trim & ""","
            csv = csv & """" & .txtScenarioName.Text & ""","
            csv = csv & """" & CStr(.numStartLat.Value) & ""","
            csv = csv & """" & CStr(.numStartLng.Value) & ""","
            csv = csv & """" & CStr(.numStartZoom.Value) & ""","
            csv = csv & """" & .txtDateString.Text & ""","
            csv = csv & """" & .txtTeam1_Commander.Text & ""","
            csv = csv & """" & CStr(.numTeam1_Troops.Value) & ""","
            csv = csv & """" & .txtTeam1_Description.Text & ""","
            csv = csv & """" & .txtTeam2_Commander.Text & ""","
            csv = csv & """" & CStr(.numTeam2_Troops.Value) & ""","
            csv = csv & """" & .txtTeam2_Description.Text & ""","
            csv = csv & """" & .txtTeam3_Commander.Text & ""","
            csv = csv & """" & CStr(.numTeam3_Troops.Value) & ""","
            csv = csv & """" & .txtTeam3_Description.Text & ""","
            csv = csv & """" & .txtCatchText.Text & """"      'catchtext
            If isOnlyGetText = False Then objStreamWriter.WriteLine(csv)      'ファイルに書き込む
            ScenDataText = ScenDataText & csv & vbCrLf
        End With

        Dim i As Integer
        ' Stops one row short of the last grid row, so that row is never written; an empty grid
        ' (Count 0) gives the range 0 to -2 and writes no event lines.
        For i = 0 To Me.dgvList.Rows.Count - 2
            ' Every cell goes through clsData.nullStr, and every "--" is removed from anywhere in
            ' the text, so "--" becomes empty and "a--b" becomes "ab"; combo columns first pass
            ' through getDgvComboBoxValue.
            commandstr = Me.getDgvComboBoxValue(clsData.nullStr(Me.dgvList.Rows(i).Cells("clmEventType").Value)).Replace("--", "")
            markerIndex = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmMarkerIndex").Value).Replace("--", "")
            lat = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmLat").Value).Replace("--", "")
            lng = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmLng").Value).Replace("--", "")
            second = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmSecond").Value).Replace("--", "")
            team = Me.getDgvComboBoxValue(clsData.nullStr(Me.dgvList.Rows(i).Cells("clmTeamNo").Value)).Replace("--", "")
            direction = Me.getDgvComboBoxValue(clsData.nullStr(Me.dgvList.Rows(i).Cells("clmDirection").Value)).Replace("--", "")
            imageUrl = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmImageUrl").Value).Replace("--", "")
            message = clsData.nullStr(Me.dgvList.Rows(i).Cells("clmMessage").Value).Replace("--", "")

            ' Empty numeric fields become "0" so that Double.Parse and Integer.Parse on load
            ' always see a number; commandstr, imageUrl and message may stay empty.
            markerIndex = CStr(IIf(markerIndex = "", "0", markerIndex))
            lat = CStr(IIf(lat = "", "0", lat))
            lng = CStr(IIf(lng = "", "0", lng))
            second = CStr(IIf(second = "", "0", second))
            team = CStr(IIf(team = "", "0", team))
            direction = CStr(IIf(direction = "", "0", direction))

            csv = ""
            ' Each event line repeats the scenario number and its row index i; loading skips these
            ' two fields and numbers the rows with its own counter, so the 11 fields here match
            ' the count loadDataFromFile checks.
            csv = csv & """" & Me.txtSCEN_NO.Text.Trim & ""","
            csv = csv & """" & CStr(i) & ""","          'event index
            csv = csv & """" & commandstr & ""","
            csv = csv & """" & markerIndex & ""","
            csv = csv & """" & lat & ""","
            csv = csv & """" & lng & ""","
            csv = csv & """" & second & ""","
            csv = csv & """" & team & ""","
            csv = csv & """" & direction & ""","
            csv = csv & """" & imageUrl & ""","
            csv = csv & """" & message & """"
            If isOnlyGetText = False Then objStreamWriter.WriteLine(csv)      'ファイルに書き込む
            ScenDataText = ScenDataText & csv & vbCrLf
        Next

        'StreamWriter オブジェクトをクローズ
        If isOnlyGetText = False Then
            ' Closing flushes the file; the saved path then becomes the last edited scenario in
            ' the settings.
            objStreamWriter.Close()

            My.Settings.LAST_EDETING_SCENARIO_PATH = fileName
            My.Settings.Save()
        End If

        ' True both after writing the file and after only building the text.
        Return True
    End Function


    ''' <summary>
    ''' Asks before discarding unsaved edits, then lets the user pick a file and loads it; the
    ''' result of loadScenario is not used, since failures are already shown in lblStatus.
    ''' </summary>
    Private Sub cmdLoadByText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadByText.Click
        Dim fileName As String = ""

        If Me.isValueChanged = True Then
            ' The default button is No, which leaves the current data untouched.
            If MessageBox.Show("このシナリオデータは変更されていますが、まだ保存されていません。" & vbCrLf & "データを破棄して終了してもよろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        'ファイル選択を表示する
        If Me.selectLoadFile(fileName) = False Then Exit Sub

        Me.loadScenario(fileName)
    End Sub


    ''' <summary>
    ''' Copy is offered only when file-drop data is present, which lets the DragDrop handler fire on
    ''' the form, the grid or the left split panel.
    ''' </summary>
    Private Sub ObnoNo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, dgvList.DragEnter, SplitContainer1.Panel1.DragEnter
        'ドラッグされているデータがファイルだけだった時は、コピーとする
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ObnoNo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, dgvList.DragDrop, SplitContainer1.Panel1.DragDrop

        ' The prompt comes before the count check, so after confirming, a drop of two files still
        ' leaves the current data in place.
        If Me.isValueChanged = True Then
            If MessageBox.Show("このシナリオデータは変更されていますが、まだ保存されていません。" & vbCrLf & "データを破棄して終了してもよろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        'ドロップされたファイルやフォルダの一覧を取得する
        Dim fileName() As String = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        objFilePathStringsUtil.GetFileList(fileName, "")


        'ファイルだけドロップされた時は、ファイルを表示する

        If fileName.Length = 1 Then
            ' A load happens only when the array holds exactly one path.
            loadScenario(fileName(0))
        End If
    End Sub

    Private Function selectLoadFile(ByRef fileName As String) As Boolean
        ' Cleared first, so a cancelled dialog leaves the caller's fileName empty as well as
        ' returning False.
        fileName = ""

        Dim ofd As OpenFileDialog        '開くファイルを選択するOpen Dialog

        'ダイアログを表示し、ファイル名と格納先の選択を求める
        ofd = New OpenFileDialog
        ' CheckFileExists means only an existing file is returned, although loadDataFromFile still
        ' checks again.
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True
        ofd.DefaultExt = ".sce"
        ofd.Title = "シナリオデータ保存"
        ofd.Filter = "シナリオファイル|*.sce"

        If ofd.ShowDialog() <> DialogResult.OK Then Return False

        fileName = ofd.FileName
        Return True

    End Function


    Private Function loadScenario(ByVal fileName As String) As Boolean

        Me.pnlLoading.Visible = True
        Me.lblStatus.ForeColor = Color.Black
        Me.lblStatus.Text = "シナリオデータを読み込んでいます...。"
        ' Refresh and DoEvents let the loading panel and status text paint before the file is read
        ' on the UI thread.
        Me.Refresh()
        Application.DoEvents()

        ' On failure the red message from loadDataFromFile stays, and isValueChanged,
        ' savedFileName and the settings are left as they were, although the header controls and
        ' grid may already hold partly read data.
        If Me.loadDataFromFile(fileName) = False Then
            Me.pnlLoading.Visible = False
            Return False
        End If

        Me.lblStatus.ForeColor = Color.Black
        Me.lblStatus.Text = "シナリオデータを読み込みました。"

        Me.pnlLoading.Visible = False

        ' A freshly loaded scenario counts as unchanged, and its path becomes the save target.
        isValueChanged = False
        savedFileName = fileName

        '設定に保存する
        My.Settings.LAST_EDETING_SCENARIO_PATH = fileName
        My.Settings.Save()

        Me.Refresh()
        Application.DoEvents()

        Return True

    End Function

    Private Function loadDataFromFile(ByVal fileName As String) As Boolean

        ' A missing file is reported before any reader is opened.
        If File.Exists(fileName) = False Then
            Me.lblStatus.ForeColor = Color.Red
            Me.lblStatus.Text = "シナリオファイルが見つかりません。"
            Return False
        End If

        '該当ファイルのStreamReaderを取得
        Dim reader As StreamReader = New StreamReader(fileName, System.Text.Encoding.UTF8)
        Dim str As String

        Try
            '1行ずつ読み込む
            str = reader.ReadLine()
            ' Fields are found by splitting on every comma and then removing every double quote,
            ' so the header must split into exactly the 16 pieces saveToText writes.
            Dim spl() As String = str.Split(","c)
            Dim index As Integer
            Dim index2 As Integer
            For index = 0 To spl.Length - 1
                spl(index) = spl(index).Replace("""", "")
            Next

            If spl.Length <> 16 Then    'CSVのカラム数が従来のものと合致しない時
                reader.Close()
                Me.lblStatus.ForeColor = Color.Red
                Me.lblStatus.Text = "シナリオデータが破損しています。"
                Return False
            End If

            Me.txtSCEN_NO.Text = spl(0)
            Me.txtScenarioName.Text = spl(1)
            ' Parsing uses the current culture, as CStr did when saving. Text that does not parse, or
            ' a value outside the control's Minimum..Maximum, throws and the file is reported broken.
            Me.numStartLat.Value = CDec(Double.Parse(spl(2)))
            Me.numStartLng.Value = CDec(Double.Parse(spl(3)))
            Me.numStartZoom.Value = Integer.Parse(spl(4))
            Me.txtDateString.Text = spl(5)
            Me.txtTeam1_Commander.Text = spl(6)
            Me.numTeam1_Troops.Value = Integer.Parse(spl(7))
            Me.txtTeam1_Description.Text = spl(8)
            Me.txtTeam2_Commander.Text = spl(9)
            Me.numTeam2_Troops.Value = Integer.Parse(spl(10))
            Me.txtTeam2_Description.Text = spl(11)
            Me.txtTeam3_Commander.Text = spl(12)
            ' When the third commander is empty, the third troop count and description in the file
            ' are ignored and reset.
            If spl(12) <> "" Then
                Me.numTeam3_Troops.Value = Integer.Parse(spl(13))
                Me.txtTeam3_Description.Text = spl(14)
            Else
                Me.numTeam3_Troops.Value = 0.0D
                Me.txtTeam3_Description.Text = ""
            End If
            Me.txtCatchText.Text = spl(15)


            Me.dgvList.SuspendLayout()
            ' The flag is True while the grid is refilled and the map is positioned, and it is cleared
            ' again on every path out.
            isScenarioDataLoading = True
            ' Old rows are removed only after the header parsed, so a bad header leaves the grid
            ' as it was.
            Me.dgvList.Rows.Clear()

            ' Counts the rows added so far and is also the index of the row just added.
            index = 0
            While True
                str = reader.ReadLine()

                ' ReadLine returns Nothing at end of file, which ends the event list; a file with
                ' only a header loads with an empty grid.
                If str Is Nothing Then Exit While

                spl = str.Split(","c)
                For index2 = 0 To spl.Length - 1
                    spl(index2) = spl(index2).Replace("""", "")
                Next

                If spl.Length <> 11 Then    'CSVのカラム数が従来のものと合致しない時
                    reader.Close()
                    isScenarioDataLoading = False
                    Me.lblStatus.ForeColor = Color.Red
                    Me.lblStatus.Text = "シナリオデータが破損しています。"
                    Me.dgvList.ResumeLayout()
                    Return False
                End If


                ' The new row is then addressed by index; lat and lng are stored as Double, second
                ' as Integer, and the rest as text or combo values.
                Me.dgvList.Rows.Add()
                'spl(0), splt(1)は暗黙で処理
                Me.setDgvComboBoxValue("clmEventType", index, spl(2))
                Me.dgvList.Rows(index).Cells("clmMarkerIndex").Value = spl(3)
                Me.dgvList.Rows(index).Cells("clmLat").Value = Double.Parse(spl(4))
                Me.dgvList.Rows(index).Cells("clmLng").Value = Double.Parse(spl(5))
                Me.dgvList.Rows(index).Cells("clmSecond").Value = Integer.Parse(spl(6))
                Me.setDgvComboBoxValue("clmTeamNo", index, spl(7))
                Me.setDgvComboBoxValue("clmDirection", index, spl(8))
                Me.dgvList.Rows(index).Cells("clmImageUrl").Value = spl(9)
                Me.dgvList.Rows(index).Cells("clmMessage").Value = spl(10)

                index += 1
            End While
        Catch ex As Exception
            ' An empty file, or a value that does not parse or is outside its control's range, is
            ' reported like a wrong column count.
            reader.Close()
            isScenarioDataLoading = False
            Me.dgvList.ResumeLayout()
            Me.lblStatus.ForeColor = Color.Red
            Me.lblStatus.Text = "シナリオデータが破損しています。"
            Return False
        End Try

        ' Runs only after every row is in the grid, then makeMarkerList follows.
        setMarkerIndex()

        makeMarkerList()

        ' The current cell's editor still holds the value it had before the rows were filled; Mono
        ' writes a combo editor's value back when the cell is left, so it is refreshed here.
        Me.dgvList.RefreshEdit()
        Me.dgvList.ResumeLayout()

        ' Both the map position controls and their back copies start at the scenario's start
        ' point.
        Me.numLat.Value = Me.numStartLat.Value
        Me.numLat_back.Value = Me.numStartLat.Value
        Me.numLng.Value = Me.numStartLng.Value
        Me.numLng_back.Value = Me.numStartLng.Value


        Try
            ' waitflg is set to "1" first and cleared last, around the writes of lat, lng, zoom
            ' and flg into the page.
            Me.brsGps.Document.GetElementById("waitflg").SetAttribute("value", "1")
            Me.brsGps.Document.GetElementById("lat").SetAttribute("value", CStr(Me.numStartLat.Value))
            Me.brsGps.Document.GetElementById("lng").SetAttribute("value", CStr(Me.numStartLng.Value))
            Me.brsGps.Document.GetElementById("zoom").SetAttribute("value", CStr(Me.numStartZoom.Value))
            Me.brsGps.Document.GetElementById("flg").SetAttribute("value", "2")
            Me.brsGps.Document.GetElementById("waitflg").SetAttribute("value", "")
        Catch ex As Exception

        End Try

        isScenarioDataLoading = False

        'StreamReaderを閉じる
        reader.Close()

        Me.lblStatus.ForeColor = Color.Black
        Me.lblStatus.Text = "シナリオデータを読み込みました。"

        Return True

    End Function

    ''' <summary>
    ''' Asks before discarding unsaved edits, then resets every header control and the grid.
    ''' </summary>
    Private Sub cmdClearScenario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearScenario.Click

        If Me.isValueChanged = True Then        '変更が行われていて、それがまだ保存されていない時
            If MessageBox.Show("このシナリオデータは変更されていますが、まだ保存されていません。" & vbCrLf _
                & "データを破棄して終了してもよろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' txtMessage is cleared as well, though saveToText never writes it.
        Me.txtMessage.Text = ""
        Me.txtSCEN_NO.Text = ""
        Me.txtScenarioName.Text = ""
        Me.numStartLat.Value = 0.0D
        Me.numStartLng.Value = 0.0D
        Me.numStartZoom.Value = 0.0D
        Me.txtDateString.Text = ""
        Me.txtTeam1_Commander.Text = ""
        Me.numTeam1_Troops.Value = 0
        Me.txtTeam1_Description.Text = ""
        Me.txtTeam2_Commander.Text = ""
        Me.numTeam2_Troops.Value = 0
        Me.txtTeam2_Description.Text = ""
        Me.txtTeam3_Commander.Text = ""
        Me.numTeam3_Troops.Value = 0
        Me.txtTeam3_Description.Text = ""
        Me.txtCatchText.Text = ""

        ' Rows are cleared before the marker list, marker indexes and map are rebuilt, so those
        ' reflect an empty scenario.
        Me.dgvList.Rows.Clear()
        Me.makeMarkerList()
        Me.setMarkerIndex()
        Me.setMap()

        ' The cleared form counts as unchanged and has no file, so the next save has no name to
        ' preselect.
        isValueChanged = False
        savedFileName = ""
    End Sub

End Class
