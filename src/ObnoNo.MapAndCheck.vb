' Part of the ObnoNo form that ties the event grid dgvList to a map page shown in brsGps, and that
' validates and saves the scenario. A timer polls the page's lat, lng and zoom fields into numeric
' boxes. When the position changes it can copy it into the current grid row through
' cmdInsert_Click, and the zoom buttons write values back to the page. Saving and test runs both
' call dataCheck first. It walks every grid row except the last, checks the cells each event type
' needs and looks for forbidden text with isFoundErrorChar, then checks marker order and the title
' fields. Only when it passes does saveToText run: a save records the file name in savedFileName
' for later saves, while a test run opens a fresh browser window.
Partial Public Class ObnoNo
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtScenarioName As System.Windows.Forms.TextBox
    Friend WithEvents txtTeam1_Commander As System.Windows.Forms.TextBox
    Friend WithEvents txtTeam3_Commander As System.Windows.Forms.TextBox
    Friend WithEvents txtTeam2_Commander As System.Windows.Forms.TextBox
    Friend WithEvents txtDateString As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Holds the single test window opened by cmdExecTest_Click, so a new test run closes and
    ''' disposes the previous one before showing another.
    ''' </summary>
    Private testBrowser As browser
    ''' <summary>
    ''' Empty until the first successful save, which stores the file name here. Later saves reuse
    ''' that name, and test runs pass it to saveToText.
    ''' </summary>
    Private savedFileName As String = ""

#Region "DataGridViewのコンボボックス登録値の共通処理"

    ''' <summary>
    ''' Writes the display text for a stored code into one grid combo cell. The event-type column
    ''' uses a fixed table, for example "1" gives the unit-add label, "3" battle and "99" wait, and
    ''' an unknown code gives an empty cell. Any other column scans its combo items and keeps the
    ''' first one whose getDgvComboBoxValue equals the code. If no item matches, the cell gets the
    ''' "--" placeholder, which dataCheck treats as nothing selected.
    ''' </summary>
    Private Sub setDgvComboBoxValue(ByVal colName As String, ByVal row As Integer, ByVal value As String)

        Dim combo As DataGridViewComboBoxColumn
        ' Only the non-event-type branch reads this column's items. DirectCast throws if the named
        ' column is not a combo column.
        combo = DirectCast(dgvList.Columns(colName), DataGridViewComboBoxColumn)
        Dim setVal As String = ""

        If colName = "clmEventType" Then
            Select Case value
                Case "1"
                    setVal = "ユニット追加"
                Case "0"
                    setVal = "ユニット移動"
                Case "2"
                    setVal = "ユニット削除"
                Case "3"
                    setVal = "戦闘"
                Case "4"
                    setVal = "吹き出しメッセージ"
                Case "5"
                    setVal = "解説メッセージ"
                Case "6"
                    setVal = "地図移動"
                Case "99"
                    setVal = "ウエイト"
                Case Else
                    setVal = ""
            End Select
            dgvList.Rows(row).Cells(colName).Value = setVal

        Else

            For idx As Integer = 0 To combo.Items.Count - 1

                If getDgvComboBoxValue(combo.Items(idx).ToString) = value Then
                    dgvList.Rows(row).Cells(colName).Value = combo.Items(idx).ToString
                    Exit Sub
                End If

            Next

            dgvList.Rows(row).Cells(colName).Value = "--"

        End If

    End Sub

    ''' <summary>
    ''' Turns a move into one of eight direction numbers, clockwise from 0 for a latitude increase:
    ''' 2 is longitude increase, 4 latitude decrease, 6 longitude decrease, and 1, 3, 5 and 7 are
    ''' the diagonals between them. An axis counts as dominant only when its change is more than
    ''' twice the other. Example: a move of (+1 lat, +3 lng) gives 1*2 = 2 &lt; 3, so the result is
    ''' 2, while (+1, +1) falls through to the diagonal checks and gives 1.
    ''' </summary>
    Private Function getDirectionNo(ByVal fromLat As Double, ByVal fromLng As Double, ByVal toLat As Double, ByVal toLng As Double) As Integer

        Dim difLat As Double = toLat - fromLat
        Dim difLng As Double = toLng - fromLng
        Dim directionNo As Integer = 0

        If Math.Abs(difLat) * 2 < Math.Abs(difLng) Then
            If difLng > 0 Then
                directionNo = 2
            Else
                directionNo = 6
            End If
        ElseIf Math.Abs(difLng) * 2 < Math.Abs(difLat) Then
            If difLat > 0 Then
                directionNo = 0
            Else
                directionNo = 4
            End If
        Else
            ' The four tests cover every sign combination, so exactly one of them sets the value.
            ' A zero move, where both differences are 0, fails both dominance tests and lands in
            ' the fourth quadrant case, giving 5.
            If difLat > 0 And difLng > 0 Then
                directionNo = 1
            End If
            If difLat <= 0 And difLng > 0 Then
                directionNo = 3
            End If
            If difLat <= 0 And difLng <= 0 Then
                directionNo = 5
            End If
            If difLat > 0 And difLng <= 0 Then
                directionNo = 7
            End If
        End If

        Return directionNo

    End Function

