' Edits a scenario as a timed list of events in dgvList and shows the units present at the
' selected event in dgvCurrentMarker. The same form drives an embedded map page (brsGps) by
' writing its hidden inputs, and routes one shared box, txtMessage, to whichever long text is
' being edited. Entering a dgvList row records currentEventRow, loads that row's message into
' txtMessage and rebuilds the unit list. Changing an event type runs setMarkerIndex, which numbers
' unit-add rows and locks or opens cells per type, before makeMarkerList, which matches units by
' those numbers. The flags isScenarioDataLoading, isMessageForceEditing and isValueChanged are
' shared by the handlers: the first silences grid handlers during a load, the second stops
' programmatic writes to txtMessage from being echoed back, and the third marks unsaved edits.
Option Explicit On

Imports ObnoNo.clsData

Partial Public Class ObnoNo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by every scenario text and number field, by grid edits made outside a load and
    ''' by row insert, delete and move; nothing in this class sets it back to False.
    ''' </summary>
    Private isValueChanged As Boolean

    '現在一番最後に選択されていた行
    Private currentEventRow As Integer

    '現在編集中のメッセージ
    Private currentEditingMessage As editingControl

    '現在のメッセージを無条件で手動・自動更新するモードを許可するか
    Private isMessageForceEditing As Boolean

    ''' <summary>
    ''' When True, dgvList_CellEnter redoes its row work even if the same row is entered again;
    ''' nothing in this class assigns it.
    ''' </summary>
    Private isPositionForceSending As Boolean

    '現在シナリオデータをロード中か
    Private isScenarioDataLoading As Boolean

    ''' <summary>
    ''' These controls are declared WithEvents so that the Handles clauses below can bind to them.
    ''' </summary>
    Friend WithEvents numLat As System.Windows.Forms.NumericUpDown
    Friend WithEvents numLng As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents numZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents numStartZoom As System.Windows.Forms.NumericUpDown
    Friend WithEvents numStartLat As System.Windows.Forms.NumericUpDown
    Friend WithEvents numStartLng As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTeam3_Description As System.Windows.Forms.TextBox
    Friend WithEvents txtTeam2_Description As System.Windows.Forms.TextBox
    Friend WithEvents txtTeam1_Description As System.Windows.Forms.TextBox
    Friend WithEvents brsGps As System.Windows.Forms.WebBrowser
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents dgvCurrentMarker As System.Windows.Forms.DataGridView
    Friend WithEvents txtCatchText As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These four columns and clmDirection2 belong to dgvCurrentMarker; the columns from
    ''' clmEventType on belong to dgvList. All of them are looked up by their Name strings, so
    ''' renaming a column breaks those lookups silently inside the Try blocks.
    ''' </summary>
    Friend WithEvents clmIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmMemo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmLat2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmLng2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmEventType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmMarkerIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmLat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmLng As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmSecond As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmTeamNo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmDirection As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmImageUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmMessage As System.Windows.Forms.DataGridViewTextBoxColumn

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        objFilePathStringsUtil = New clsFilePathStringsUtil
    End Sub

    ''' <summary>
    ''' The map is set up and the timer started before any earlier scenario is reopened, so the
    ''' reload finds the page already created.
    ''' </summary>
    Private Sub ObnoNo_Load(sender As Object, e As EventArgs) Handles Me.Load
        setMap()
        Timer1.Start()

        '前回編集していたシナリオがまだあれば開き直す
        If IO.File.Exists(My.Settings.LAST_EDETING_SCENARIO_PATH) Then loadScenario(My.Settings.LAST_EDETING_SCENARIO_PATH)
    End Sub

