Imports System.IO
Imports ObnoNo.Tests.Editor

Public Class ScenarioFileTests

    ''' <summary>
    ''' The scenario header is sixteen quoted, comma-separated fields; the third team's fields are
    ''' blank or 0.
    ''' </summary>
    Private Const Header As String = """"",""関ヶ原"",""35.3"",""136.5"",""12"",""1600年"",""家康"",""100"",""東軍"",""三成"",""80"",""西軍"","""",""0"","""",""天下分け目"""
    ''' <summary>
    ''' A single unit-add event line of eleven quoted fields.
    ''' </summary>
    Private Const UnitAdd As String = """"",""0"",""1"",""0"",""35.36"",""136.47"",""0"",""2"",""2"","""",""家康"""

    Private Function NewPath() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sce")
    End Function

    Private Function WriteScenario(ParamArray lines() As String) As String
        Dim file = NewPath()
        ' WriteAllLines with Encoding.UTF8 writes a byte-order mark before the text.
        System.IO.File.WriteAllLines(file, lines, Text.Encoding.UTF8)
        Return file
    End Function

    Private Sub FillHeader(f As Global.ObnoNo.ObnoNo)
        f.txtScenarioName.Text = "関ヶ原"
        f.txtDateString.Text = "1600年"
        f.txtCatchText.Text = "天下分け目"
        f.txtTeam1_Commander.Text = "家康"
        f.txtTeam2_Commander.Text = "三成"
        f.txtTeam3_Commander.Text = "秀秋"
        f.txtTeam1_Description.Text = "東軍"
        f.txtTeam2_Description.Text = "西軍"
        f.txtTeam3_Description.Text = "小早川"
        f.numTeam1_Troops.Value = 100
        f.numTeam2_Troops.Value = 80
        f.numTeam3_Troops.Value = 15
        f.numStartLat.Value = 35.3D
        f.numStartLng.Value = 136.5D
        f.numStartZoom.Value = 12
    End Sub

    Private Function Fields(f As Global.ObnoNo.ObnoNo) As String
        ' Count - 1 skips the new-row placeholder.
        Dim rows = Enumerable.Range(0, f.dgvList.Rows.Count - 1).Select(
            Function(r) String.Join("|", f.dgvList.Rows(r).Cells.Cast(Of DataGridViewCell).Select(Function(c) Global.ObnoNo.clsData.nullStr(c.Value))))
        ' The header controls and every event row are flattened into one string so a save and
        ' reload can be compared whole.
        Return String.Join(",", {f.txtScenarioName.Text, f.txtDateString.Text, f.txtCatchText.Text, f.txtTeam1_Commander.Text, f.txtTeam2_Commander.Text,
            f.txtTeam3_Commander.Text, f.txtTeam1_Description.Text, f.txtTeam2_Description.Text, f.txtTeam3_Description.Text, CStr(f.numTeam1_Troops.Value),
            CStr(f.numTeam2_Troops.Value), CStr(f.numTeam3_Troops.Value), CStr(f.numStartLat.Value), CStr(f.numStartLng.Value), CStr(f.numStartZoom.Value)}) &
            vbLf & String.Join(vbLf, rows)
    End Function

    <Fact>
    Public Sub SavedScenarioClearsAndLoadsBackFieldForField()
        Dim f = OpenEmpty()
        FillHeader(f)
        AddRow(f, "ユニット追加", "clmLat", "35.36", "clmLng", "136.47", "clmTeamNo", "2:青", "clmDirection", "2:→", "clmMessage", "家康")
        AddRow(f, "ユニット移動", "clmMarkerIndex", "0", "clmLat", "35.37", "clmLng", "136.48")
        AddRow(f, "解説メッセージ", "clmMessage", "開戦")
        ' The form's contents are captured before saving so the reload can be checked against
        ' them.
        Dim typed = Fields(f)

        Dim file = NewPath()
        ' No thenMessage is given: a successful save is expected to show only the file dialog.
        AnswerFile(file)
        f.cmdSaveToText.PerformClick()
        Dim bytes = System.IO.File.ReadAllBytes(file)
        ' The saved file starts with the UTF-8 byte-order mark EF BB BF.
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        Dim lines = System.IO.File.ReadAllLines(file)
        ' The file holds the header plus the three events.
        Assert.Equal(4, lines.Length)
        ' The move row is expected in exactly this quoted form, with its coordinates and an empty
        ' message.
        Assert.Equal(""""",""1"",""0"",""0"",""35.37"",""136.48"",""2"",""0"",""0"","""",""""", lines(2))
        ' A save records its path as the scenario to reopen next time.
        Assert.Equal(file, Global.ObnoNo.My.MySettings.Default.LAST_EDETING_SCENARIO_PATH)

        f.cmdClearScenario.PerformClick()
        ' Clearing empties the text boxes, zeroes the numbers and leaves only the placeholder, so
        ' nothing follows the line feed.
        Assert.Equal(",,,,,,,,,0,0,0,0.0,0.0,0.0" & vbLf, Fields(f))

        AnswerFile(file)
        f.cmdLoadByText.PerformClick()
        SelectRow(f, 1)
        ' Loading restores every header field and cell as it was typed.
        Assert.Equal(typed, Fields(f))
        Assert.Equal("シナリオデータを読み込みました。", f.lblStatus.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DroppedFileLoadsAfterAskingAboutUnsavedChanges()
        Dim file = WriteScenario(Header, UnitAdd)
        Dim f = OpenEmpty()
        f.txtScenarioName.Text = "未保存"

        ' A FileDrop data object carries the path array as a file dragged from the shell would.
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {file})
        Dim enter As New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(f.SplitContainer1.Panel1, "OnDragEnter", enter)
        ' Dragging a file over the panel is expected to offer a copy.
        Assert.Equal(DragDropEffects.Copy, enter.Effect)

        ' No to the unsaved-changes question cancels the load, so the typed title stays.
        AnswerMessage(DialogResult.No)
        Raise(f.dgvList, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("未保存", f.txtScenarioName.Text)

        AnswerMessage(DialogResult.Yes)
        ' Yes, with the drop landing on the form itself, loads the file.
        Raise(f, "OnDragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("関ヶ原", f.txtScenarioName.Text)
        Assert.Equal("2:青", Cell(f, 0, "clmTeamNo"))
        ' The loaded unit-add row is expected to appear in the marker list.
        Assert.Equal(1, f.dgvCurrentMarker.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub StartReopensTheLastScenarioWhileItExists()
        Dim file = WriteScenario(Header, UnitAdd)
        ' Open stores the path in the setting before building the form, so the form loads it at
        ' start; numLat takes the header's 35.3 start latitude.
        Dim f = Open(file)
        Assert.Equal("関ヶ原", f.txtScenarioName.Text)
        Assert.Equal(35.3D, f.numLat.Value)
        f.Close()

        ' A path to no file starts the editor empty.
        f = Open(NewPath())
        Assert.Equal("", f.txtScenarioName.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PreviewWindowOpensWithTheScenarioText()
        Dim f = OpenEmpty()
        f.numStartLat.Value = 35.3D
        f.numStartLng.Value = 136.5D
        f.numStartZoom.Value = 12
        AddRow(f, "ウエイト")
        f.cmdExecTest.PerformClick()

        Dim preview = Application.OpenForms.OfType(Of Global.ObnoNo.browser).Single()
        ' The preview is expected to get the header with blank names and 0 troops, then the wait
        ' row, each line ending in CRLF.
        Assert.Equal("""""," & """""," & """35.3"",""136.5"",""12"",""""," & """"",""0"",""""," & """"",""0"",""""," & """"",""0"",""""," & """""" & vbCrLf &
                     """"",""0"",""99"",""0"",""0"",""0"",""1"",""0"",""0"","""",""""" & vbCrLf, Field(preview, "postDataString"))
        ' A second click hides the open preview rather than opening another.
        f.cmdExecTest.PerformClick()
        Assert.False(preview.Visible)
        Assert.Single(Application.OpenForms.OfType(Of Global.ObnoNo.browser))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveWithAFailedCheckShowsItsMessageAndWritesNothing()
        Dim f = OpenEmpty()
        FillHeader(f)
        f.txtScenarioName.Text = ""
        AddRow(f, "ウエイト")
        ' The setting is read first so the test can show a failed save leaves it untouched.
        Dim written = Global.ObnoNo.My.MySettings.Default.LAST_EDETING_SCENARIO_PATH

        ' The failed check raises a modal message, answered ahead of the click.
        AnswerMessage(DialogResult.OK)
        f.cmdSaveToText.PerformClick()
        Assert.Equal("データに不整合があります。：シナリオのタイトルを入力して下さい。", f.lblStatus.Text)
        Assert.Equal(written, Global.ObnoNo.My.MySettings.Default.LAST_EDETING_SCENARIO_PATH)
        Assert.True(CBool(Field(f, "isValueChanged")))
        f.Close()
    End Sub

    ''' <summary>dataCheck's message, or "" when the scenario passes.</summary>
    Private Function CheckMessage(f As Global.ObnoNo.ObnoNo, Optional isOnlyTesting As Boolean = False) As String
        Dim args As Object() = {"", isOnlyTesting}
        ' Reflection's Invoke copies ByRef results back into args, so args(0) holds the message
        ' when dataCheck returns False.
        Return If(CBool(Run(f, "dataCheck", args)), "", CStr(args(0)))
    End Function

    <Fact>
    Public Sub DataCheckRejectsEventsThatDoNotFitTheirUnits()
        Dim f = OpenEmpty()
        FillHeader(f)
        Assert.Equal("イベントを入力して下さい。", CheckMessage(f))

        AddRow(f, "ユニット追加", "clmLat", "35", "clmLng", "135")
        Dim move = AddRow(f, "ユニット移動", "clmMarkerIndex", "1", "clmLat", "35", "clmLng", "136")
        ' Row 2 refers to marker 1, but only marker 0 has been added before it.
        Assert.Equal("2行目のマーカー番号は、マーカー追加の前にマーカーイベントが設定されています。", CheckMessage(f))
        f.dgvList.Rows(move).Cells("clmMarkerIndex").Value = "0.5"
        ' 0.5 is rejected as not a whole number.
        Assert.Equal("2行目のマーカー番号は整数で入力して下さい。。", CheckMessage(f))

        ' A row inserted by 挿 has no type yet and passes.
        f.dgvList.Rows(move).Cells("clmMarkerIndex").Value = "0"
        SelectRow(f, move)
        ' The blank row goes in above the move, so the move becomes row 2 and row 1 has no type.
        f.cmdLineInsert.PerformClick()
        Assert.Equal("", CheckMessage(f))

        f.dgvList.Rows(1).Cells("clmEventType").Value = "ユニット削除"
        f.dgvList.Rows(1).Cells("clmMarkerIndex").Value = "0"
        Assert.Equal("3行目のマーカー番号：0 は、当行より前のイベントで削除されています。", CheckMessage(f))
        f.dgvList.Rows(1).Cells("clmEventType").Value = "ウエイト"

        ' A map move's zoom is read in narrow digits and kept within 0 to 19.
        Dim mapMove = AddRow(f, "地図移動", "clmLat", "35", "clmLng", "136", "clmMessage", "２０")
        Assert.StartsWith(CStr(mapMove + 1) & "行目のメッセージ欄-地図のズームレベルは", CheckMessage(f))
        f.dgvList.Rows(mapMove).Cells("clmMessage").Value = "１２"
        Assert.Equal("", CheckMessage(f))
        ' The accepted full-width １２ is written back in narrow digits.
        Assert.Equal("12", Cell(f, mapMove, "clmMessage"))

        f.txtScenarioName.Text = "Oregon"
        ' "Oregon" holds "or" only as "Or", so this match ignores case.
        Assert.Equal("シナリオのタイトルに、禁止文字「or」が使われています。", CheckMessage(f))
        f.txtScenarioName.Text = ""
        Assert.Equal("シナリオのタイトルを入力して下さい。", CheckMessage(f))
        ' With isOnlyTesting True, the missing title no longer fails the check.
        Assert.Equal("", CheckMessage(f, True))
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadRefusesMissingAndBrokenFiles()
        Dim f = OpenEmpty()
        Assert.False(CBool(Run(f, "loadScenario", NewPath())))
        Assert.Equal("シナリオファイルが見つかりません。", f.lblStatus.Text)

        ' A header with its last field cut off is refused, and the form is left empty.
        Assert.False(CBool(Run(f, "loadScenario", WriteScenario(Header.Substring(0, Header.LastIndexOf(","c))))))
        Assert.Equal("シナリオデータが破損しています。", f.lblStatus.Text)
        Assert.Equal("", f.txtScenarioName.Text)

        ' An event line with an extra field is refused, and no file name is recorded as saved.
        Assert.False(CBool(Run(f, "loadScenario", WriteScenario(Header, UnitAdd, UnitAdd & ",""x"""))))
        Assert.Equal("シナリオデータが破損しています。", f.lblStatus.Text)
        Assert.Equal("", CStr(Field(f, "savedFileName")))
        f.Close()
    End Sub

End Class