#End Region

#Region "選択されたアクションへの座標コピー"

    ''' <summary>
    ''' Copies the map position from numLat/numLng into the current row, but only when both
    ''' coordinate cells are editable. It then replays a cell-enter on the current cell so the
    ''' grid's cell-enter handling runs as if the user had entered it.
    ''' </summary>
    Private Sub cmdInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsert.Click

        Try
            Dim rowIndex As Integer = dgvList.CurrentCell.RowIndex
            ' A grid with no current cell throws on CurrentCell. The empty Catch below absorbs
            ' that, so the click simply does nothing.
            If rowIndex < 0 Then Exit Sub
            If Not dgvList.Rows(rowIndex).Cells("clmLat").ReadOnly And _
               Not dgvList.Rows(rowIndex).Cells("clmLng").ReadOnly Then
                dgvList.Rows(rowIndex).Cells("clmLat").Value = numLat.Value
                dgvList.Rows(rowIndex).Cells("clmLng").Value = numLng.Value
            End If
            ' The flag is raised only around the synthetic CellEnter call and lowered right after,
            ' so it affects just this replay.
            isPositionForceSending = True
            dgvList_CellEnter(dgvList, New DataGridViewCellEventArgs(dgvList.CurrentCell.ColumnIndex, dgvList.CurrentCell.RowIndex))
            isPositionForceSending = False

        Catch ex As Exception

        End Try


    End Sub


#End Region

#Region "地図"

    ''' <summary>
    ''' Loads the map page that the build copies beside the program.
    ''' </summary>
    Private Sub setMap()
        ' The page is addressed by a path built from the program's start folder, so the same file
        ' is found wherever the program is run from.
        brsGps.Navigate(IO.Path.Combine(Application.StartupPath, "map.html"))
    End Sub

    Private Sub cmdResetMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetMap.Click
        setMap()
    End Sub

    ''' <summary>
    ''' Shows the page's marker position and zoom. A position other than the one last seen is kept
    ''' in numLat_back/numLng_back and, with chkLatLngOverwrite checked, copied into the current
    ''' event row. With no page or input, nothing changes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' CDec throws if the page or element is missing or the attribute is not a number.
            ' Assigning a value outside a NumericUpDown's range also throws. Every such case ends
            ' in the empty Catch, leaving the boxes and the row unchanged.
            numLat.Value = CDec(brsGps.Document.GetElementById("lat").GetAttribute("value"))
            numLng.Value = CDec(brsGps.Document.GetElementById("lng").GetAttribute("value"))
            numZoom.Value = CDec(brsGps.Document.GetElementById("zoom").GetAttribute("value"))

            ' The _back copies are what make the overwrite happen once per change. A position the
            ' timer has already recorded does not rewrite the row on each tick.
            If numLat.Value <> numLat_back.Value Or numLng.Value <> numLng_back.Value Then
                numLat_back.Value = numLat.Value
                numLng_back.Value = numLng.Value
                If chkLatLngOverwrite.Checked Then cmdInsert_Click(cmdInsert, EventArgs.Empty)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdZoomUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomUp.Click
        setMapZoom(numZoom.Value + 1)
    End Sub

    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        setMapZoom(numZoom.Value - 1)
    End Sub

    ''' <summary>
    ''' Sets the zoom, kept within numZoom's range, and writes it to the map page in the same
    ''' waitflg … flg "2" order that loadDataFromFile uses.
    ''' </summary>
    Private Sub setMapZoom(ByVal zoom As Decimal)
        ' Clamps the value before it is shown or sent. For example, a request one above
        ' numZoom.Maximum becomes Maximum, so the zoom buttons at either limit send the limit
        ' again.
        numZoom.Value = Math.Min(Math.Max(zoom, numZoom.Minimum), numZoom.Maximum)

        Try
            ' Lat, lng and zoom are written only while waitflg holds "1", and flg is set after all
            ' three. The page therefore sees the request signal only once the values are in place.
            brsGps.Document.GetElementById("waitflg").SetAttribute("value", "1")
            brsGps.Document.GetElementById("lat").SetAttribute("value", CStr(numLat.Value))
            brsGps.Document.GetElementById("lng").SetAttribute("value", CStr(numLng.Value))
            brsGps.Document.GetElementById("zoom").SetAttribute("value", CStr(numZoom.Value))
            brsGps.Document.GetElementById("flg").SetAttribute("value", "2")
            brsGps.Document.GetElementById("waitflg").SetAttribute("value", "")
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "アクションリーリヤル全体の操作"

    ''' <summary>
    ''' Validates, then saves under the last saved name, or under the scenario title plus ".sce" the
    ''' first time. Errors show in red in lblStatus and in a warning box.
    ''' </summary>
    Private Sub cmdSaveToText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveToText.Click

        Dim errMessage As String = "", saveFileName As String

        saveFileName = savedFileName
        ' チェックエラーの場合は抜ける
        If Not dataCheck(errMessage) Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "データに不整合があります。：" & errMessage
            MessageBox.Show("データに不整合があります。：" & errMessage, _
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The default name comes from the title text as typed. A full save (not a test run)
        ' requires a non-blank title in dataCheck, so the name is never just ".sce" here.
        If saveFileName.Length = 0 Then saveFileName = txtScenarioName.Text & ".sce"

        lblStatus.ForeColor = Color.Black
        lblStatus.Text = "シナリオデータを保存しています...。"

        If Not saveToText(saveFileName, False, "") Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "データの保存に失敗しました。"
            MessageBox.Show("データの保存に失敗しました。", _
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' These run only after saveToText reports success. A failed save leaves the changed flag
        ' set and the remembered name untouched.
        isValueChanged = False
        savedFileName = saveFileName

        lblStatus.ForeColor = Color.Black
        lblStatus.Text = "データを保存しました。"

    End Sub

    ''' <summary>
    ''' Runs the relaxed check (isOnlyTesting) and builds test data through saveToText with its
    ''' second argument True. It then replaces any open test window with a new browser built from
    ''' iframeSRC.
    ''' </summary>
    Private Sub cmdExecTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecTest.Click

        Dim fileName As String = savedFileName, iframeSRC As String = "", errMessage As String = ""

        If Not dataCheck(errMessage, True) Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "データに不整合があります。：" & errMessage
            MessageBox.Show("データに不整合があります。：" & errMessage, _
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Not saveToText(fileName, True, iframeSRC) Then
            lblStatus.ForeColor = Color.Red
            lblStatus.Text = "シナリオデータ生成に失敗しました。"
            MessageBox.Show("シナリオデータ生成に失敗しました。", _
                Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Me.testBrowser IsNot Nothing Then
            Me.testBrowser.Close()
            Me.testBrowser.Dispose()
        End If

        Me.testBrowser = New browser(iframeSRC)
        Me.testBrowser.Show()

    End Sub

    ''' <summary>
    ''' Returns False with a message naming the first problem found, using 1-based row numbers, or
    ''' True when everything passes. The checks run in order: per-row cell checks, then marker order
    ''' and team counts, then the title form fields, then uses of deleted markers. isOnlyTesting
    ''' skips only the required-message check for event types 4 and 5 and the required title and
    ''' commander checks.
    ''' </summary>
    Private Function dataCheck(ByRef message As String, Optional ByVal isOnlyTesting As Boolean = False) As Boolean

        Dim intMarkerId As Integer, actionType As String, markerNo As String
        Dim intTeam1 As Integer, intTeam2 As Integer, intTeam3 As Integer, errChar As String
        Dim zoomLevel As Integer = 0

        ' イベント回数確認
        If dgvList.Rows.Count < 2 Then
            message = "イベントを入力して下さい。"
            Return False
        End If

        ' ユニットマーカーＩＤがイベント登録時とずれている場合に、再設定する
        setMarkerIndex()

        ' イベント内容チェック
        errChar = ""
        ' Every row loop stops at Count - 2, so the grid's last row is never checked as an event.
        ' That is also why fewer than two rows counts as no events.
        For rowIdx As Integer = 0 To dgvList.Rows.Count - 2

            actionType = getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmEventType").Value))

            If actionType = "0" Or actionType = "1" Or actionType = "2" Or actionType = "4" Then
                If clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMarkerIndex").Value).Trim.Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目のマーカー番号が入力されていません。"
                    Return False
                End If
                ' Marker numbers are checked as integers here for types 0, 1, 2 and 4. The later
                ' Integer.Parse on types 0, 2 and 4 therefore cannot fail.
                If Not Integer.TryParse(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMarkerIndex").Value).Trim, Nothing) Then
                    message = CStr(rowIdx + 1) & "行目のマーカー番号は整数で入力して下さい。。"
                    Return False
                End If
            End If

            ' 緯度
            If isFoundErrorChar(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLat").Value), errChar) Then
                message = CStr(rowIdx + 1) & "行目の緯度に、禁止文字「" & errChar & "」が使われています。"
                Return False
            End If
            If actionType = "0" Or actionType = "1" Or actionType = "3" Or actionType = "6" Then
                If clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLat").Value).Trim.Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目の緯度が入力されていません。"
                    Return False
                End If
                If Not IsNumeric(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLat").Value).Trim) Then
                    message = CStr(rowIdx + 1) & "行目の緯度は数値で入力して下さい。。"
                    Return False
                End If
            End If
            '経度
            If isFoundErrorChar(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLng").Value), errChar) Then
                message = CStr(rowIdx + 1) & "行目の経度に、禁止文字「" & errChar & "」が使われています。"
                Return False
            End If
            If actionType = "0" Or actionType = "1" Or actionType = "3" Or actionType = "6" Then
                If clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLng").Value).Trim.Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目の経度が入力されていません。"
                    Return False
                End If
                If Not IsNumeric(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmLng").Value).Trim) Then
                    message = CStr(rowIdx + 1) & "行目の経度は数値で入力して下さい。。"
                    Return False
                End If
            End If
            ' 秒数
            If actionType = "0" Or actionType = "1" Or actionType = "2" Or actionType = "3" _
                    Or actionType = "4" Or actionType = "5" Or actionType = "6" Or actionType = "99" Then
                If clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmSecond").Value).Trim.Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目の秒数が入力されていません。"
                    Return False
                End If
                If Not IsNumeric(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmSecond").Value).Trim) Then
                    message = CStr(rowIdx + 1) & "行目の秒数は数値で入力して下さい。。"
                    Return False
                End If
            End If

            'チーム番号
            If actionType = "1" Then
                ' Removing "--" makes the placeholder count as unselected, the same as an empty
                ' value.
                If getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmTeamNo").Value)).Replace("--", "").Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目のチーム番号が選択されていません。"
                    Return False
                End If
            End If
            ' 方向番号
            If actionType = "1" Then
                If getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmDirection").Value)).Replace("--", "").Length = 0 Then
                    message = CStr(rowIdx + 1) & "行目の方向番号が選択されていません。"
                    Return False
                End If
            End If

            ' imageUrl
            If isFoundErrorChar(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmImageUrl").Value), errChar) Then
                message = CStr(rowIdx + 1) & "行目の画像ＵＲＬに、禁止文字「" & errChar & "」が使われています。"
                Return False
            End If
            ' message
            If isFoundErrorChar(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMessage").Value), errChar) Then
                message = CStr(rowIdx + 1) & "行目のメッセージに、禁止文字「" & errChar & "」が使われています。"
                Return False
            End If
            If Not isOnlyTesting Then
                If actionType = "4" Or actionType = "5" Then
                    If clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMessage").Value).Trim.Length = 0 Then
                        message = CStr(rowIdx + 1) & "行目のメッセージが入力されていません。"
                        Return False
                    End If
                End If
            End If
            ' For a map-move row the message cell holds an optional zoom level. It is trimmed and
            ' converted from full-width to half-width characters, and the result is written back
            ' into the cell, so full-width digits are fixed in the grid even when a later check
            ' fails. An empty cell means keep the zoom; otherwise the value must parse as an
            ' integer from 0 to 19.
            If actionType = "6" Then
                errChar = clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMessage").Value).Trim
                errChar = StrConv(errChar, VbStrConv.Narrow)
                dgvList.Rows(rowIdx).Cells("clmMessage").Value = errChar
                If errChar.Length > 0 Then
                    If Not Integer.TryParse(errChar, zoomLevel) Then
                        message = CStr(rowIdx + 1) & "行目のメッセージ欄は、地図のズームレベル用数値を入力して下さい。"
                        Return False
                    End If
                    If zoomLevel < 0 Or zoomLevel > 19 Then
                        message = CStr(rowIdx + 1) & "行目のメッセージ欄-地図のズームレベルは、1～19までの数値を入力して下さい。" & vbCrLf & _
                                    "ズームレベルを変更しない場合は、何も入れないで下さい。"
                        Return False
                    End If
                End If
            End If

        Next

        ' ユニットマーカー処理
        intTeam1 = 0
        intTeam2 = 0
        intTeam3 = 0
        ' The counter starts at -1 and rises by one for each unit-add row. After k additions the
        ' highest usable marker is k - 1. Example: a move of marker 0 before any addition finds -1
        ' < 0 and fails.
        intMarkerId = -1
        For rowIdx As Integer = 0 To dgvList.Rows.Count - 2

            actionType = getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmEventType").Value))

            If actionType = "1" Then
                intMarkerId += 1
                Select Case getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmTeamNo").Value))
                    Case "1"
                        intTeam1 += 1
                    Case "2"
                        intTeam2 += 1
                    Case "3"
                        intTeam3 += 1
                End Select
            End If
            If actionType = "0" Or actionType = "2" Or actionType = "4" Then
                If intMarkerId < Integer.Parse(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMarkerIndex").Value)) Then
                    message = CStr(rowIdx + 1) & "行目のマーカー番号は、マーカー追加の前にマーカーイベントが設定されています。"
                    Return False
                End If
            End If

        Next

        ' 直書きタイトルフォーム値のエラーチェック（シナリオ生成時のみ）
        If Not isOnlyTesting Then
            If txtScenarioName.Text.Trim.Length = 0 Then
                message = "シナリオのタイトルを入力して下さい。"
                Return False
            End If
            If intTeam1 > 0 And txtTeam1_Commander.Text.Trim.Length = 0 Then
                message = "チーム１の司令官名を入力して下さい。"
                Return False
            End If
            If intTeam2 > 0 And txtTeam2_Commander.Text.Trim.Length = 0 Then
                message = "チーム２の司令官名を入力して下さい。"
                Return False
            End If
            If intTeam3 > 0 And txtTeam3_Commander.Text.Trim.Length = 0 Then
                message = "チーム３の司令官名を入力して下さい。"
                Return False
            End If
        End If
        If isFoundErrorChar(txtScenarioName.Text, errChar) Then
            message = "シナリオのタイトルに、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtDateString.Text, errChar) Then
            message = "シナリオの日付表示に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtCatchText.Text, errChar) Then
            message = "シナリオ紹介に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        ' A start latitude, longitude or zoom of exactly zero is treated as not entered, in test
        ' runs as well.
        If numStartLat.Value = 0 Then
            message = "シナリオの開始緯度を入力して下さい。"
            Return False
        End If
        If numStartLng.Value = 0 Then
            message = "シナリオの開始経度を入力して下さい。"
            Return False
        End If
        If numStartZoom.Value = 0 Then
            message = "シナリオの開始時ズームレベルを入力して下さい。"
            Return False
        End If
        If isFoundErrorChar(txtTeam1_Commander.Text, errChar) Then
            message = "チーム１の司令官名に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtTeam1_Description.Text, errChar) Then
            message = "チーム１の解説文に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtTeam2_Commander.Text, errChar) Then
            message = "チーム２の司令官名に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtTeam2_Description.Text, errChar) Then
            message = "チーム２のの解説文に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtTeam3_Commander.Text, errChar) Then
            message = "チーム３の司令官名に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If
        If isFoundErrorChar(txtTeam3_Description.Text, errChar) Then
            message = "チーム３の解説文に、禁止文字「" & errChar & "」が使われています。"
            Return False
        End If

        ' ユニット消去時のマーカー番号チェック
        For rowIdx As Integer = 0 To dgvList.Rows.Count - 2
            If getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmEventType").Value)) = "2" Then
                markerNo = clsData.nullStr(dgvList.Rows(rowIdx).Cells("clmMarkerIndex").Value)
                For chkRow As Integer = rowIdx + 1 To dgvList.Rows.Count - 2
                    actionType = getDgvComboBoxValue(clsData.nullStr(dgvList.Rows(chkRow).Cells("clmEventType").Value))
                    If (actionType = "0" Or actionType = "2" Or actionType = "4") _
                        And clsData.nullStr(dgvList.Rows(chkRow).Cells("clmMarkerIndex").Value) = markerNo Then
                        message = CStr(chkRow + 1) & "行目のマーカー番号：" & markerNo & " は、当行より前のイベントで削除されています。"
                        Return False
                    End If
                Next

            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Returns True at the first forbidden item found and reports it in errorChar. The order is
    ''' line feed, carriage return (both reported as the same line-break label), single quote,
    ''' comma, backslash, "script", "and", "or", then double quote. errorChar is cleared first, so
    ''' it is empty whenever the result is False.
    ''' </summary>
    Private Function isFoundErrorChar(ByVal text As String, Optional ByRef errorChar As String = "") As Boolean

        ' The text is lowercased and half- and full-width spaces are removed before searching, and
        ' the searches are plain substring searches. So "SCRIPT", "s cript" and any word
        ' containing "or" or "and" all match.
        Dim chkStr As String = text.ToLower.Replace(" ", "").Replace("　", "")

        errorChar = ""
        If chkStr.IndexOf(ControlChars.Lf) >= 0 Then
            errorChar = "改行"
            Return True
        End If
        If chkStr.IndexOf(ControlChars.Cr) >= 0 Then
            errorChar = "改行"
            Return True
        End If
        If chkStr.IndexOf("'") >= 0 Then
            errorChar = "'"
            Return True
        End If
        If chkStr.IndexOf(",") >= 0 Then
            errorChar = ","
            Return True
        End If
        If chkStr.IndexOf("\") >= 0 Then
            errorChar = "\"
            Return True
        End If
        If chkStr.IndexOf("script") >= 0 Then
            errorChar = "script"
            Return True
        End If
        If chkStr.IndexOf("and") >= 0 Then
            errorChar = "and"
            Return True
        End If
        If chkStr.IndexOf("or") >= 0 Then
            errorChar = "or"
            Return True
        End If
        If chkStr.IndexOf("""") >= 0 Then
            errorChar = """"
            Return True
        End If

        Return False

    End Function

#End Region

End Class