#Region "event editor"

    ''' <summary>
    ''' A single click writes the unit's position into the map page's hidden inputs and sets flg to
    ''' "1", where a double click sets "2". It also copies the unit's index into the current event
    ''' row. A header click (RowIndex -1) or a missing current row throws, and the outer Catch
    ''' swallows the exception.
    ''' </summary>
    Private Sub dgvCurrentMarker_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCurrentMarker.CellClick
        Try
            Dim idx As Integer

            ' A unit with no position, or with a zero latitude or longitude, stops here, and
            ' isLatLngCorrect shows its warning in lblStatus.
            If isLatLngCorrect(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLat2").Value, dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLng2").Value) = False Then
                Exit Sub
            End If

            'マーカークリック時にgridビューが更新されないようにする
            Try
                ' waitflg is raised before the lat, lng and flg writes and cleared after them, so
                ' all three are in place before it drops; any page error is ignored and the index
                ' is still applied.
                brsGps.Document.GetElementById("waitflg").SetAttribute("value", "1")
                brsGps.Document.GetElementById("lat").SetAttribute("value", nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLat2").Value))
                brsGps.Document.GetElementById("lng").SetAttribute("value", nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLng2").Value))
                brsGps.Document.GetElementById("flg").SetAttribute("value", "1")
                brsGps.Document.GetElementById("waitflg").SetAttribute("value", "")
            Catch ex As Exception

            End Try
            ' Only a numeric clmIdx moves the unit index of the current row, with or without the page.
            If Integer.TryParse(nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmIdx").Value), idx) = True Then
                setUnitIndexInCurrentRow(idx, False)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as the single click above, apart from the flg value "2".
    ''' </summary>
    Private Sub dgvCurrentMarker_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCurrentMarker.CellDoubleClick
        Try
            Dim idx As Integer

            If isLatLngCorrect(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLat2").Value, dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLng2").Value) = False Then
                Exit Sub
            End If

            'マーカークリック時にgridビューが更新されるようにする
            Try
                brsGps.Document.GetElementById("waitflg").SetAttribute("value", "1")
                brsGps.Document.GetElementById("lat").SetAttribute("value", nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLat2").Value))
                brsGps.Document.GetElementById("lng").SetAttribute("value", nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmLng2").Value))
                brsGps.Document.GetElementById("flg").SetAttribute("value", "2")
                brsGps.Document.GetElementById("waitflg").SetAttribute("value", "")
            Catch ex As Exception

            End Try
            If Integer.TryParse(nullStr(dgvCurrentMarker.Rows(e.RowIndex).Cells("clmIdx").Value), idx) = True Then
                setUnitIndexInCurrentRow(idx, False)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes the clicked unit's index into the marker-index cell of the current event row. A
    ''' read-only cell, where the row's type takes no unit or the index is fixed, is written only
    ''' when isReadOnlyOverwrite is True.
    ''' </summary>
    Private Sub setUnitIndexInCurrentRow(ByVal idx As Integer, ByVal isReadOnlyOverwrite As Boolean)
        ' A missing current row throws a NullReferenceException that reaches the caller; both
        ' callers catch it.
        With dgvList.CurrentRow.Cells("clmMarkerIndex")
            ' Writing the value raises dgvList_CellValueChanged for clmMarkerIndex, which rebuilds
            ' the unit list for the current event.
            If .ReadOnly = False Or isReadOnlyOverwrite = True Then .Value = idx.ToString
        End With
    End Sub

    ''' <summary>
    ''' Lists the units as they stand at currentEventRow, walking the event list from its first
    ''' row: a unit-add row (type 1) adds a unit, a move row (type 0) moves it and turns it
    ''' toward the move, a delete row (type 2) removes it. "--" cells count as empty.
    ''' </summary>
    Private Sub makeMarkerList()
        ' The list is rebuilt from nothing each time, so dgvCurrentMarker holds no state of its
        ' own between calls.
        dgvCurrentMarker.Rows.Clear()

        ' Math.Min keeps the walk inside the grid. When currentEventRow is -1 the loop does not
        ' run and the list stays empty. The new-row placeholder has no event type, so it adds
        ' nothing.
        For row As Integer = 0 To Math.Min(currentEventRow, dgvList.Rows.Count - 1)
            Dim cells As DataGridViewCellCollection = dgvList.Rows(row).Cells
            ' The type cell may hold a display label or a "code:label" string; both reduce to a
            ' code such as "1".
            Dim evn As String = getDgvComboBoxValue(nullStr(cells("clmEventType").Value))
            ' The index is trimmed so that it compares equal to the clmIdx text stored by an
            ' earlier unit-add row.
            Dim idx As String = nullStr(cells("clmMarkerIndex").Value).Replace("--", "").Trim
            Dim lat As String = nullStr(cells("clmLat").Value).Replace("--", "")
            Dim lng As String = nullStr(cells("clmLng").Value).Replace("--", "")

            If evn = "1" Then
                'チーム欄は「1:赤」の形式
                Dim team As String = nullStr(cells("clmTeamNo").Value).Replace("--", "")
                ' The values fill dgvCurrentMarker's columns by position. The third value is the
                ' team text after its colon: for "1:赤" IndexOf gives 1, so Substring(2) yields
                ' "赤". A team with no colon gives IndexOf -1, so Substring(0) keeps the whole
                ' text.
                dgvCurrentMarker.Rows.Add(idx, nullStr(cells("clmMessage").Value), team.Substring(team.IndexOf(":") + 1), lat, lng,
                                          getDgvComboBoxValue(team), getDgvComboBoxValue(nullStr(cells("clmDirection").Value).Replace("--", "")))
            ElseIf evn = "0" Or evn = "2" Then
                ' Only the first unit with a matching index is changed. A move or delete that
                ' names an index no earlier row added finds no match and is ignored.
                For Each marker As DataGridViewRow In dgvCurrentMarker.Rows
                    If nullStr(marker.Cells("clmIdx").Value) <> idx Then Continue For

                    If evn = "2" Then
                        ' Removing inside the For Each is followed at once by Exit For, so the
                        ' enumeration never continues over the changed collection.
                        dgvCurrentMarker.Rows.Remove(marker)
                    ElseIf isLatLngCorrect(lat, lng, False) Then
                        ' The unit faces the way it moved; a unit that had no position keeps its direction.
                        If isLatLngCorrect(nullStr(marker.Cells("clmLat2").Value), nullStr(marker.Cells("clmLng2").Value), False) Then
                            ' getDirectionNo is given the old position and then the new one, in
                            ' the order lat, lng, lat, lng. The result is stored as text in
                            ' clmDirection2.
                            marker.Cells("clmDirection2").Value = getDirectionNo(CDbl(marker.Cells("clmLat2").Value), CDbl(marker.Cells("clmLng2").Value), CDbl(lat), CDbl(lng)).ToString
                        End If
                        ' A move row with an invalid or zero position skips this branch, so the
                        ' unit stays where it was.
                        marker.Cells("clmLat2").Value = lat
                        marker.Cells("clmLng2").Value = lng
                    End If
                    Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the current map view into the start fields; each assignment raises
    ''' scenario_ValueChanged, so the scenario is marked changed.
    ''' </summary>
    Private Sub cmdCopyMapToStart_Click(sender As Object, e As EventArgs) Handles cmdCopyMapToStart.Click
        numStartLat.Value = numLat.Value
        numStartLng.Value = numLng.Value
        numStartZoom.Value = numZoom.Value
    End Sub

    Private Sub scenario_TextChanged(sender As Object, e As EventArgs) Handles txtScenarioName.TextChanged, txtDateString.TextChanged, txtCatchText.TextChanged, _
        txtTeam1_Commander.TextChanged, txtTeam2_Commander.TextChanged, txtTeam3_Commander.TextChanged, _
        txtTeam1_Description.TextChanged, txtTeam2_Description.TextChanged, txtTeam3_Description.TextChanged
        isValueChanged = True
    End Sub

    Private Sub scenario_ValueChanged(sender As Object, e As EventArgs) Handles numStartLat.ValueChanged, numStartLng.ValueChanged, numStartZoom.ValueChanged, _
        numTeam1_Troops.ValueChanged, numTeam2_Troops.ValueChanged, numTeam3_Troops.ValueChanged
        isValueChanged = True
    End Sub

    ''' <summary>
    ''' Each of the four long text boxes points the shared txtMessage at itself when it gets focus.
    ''' </summary>
    Private Sub txtTeam1_Description_Enter(sender As Object, e As EventArgs) Handles txtTeam1_Description.Enter
        setEditingMessage(editingControl.Team1Description)
    End Sub

    Private Sub txtTeam2_Description_Enter(sender As Object, e As EventArgs) Handles txtTeam2_Description.Enter
        setEditingMessage(editingControl.Team2Description)
    End Sub

    Private Sub txtTeam3_Description_Enter(sender As Object, e As EventArgs) Handles txtTeam3_Description.Enter
        setEditingMessage(editingControl.Team3Description)
    End Sub

    Private Sub txtCatchText_Enter(sender As Object, e As EventArgs) Handles txtCatchText.Enter
        setEditingMessage(editingControl.CatchText)
    End Sub

    ''' <summary>
    ''' The target field's text is loaded into txtMessage while isMessageForceEditing is True, so
    ''' txtMessage_TextChanged neither trims it nor writes it back. If enteredControl matches no
    ''' case, txtMessage is left empty and currentEditingMessage keeps its old value.
    ''' </summary>
    Private Sub setEditingMessage(ByVal enteredControl As editingControl)
        '現在のメッセージ自動更新機能を有効化してから入力欄のテキストを更新
        isMessageForceEditing = True

        txtMessage.Text = ""
        ' MaxLength limits typing only, because the TextBox does not apply it to text set in code;
        ' the tighter limits of 130 and 40 for the other targets are enforced in
        ' txtMessage_TextChanged.
        txtMessage.MaxLength = 170

        Select Case enteredControl
            Case editingControl.Team1Description
                txtMessage.Text = txtTeam1_Description.Text
                currentEditingMessage = editingControl.Team1Description
            Case editingControl.Team2Description
                txtMessage.Text = txtTeam2_Description.Text
                currentEditingMessage = editingControl.Team2Description
            Case editingControl.Team3Description
                txtMessage.Text = txtTeam3_Description.Text
                currentEditingMessage = editingControl.Team3Description
            Case editingControl.CatchText
                txtMessage.Text = txtCatchText.Text
                currentEditingMessage = editingControl.CatchText
        End Select

        isMessageForceEditing = False
    End Sub

    ''' <summary>
    ''' Cleans what the user typed in txtMessage and copies it to the current target. Line breaks
    ''' are stripped, the text is cut to the target's limit (170 for the event list, 130 for team
    ''' descriptions, 40 for the catch text), and the result is written back.
    ''' </summary>
    Private Sub txtMessage_TextChanged(sender As Object, e As EventArgs) Handles txtMessage.TextChanged
        Try

            If isMessageForceEditing = True Then Exit Sub

            Dim txt As String

            txt = txtMessage.Text

            If txt.IndexOf(Chr(10)) >= 0 Or txt.IndexOf(Chr(13)) >= 0 Then
                lblStatus.ForeColor = Color.Red
                lblStatus.Text = "文章内に改行が検知されました。シナリオデータ形式上で扱えないため、削除します。"
                System.Windows.Forms.MessageBox.Show("文章内に改行が検知されました。シナリオデータ形式上で扱えないため、削除します。",
                                                     Me.Text,
                                                     System.Windows.Forms.MessageBoxButtons.OK,
                                                     System.Windows.Forms.MessageBoxIcon.Warning)

                txt = txt.Replace(Chr(10), "").Replace(Chr(13), "")
                ' Assigning Text here raises this handler again with the cleaned text. The inner
                ' call passes the checks, writes the target and returns, and the outer call then
                ' writes the same value, so each warning appears only once.
                txtMessage.Text = txt
            End If

            '文章の文字数自動チェック/調整
            If currentEditingMessage = editingControl.EventList And txt.Length > 170 Then
                txt = txt.Substring(0, 170)
                txtMessage.Text = txt
                lblStatus.ForeColor = Color.Red
                lblStatus.Text = "文章が長すぎて、イベントリストのメッセージ欄に入り切りません。文章の末尾を削除します。"
                System.Windows.Forms.MessageBox.Show("文章が長すぎて、イベントリストのメッセージ欄に入り切りません。文章の末尾を削除します。",
                                                     Me.Text,
                                                     System.Windows.Forms.MessageBoxButtons.OK,
                                                     System.Windows.Forms.MessageBoxIcon.Warning)
            End If

            If currentEditingMessage = editingControl.Team1Description Or
                currentEditingMessage = editingControl.Team2Description Or
                currentEditingMessage = editingControl.Team3Description Then

                If txt.Length > 130 Then
                    txt = txt.Substring(0, 130)
                    txtMessage.Text = txt
                    lblStatus.ForeColor = Color.Red
                    lblStatus.Text = "文章が長すぎて、チーム別解説欄に入り切りません。文章の末尾を削除します。"
                    System.Windows.Forms.MessageBox.Show("文章が長すぎて、チーム別解説欄に入り切りません。文章の末尾を削除します。",
                                                         Me.Text,
                                                         System.Windows.Forms.MessageBoxButtons.OK,
                                                         System.Windows.Forms.MessageBoxIcon.Warning)
                End If
            End If

            If currentEditingMessage = editingControl.CatchText Then
                If txt.Length > 40 Then
                    txt = txt.Substring(0, 40)
                    txtMessage.Text = txt
                    lblStatus.ForeColor = Color.Red
                    lblStatus.Text = "文章が長すぎて、シナリオ紹介欄に入り切りません。文章の末尾を削除します。"
                    System.Windows.Forms.MessageBox.Show("文章が長すぎて、シナリオ紹介欄に入り切りません。文章の末尾を削除します。",
                                                         Me.Text,
                                                         System.Windows.Forms.MessageBoxButtons.OK,
                                                         System.Windows.Forms.MessageBoxIcon.Warning)
                End If
            End If


            Select Case currentEditingMessage
                Case editingControl.EventList
                    Dim currentrow As Integer
                    ' A missing CurrentCell throws here and the outer Catch ends the handler
                    ' quietly without writing the message.
                    currentrow = dgvList.CurrentCell.RowIndex
                    If currentrow < 0 Then Exit Sub

                    ' This write raises dgvList_CellValueChanged for clmMessage, which marks the
                    ' scenario changed and does nothing further, because the message is no longer
                    ' empty.
                    dgvList.Rows(currentrow).Cells("clmMessage").Value = txt
                Case editingControl.Team1Description
                    ' Writing a description or catch-text box raises scenario_TextChanged, which
                    ' marks the scenario changed.
                    txtTeam1_Description.Text = txt
                Case editingControl.Team2Description
                    txtTeam2_Description.Text = txt
                Case editingControl.Team3Description
                    txtTeam3_Description.Text = txt
                Case editingControl.CatchText
                    txtCatchText.Text = txt
            End Select

        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reacts to any committed dgvList cell change. A type change renumbers units and resets cell
    ''' states; a change to index, position, team or direction rebuilds the unit list; seconds,
    ''' image and message changes need no rebuild. After that, a speech row (type 4) may get a
    ''' default message.
    ''' </summary>
    Private Sub dgvList_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellValueChanged
        Try
            Dim row As Integer
            Dim colname As String

            row = e.RowIndex
            colname = dgvList.Columns(e.ColumnIndex).Name

            ' The column name is read before this check, but nothing else happens while a scenario
            ' is loading, so loaded values are neither marked as changes nor used to rebuild
            ' anything.
            If isScenarioDataLoading = True Then Exit Sub

            isValueChanged = True

            '各行の初期状態に対する処理(同時にマーカーindexの編集もここで行う)
            'イベントタイプ
            Select Case colname

                Case "clmEventType"

                    'イベントタイプ編集時のマーカーIndex組み直し
                    setMarkerIndex()
                    ' A type chosen on the new-row placeholder is committed by Mono only after this
                    ' event, so the rebuild runs again once the row is part of the list.
                    If dgvList.Rows(row).IsNewRow Then BeginInvoke(New MethodInvoker(AddressOf setMarkerIndex))

                Case "clmMarkerIndex"
                    makeMarkerList()

                Case "clmLat"
                    makeMarkerList()

                Case "clmLng"
                    makeMarkerList()

                Case "clmSecond"

                Case "clmTeamNo"
                    makeMarkerList()

                Case "clmDirection"
                    makeMarkerList()

                Case "clmImageUrl"

                Case "clmMessage"

            End Select

            'マーカーindexが入ったらメッセージ欄のデフォルト文章を作主張して挿入。メッセージ欄の自動編集の開始
            If getDgvComboBoxValue(nullStr(dgvList.Rows(row).Cells("clmEventType").Value)) = "4" And
                nullStr(dgvList.Rows(row).Cells("clmMarkerIndex").Value) <> "" And
                nullStr(dgvList.Rows(row).Cells("clmMessage").Value) = "" Then

                Dim markerIndex As String
                markerIndex = nullStr(dgvList.Rows(row).Cells("clmMarkerIndex").Value)
                For idx As Integer = 0 To dgvCurrentMarker.Rows.Count - 1
                    If markerIndex = nullStr(dgvCurrentMarker.Rows(idx).Cells("clmIdx").Value) Then
                        ' This write re-enters the handler, but the message is no longer empty, so
                        ' the default is not inserted twice.
                        dgvList.Rows(row).Cells("clmMessage").Value = "<strong>" & nullStr(dgvCurrentMarker.Rows(idx).Cells("clmMemo").Value) & "</strong><br />"
                        isMessageForceEditing = True
                        txtMessage.Text = ""
                        txtMessage.MaxLength = 170
                        txtMessage.Text = nullStr(dgvList.Rows(e.RowIndex).Cells("clmMessage").Value)
                        currentEditingMessage = editingControl.EventList
                        isMessageForceEditing = False
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when a dgvList cell gets focus. A combo cell has its list opened on every entry, but
    ''' the message and unit list are reloaded only when the row differs from currentEventRow, or
    ''' when isPositionForceSending is True.
    ''' </summary>
    Private Sub dgvList_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvList.CellEnter
        If e.RowIndex < 0 Then Exit Sub

        'シナリオのデータロード中はGUIの変更を抑止
        If Me.isScenarioDataLoading = True Then Exit Sub

        'コンボボックスの展開
        If TypeOf dgvList.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn _
            And dgvList.Rows(e.RowIndex).IsNewRow = False Then
            ' F4 opens the drop-down of the combo cell just entered. This is skipped on the
            ' new-row placeholder.
            SendKeys.Send("{F4}")
        End If


        '現在一番最後に選択されていた行と比較して
        '等しい場合は全ての処理を終了
        If e.RowIndex = Me.currentEventRow And isPositionForceSending = False Then
            ' Moving between cells of the same row keeps txtMessage and the unit list as they are,
            ' which preserves edits in progress.
            Exit Sub
        End If

        '現在最後に選択されていた行を登録
        Me.currentEventRow = e.RowIndex

        ' The message is loaded with isMessageForceEditing set, so txtMessage_TextChanged does not
        ' write it back. currentEditingMessage then points later typing at this row's clmMessage.
        Try
            'メッセージemtrの自動編集を開始
            isMessageForceEditing = True
            txtMessage.Text = ""
            txtMessage.MaxLength = 170
            txtMessage.Text = nullStr(dgvList.Rows(e.RowIndex).Cells("clmMessage").Value)
            currentEditingMessage = editingControl.EventList
            isMessageForceEditing = False

            makeMarkerList()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the units and sets each row's cells to match its event type. Both passes stop
    ''' before the last row, the slot that moveCurrentRow also keeps as the new-row placeholder.
    ''' </summary>
    Private Sub setMarkerIndex()
        Dim markerindex As Integer

        markerindex = 0
        dgvList.SuspendLayout()

        'まずユニット追加を抽出してmarker indexを設定
        For row As Integer = 0 To dgvList.Rows.Count - 2
            If getDgvComboBoxValue(nullStr(dgvList.Rows(row).Cells("clmEventType").Value)) = "1" Then
                'ユニット追加だったらmarker index情報を記載してからインクリメント
                dgvList.Rows(row).Cells("clmMarkerIndex").Value = markerindex.ToString
                dgvList.Rows(row).Cells("clmMarkerIndex").ReadOnly = True
                markerindex += 1
            End If
        Next

        '以下順不同
        For row As Integer = 0 To dgvList.Rows.Count - 2
            Dim evn As String
            evn = getDgvComboBoxValue(nullStr(dgvList.Rows(row).Cells("clmEventType").Value))

            '各行の入力可能・不能を設定
            If evn = "0" Then
                setGridColumnState(True, row, "clmMarkerIndex")
                setGridColumnState(True, row, "clmLat")
                setGridColumnState(True, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(False, row, "clmImageUrl")
                setGridColumnState(False, row, "clmMessage")
            ElseIf evn = "1" Then
                setGridColumnState(True, row, "clmLat")
                setGridColumnState(True, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(True, row, "clmTeamNo")
                setGridColumnState(True, row, "clmDirection")
                setGridColumnState(False, row, "clmImageUrl")
                setGridColumnState(True, row, "clmMessage")
            ElseIf evn = "2" Then
                setGridColumnState(True, row, "clmMarkerIndex")
                setGridColumnState(False, row, "clmLat")
                setGridColumnState(False, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(False, row, "clmImageUrl")
                setGridColumnState(False, row, "clmMessage")
            ElseIf evn = "3" Then
                setGridColumnState(False, row, "clmMarkerIndex")
                setGridColumnState(True, row, "clmLat")
                setGridColumnState(True, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(True, row, "clmImageUrl")
                setGridColumnState(False, row, "clmMessage")
            ElseIf evn = "4" Then
                setGridColumnState(True, row, "clmMarkerIndex")
                setGridColumnState(False, row, "clmLat")
                setGridColumnState(False, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(True, row, "clmImageUrl")
                setGridColumnState(True, row, "clmMessage")
            ElseIf evn = "5" Then
                setGridColumnState(False, row, "clmMarkerIndex")
                setGridColumnState(False, row, "clmLat")
                setGridColumnState(False, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(True, row, "clmImageUrl")
                setGridColumnState(True, row, "clmMessage")
            ElseIf evn = "6" Then
                setGridColumnState(False, row, "clmMarkerIndex")
                setGridColumnState(True, row, "clmLat")
                setGridColumnState(True, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(False, row, "clmImageUrl")
                setGridColumnState(True, row, "clmMessage")
            ElseIf evn = "99" Then
                setGridColumnState(False, row, "clmMarkerIndex")
                setGridColumnState(False, row, "clmLat")
                setGridColumnState(False, row, "clmLng")
                setGridColumnState(True, row, "clmSecond")
                setGridColumnState(False, row, "clmTeamNo")
                setGridColumnState(False, row, "clmDirection")
                setGridColumnState(False, row, "clmImageUrl")
                setGridColumnState(False, row, "clmMessage")
            End If
        Next

        dgvList.ResumeLayout()
    End Sub

    ''' <summary>
    ''' The new blank row has no type, so it gets no index and leaves the numbering of later
    ''' unit-add rows unchanged.
    ''' </summary>
    Private Sub cmdLineInsert_Click(sender As Object, e As EventArgs) Handles cmdLineInsert.Click
        If dgvList.CurrentRow Is Nothing Then Exit Sub
        dgvList.Rows.Insert(dgvList.CurrentRow.Index, 1)
        rebuildEventRows()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If dgvList.CurrentRow Is Nothing OrElse dgvList.CurrentRow.IsNewRow Then Exit Sub
        Dim rowIndex As Integer = dgvList.CurrentCell.RowIndex
        Dim columnIndex As Integer = dgvList.CurrentCell.ColumnIndex
        ' The open cell is left before the row goes, and the row taking its place is entered anew.
        dgvList.CurrentCell = Nothing
        dgvList.Rows.RemoveAt(rowIndex)
        ' Resetting currentEventRow makes the CellEnter raised by the next line treat the row that
        ' moves up as a new row, so it reloads the message and unit list.
        currentEventRow = -1
        ' rowIndex now refers to the row that followed the deleted one, or to the placeholder when
        ' the last real row was deleted.
        dgvList.CurrentCell = dgvList.Rows(rowIndex).Cells(columnIndex)
        rebuildEventRows()
    End Sub

    Private Sub cmdUp_Click(sender As Object, e As EventArgs) Handles cmdUp.Click
        moveCurrentRow(-1)
    End Sub

    Private Sub cmdDown_Click(sender As Object, e As EventArgs) Handles cmdDown.Click
        moveCurrentRow(1)
    End Sub

    ''' <summary>
    ''' Moves the current event row by offset places, the current cell following it. The new-row
    ''' placeholder is neither moved nor passed.
    ''' </summary>
    Private Sub moveCurrentRow(ByVal offset As Integer)
        If dgvList.CurrentCell Is Nothing Then Exit Sub
        Dim columnIndex As Integer = dgvList.CurrentCell.ColumnIndex
        Dim row As DataGridViewRow = dgvList.CurrentRow
        Dim newIndex As Integer = row.Index + offset
        ' Example: with four real rows and the placeholder (Count 5), the last row that may take a
        ' place is index 3; moving row 3 down gives 4 and stops here.
        If row.IsNewRow Or newIndex < 0 Or newIndex > dgvList.Rows.Count - 2 Then Exit Sub

        dgvList.CurrentCell = Nothing
        ' The same row object is removed and inserted again, so its values and per-cell ReadOnly
        ' flags go with it. Its new position can change the order of unit-add rows, which
        ' setMarkerIndex then renumbers.
        dgvList.Rows.Remove(row)
        dgvList.Rows.Insert(newIndex, row)
        dgvList.CurrentCell = row.Cells(columnIndex)
        rebuildEventRows()
    End Sub

    ''' <summary>
    ''' After rows are inserted, deleted or moved: marker indices, cell states and the marker list
    ''' are rebuilt for the row that is current now, and the scenario counts as changed.
    ''' </summary>
    Private Sub rebuildEventRows()
        ' currentEventRow is brought up to date first, so makeMarkerList lists the units at the
        ' row now selected, after setMarkerIndex has fixed the indices it matches on.
        If dgvList.CurrentRow IsNot Nothing Then currentEventRow = dgvList.CurrentRow.Index
        setMarkerIndex()
        makeMarkerList()
        isValueChanged = True
    End Sub

    ''' <summary>
    ''' Opens or locks one cell of a row. A locked cell shows "--", which makeMarkerList and the
    ''' default checks treat as empty. A cell being opened is filled with a default only when it is
    ''' empty or "--", so values already entered survive type changes. Rows out of range are
    ''' ignored.
    ''' </summary>
    Private Sub setGridColumnState(isWritable As Boolean, ByVal row As Integer, cellName As String)
        Dim tmp As String

        '行の存在を確認
        If row < 0 Or row > dgvList.RowCount - 1 Then Exit Sub

        If isWritable = True Then
            dgvList.Rows(row).Cells(cellName).ReadOnly = False
            ' .NET opens a read-only column for this and keeps its other cells read-only; Mono
            ' leaves the column read-only, which keeps every cell of it from editing.
            If dgvList.Columns(cellName).ReadOnly = True Then
                For Each otherRow As DataGridViewRow In dgvList.Rows
                    If otherRow.Index <> row Then otherRow.Cells(cellName).ReadOnly = True
                Next
                dgvList.Columns(cellName).ReadOnly = False
            End If
            ' tmp is read after the cell is unlocked and holds the value from before any default
            ' is written.
            tmp = nullStr(dgvList.Rows(row).Cells(cellName).Value)
            'タイムスタンプに値が無い場合、初期値をセット
            Select Case cellName
                Case "clmSecond"
                    If tmp = "" Or tmp = "--" Then

                        ' The default number of seconds depends on the event type. Example: a row
                        ' changed to type 3 whose seconds show "--" gets "1", while a type 0 row
                        ' gets "2". A type with no matching case gets "0".
                        Dim defaultSecond As String = "0"

                        Select Case getDgvComboBoxValue(dgvList.Rows(row).Cells("clmEventType").Value)
                            Case "0"
                                defaultSecond = "2"
                            Case "1"
                                defaultSecond = "0"
                            Case "2"
                                defaultSecond = "0"
                            Case "3"
                                defaultSecond = "1"
                            Case "4"
                                defaultSecond = "3"
                            Case "5"
                                defaultSecond = "5"
                            Case "6"
                                defaultSecond = "0"
                            Case "99"
                                defaultSecond = "1"
                        End Select

                        dgvList.Rows(row).Cells(cellName).Value = defaultSecond
                    End If
                Case "clmTeamNo"
                    tmp = getDgvComboBoxValue(tmp)
                    ' Team and direction defaults go through setDgvComboBoxValue, so they are
                    ' stored in the form the combo list uses rather than as bare codes.
                    If tmp = "" Or tmp = "--" Then setDgvComboBoxValue(cellName, row, "1")
                Case "clmDirection"
                    tmp = getDgvComboBoxValue(tmp)
                    If tmp = "" Or tmp = "--" Then setDgvComboBoxValue(cellName, row, "0")
                Case "clmLat"
                    ' Empty coordinates are taken from the current map view. A zero map value
                    ' leaves the cell empty, which matches isLatLngCorrect treating zero as
                    ' missing.
                    If (tmp = "" Or tmp = "--") And numLat.Value <> 0 Then
                        dgvList.Rows(row).Cells(cellName).Value = numLat.Value.ToString
                    End If
                Case "clmLng"
                    If (tmp = "" Or tmp = "--") And numLng.Value <> 0 Then
                        dgvList.Rows(row).Cells(cellName).Value = numLng.Value.ToString
                    End If
                Case Else
                    ' Opened columns with no default, such as the index, image and message, only
                    ' lose the "--" placeholder.
                    If tmp = "--" Then
                        dgvList.Rows(row).Cells(cellName).Value = ""
                    End If
            End Select
        Else
            dgvList.Rows(row).Cells(cellName).ReadOnly = True
            dgvList.Rows(row).Cells(cellName).Value = "--"
        End If
    End Sub

    ''' <summary>
    ''' A position counts as valid only when both strings parse as Double and neither value is zero.
    ''' Example: "35.6" with "0" fails; "35.6" with "abc" also fails, since the failed parse leaves
    ''' lngValue at 0. With display on, success clears lblStatus, which erases any earlier warning.
    ''' </summary>
    Private Function isLatLngCorrect(latStr As String, lngStr As String, Optional isDisplayError As Boolean = True) As Boolean
        Dim isCorrect As Boolean = True
        Dim latValue As Double

        If Double.TryParse(latStr, latValue) = False Then
            isCorrect = False
        End If
        Dim lngValue As Double
        If Double.TryParse(lngStr, lngValue) = False Then
            isCorrect = False
        End If
        If latValue = 0 Or lngValue = 0 Then isCorrect = False

        If isDisplayError = True Then
            If isCorrect = False Then
                lblStatus.ForeColor = Color.Red
                lblStatus.Text = "指定行の緯度・経度情報が未入力か、破損しています。"
            Else
                lblStatus.ForeColor = Color.Black
                lblStatus.Text = ""
            End If
        End If

        isLatLngCorrect = isCorrect
    End Function

    ''' <summary>
    ''' ColumnIndex below 0 selects the row-header cell, and RowIndex 0 or above excludes the
    ''' top-left corner. The header is painted normally, then the 1-based row number is drawn
    ''' right-aligned, inset by 2 pixels.
    ''' </summary>
    Private Sub dgvList_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvList.CellPainting
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'セルの描画を行う
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '行番号を描画する範囲を決定する
            'DataGridViewの行ヘッダーの幅に合わせる
            Dim indexRect As Rectangle = e.CellBounds
            indexRect.Inflate(-2, -2)
            '行番号を描画する
            TextRenderer.DrawText(e.Graphics,
                (e.RowIndex + 1).ToString(),
                e.CellStyle.Font,
                indexRect,
                e.CellStyle.ForeColor,
                TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
            '描画が完了したことを知らせる
            e.Handled = True
        End If
    End Sub

#Region "dataGridView エディット時のコンボボックスクリック捕捉"

    ''' <summary>
    ''' The grid reuses one editing control for combo cells, so the handler is removed before being
    ''' added; each combo editor then has exactly one subscription.
    ''' </summary>
    Private Sub dgvList_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvList.EditingControlShowing

        Dim cb As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
        If cb Is Nothing Then
            Exit Sub
        End If

        'ハンドラが重複して登録されることがあるので、一度削除
        RemoveHandler cb.DropDownClosed, AddressOf dataGridViewComboBox_DropDownClosed
        'ハンドラを追加
        AddHandler cb.DropDownClosed, AddressOf dataGridViewComboBox_DropDownClosed
    End Sub

    'コンボボックスが閉じた時に選択された値をコミットするためのイベントハンドラ
    Private Sub dataGridViewComboBox_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs)
        ' Marking the cell dirty and ending the edit commits the choice as soon as the list
        ' closes, so dgvList_CellValueChanged, and with it the type-driven rebuild, runs at once
        ' rather than when the cell is left.
        Dim cb As DataGridViewComboBoxEditingControl = DirectCast(sender, DataGridViewComboBoxEditingControl)
        cb.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        cb.EditingControlDataGridView.EndEdit()
    End Sub
#End Region


    ''' <summary>
    ''' Reduces a combo value to its code. "code:label" text gives the trimmed part before the first
    ''' colon; for example, " 2 : x" gives "2". One of the eight event-type labels gives its code,
    ''' such as "ユニット追加" giving "1". Anything else, including "--" and "", gives "".
    ''' </summary>
    Private Function getDgvComboBoxValue(ByVal val As String) As String
        Dim buf() As String
        If val.IndexOf(":") = -1 Then
            Select Case val
                Case "ユニット追加"
                    Return "1"
                Case "ユニット移動"
                    Return "0"
                Case "ユニット削除"
                    Return "2"
                Case "戦闘"
                    Return "3"
                Case "吹き出しメッセージ"
                    Return "4"
                Case "解説メッセージ"
                    Return "5"
                Case "地図移動"
                    Return "6"
                Case "ウエイト"
                    Return "99"
                Case Else
                    Return ""
            End Select

        Else

            buf = val.Split(":")
            If buf.Length > 1 Then
                Return (buf(0).Trim)
            Else
                Return ""
            End If
        End If
    End Function

End Class
