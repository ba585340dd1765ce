Imports ObnoNo.Tests.Editor

Public Class EventListTests

    <Fact>
    Public Sub ChoosingEventTypesRebuildsIndicesCellStatesAndSeconds()
        ' The list starts empty, so row indices follow AddRow order; the new-row placeholder stays
        ' after them and is row 2 here.
        Dim f = OpenEmpty()
        AddRow(f, "ユニット追加")
        AddRow(f, "ユニット移動")

        ' The last row's type is chosen as a click does: in the new-row placeholder's combo editor.
        f.numLat.Value = 35D
        ' The test expects a unit-add row to take these marker-position values as its latitude and
        ' longitude.
        f.numLng.Value = 135D
        f.dgvList.CurrentCell = f.dgvList.Rows(2).Cells("clmEventType")
        ' Editing the placeholder's type cell opens the combo editor that a click would show.
        f.dgvList.BeginEdit(False)
        Dim combo = CType(f.dgvList.EditingControl, DataGridViewComboBoxEditingControl)
        combo.SelectedItem = "ユニット追加"
        ' No real mouse input runs, so the drop-down close is raised directly; DoEvents lets the
        ' queued handlers finish before the cells are read.
        Raise(combo, "OnDropDownClosed", EventArgs.Empty)
        Application.DoEvents()
        ' The new unit row is expected to take the current position, second 0, team 1, facing up
        ' and no image (--).
        Assert.Equal({"35", "135", "0", "1:赤", "0:↑", "--"}, {"clmLat", "clmLng", "clmSecond", "clmTeamNo", "clmDirection", "clmImageUrl"}.Select(Function(c) Cell(f, 2, c)))
        ' Its writable cells open an editor when entered, its fixed unit number does not.
        f.dgvList.CurrentCell = f.dgvList.Rows(2).Cells("clmSecond")
        Assert.True(f.dgvList.IsCurrentCellInEditMode)
        f.dgvList.CurrentCell = f.dgvList.Rows(2).Cells("clmMarkerIndex")
        Assert.False(f.dgvList.IsCurrentCellInEditMode)
        f.dgvList.CurrentCell = Nothing

        ' Marker indices count unit-add rows in order: row 0 gets 0, row 2 gets 1, and the move
        ' row is left blank for the user to choose.
        Assert.Equal({"0", "", "1"}, {Cell(f, 0, "clmMarkerIndex"), Cell(f, 1, "clmMarkerIndex"), Cell(f, 2, "clmMarkerIndex")})
        ' A unit-add row's own index is fixed, while a move row's index stays editable.
        Assert.True(f.dgvList.Rows(0).Cells("clmMarkerIndex").ReadOnly)
        Assert.False(f.dgvList.Rows(1).Cells("clmMarkerIndex").ReadOnly)
        ' The move row is expected to get second 2 without being typed.
        Assert.Equal({"0", "2"}, {Cell(f, 0, "clmSecond"), Cell(f, 1, "clmSecond")})
        Assert.Equal({"1:赤", "--"}, {Cell(f, 0, "clmTeamNo"), Cell(f, 1, "clmTeamNo")})
        ' A move row shows no team of its own (--) and cannot set one.
        Assert.True(f.dgvList.Rows(1).Cells("clmTeamNo").ReadOnly)

        ' A type change renumbers the units that follow it.
        f.dgvList.Rows(0).Cells("clmEventType").Value = "ウエイト"
        ' Once row 0 is a wait it holds no unit, so it shows -- and the later unit-add row drops
        ' from index 1 to 0.
        Assert.Equal({"--", "0"}, {Cell(f, 0, "clmMarkerIndex"), Cell(f, 2, "clmMarkerIndex")})
        f.Close()
    End Sub

    <Fact>
    Public Sub RowHeadersArePaintedWithRowNumbers()
        Dim f = OpenEmpty()
        AddRow(f, "ウエイト")
        ' The bitmap gives the paint handler a real Graphics to draw on off-screen.
        Using bmp As New Drawing.Bitmap(40, 20), g = Drawing.Graphics.FromImage(bmp)
            ' Row 0 and column -1 address the row header cell.
            Dim header As New DataGridViewCellPaintingEventArgs(f.dgvList, g, New Drawing.Rectangle(0, 0, 40, 20), New Drawing.Rectangle(0, 0, 40, 20),
                0, -1, DataGridViewElementStates.Visible, Nothing, Nothing, "", f.dgvList.RowHeadersDefaultCellStyle,
                New DataGridViewAdvancedBorderStyle(), DataGridViewPaintParts.All)
            Raise(f.dgvList, "OnCellPainting", header)
            ' Handled is expected to be set, which shows the form painted the header itself.
            Assert.True(header.Handled)
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub MessageEditorLoadsAndWritesBackWithinLimits()
        Dim f = OpenEmpty()
        f.txtTeam1_Description.Text = "東軍"
        ' Focusing a text box loads its text into the shared message editor.
        f.txtTeam1_Description.Focus()
        Assert.Equal("東軍", f.txtMessage.Text)

        ' Each write-back below that has to alter the text is expected to raise a modal message,
        ' so the reply is queued first.
        AnswerMessage(DialogResult.OK)
        f.txtMessage.Text = "東軍" & vbCrLf & "先鋒"
        ' The line break is dropped when the text goes back to the description.
        Assert.Equal("東軍先鋒", f.txtTeam1_Description.Text)

        AnswerMessage(DialogResult.OK)
        f.txtMessage.Text = New String("あ"c, 150)
        ' 150 characters are cut to the description's limit of 130.
        Assert.Equal(130, f.txtTeam1_Description.Text.Length)

        f.txtCatchText.Focus()
        AnswerMessage(DialogResult.OK)
        f.txtMessage.Text = New String("い"c, 50)
        ' Focus on the catch text moves the editor there: its limit is 40, and the description
        ' keeps its 130.
        Assert.Equal(40, f.txtCatchText.Text.Length)
        Assert.Equal(130, f.txtTeam1_Description.Text.Length)

        ' An event row's message goes back to that row.
        AddRow(f, "ウエイト")
        Dim row = AddRow(f, "解説メッセージ", "clmMessage", "開戦")
        ' Selecting an event row points the editor at that row's message cell.
        SelectRow(f, row)
        Assert.Equal("開戦", f.txtMessage.Text)
        f.txtMessage.Text = "開戦です"
        Assert.Equal("開戦です", Cell(f, row, "clmMessage"))
        f.Close()
    End Sub

    <Fact>
    Public Sub RowButtonsInsertDeleteAndMoveTheCurrentRow()
        Dim f = OpenEmpty()
        AddRow(f, "ユニット追加", "clmLat", "35", "clmLng", "135", "clmMessage", "家康")
        AddRow(f, "ウエイト")
        AddRow(f, "解説メッセージ", "clmMessage", "a")
        SelectRow(f, 0)
        ' Up on the first row leaves the order unchanged.
        f.cmdUp.PerformClick()
        Assert.Equal("ユニット追加", Cell(f, 0, "clmEventType"))

        ' Down swaps rows 0 and 1. The current cell follows the moved row, the editor reloads its
        ' message, and the marker list shows its one unit.
        f.cmdDown.PerformClick()
        Assert.Equal({"ウエイト", "ユニット追加"}, {Cell(f, 0, "clmEventType"), Cell(f, 1, "clmEventType")})
        Assert.Equal(1, f.dgvList.CurrentCell.RowIndex)
        Assert.Equal("家康", f.txtMessage.Text)
        Assert.Equal(1, f.dgvCurrentMarker.Rows.Count)
        ' Order is now wait, message, unit-add; further presses stop at row 2, the last data row,
        ' and never pass the placeholder.
        f.cmdDown.PerformClick()
        f.cmdDown.PerformClick()
        Assert.Equal(2, f.dgvList.CurrentCell.RowIndex)
        Assert.True(f.dgvList.Rows(3).IsNewRow)

        SelectRow(f, 1)
        ' The blank row goes in at the current position (1), and the message row moves down to 2.
        f.cmdLineInsert.PerformClick()
        Assert.Equal({"", "解説メッセージ"}, {Cell(f, 1, "clmEventType"), Cell(f, 2, "clmEventType")})

        SelectRow(f, 3)
        Assert.Equal(1, f.dgvCurrentMarker.Rows.Count)
        ' Row 3 is the only unit-add row; deleting it leaves three data rows plus the placeholder
        ' and no unit in the marker list.
        f.cmdDelete.PerformClick()
        Assert.Equal(4, f.dgvList.Rows.Count)
        Assert.Equal(0, f.dgvCurrentMarker.Rows.Count)
        ' The editor leaves the deleted row's message for the row now current, the new-row placeholder.
        Assert.Equal("", f.txtMessage.Text)

        ' The new-row placeholder is neither deleted nor moved.
        SelectRow(f, 3)
        ' Delete and up on the placeholder leave the grid as it was.
        f.cmdDelete.PerformClick()
        f.cmdUp.PerformClick()
        Assert.Equal(4, f.dgvList.Rows.Count)
        Assert.True(f.dgvList.Rows(3).IsNewRow)
        ' The earlier edits are expected to leave the unsaved-changes flag set.
        Assert.True(CBool(Field(f, "isValueChanged")))
        f.Close()
    End Sub

    Private Function Markers(f As Global.ObnoNo.ObnoNo) As String()
        ' Each marker row becomes one pipe-joined string so a whole list compares in one
        ' assertion.
        Return f.dgvCurrentMarker.Rows.Cast(Of DataGridViewRow).Select(
            Function(m) String.Join("|", m.Cells.Cast(Of DataGridViewCell).Select(Function(c) Global.ObnoNo.clsData.nullStr(c.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub MarkerListShowsTheUnitsAtTheCurrentRow()
        Dim f = OpenEmpty()
        AddRow(f, "ユニット追加", "clmLat", "35", "clmLng", "135", "clmTeamNo", "2:青", "clmDirection", "4:↓", "clmMessage", "家康")
        AddRow(f, "ユニット追加", "clmLat", "36", "clmLng", "136", "clmMessage", "三成")
        AddRow(f, "ユニット移動", "clmMarkerIndex", "0", "clmLat", "35.5", "clmLng", "137")
        AddRow(f, "ユニット削除", "clmMarkerIndex", "1")
        AddRow(f, "ユニット移動", "clmMarkerIndex", "0", "clmLat", "--", "clmLng", "--")
        AddRow(f, "ユニット移動", "clmMarkerIndex", "0", "clmLat", "36", "clmLng", "137.6")

        SelectRow(f, 1)
        ' At row 1 both units are listed as index|name|team color|lat|lng|team number|direction;
        ' the second unit keeps the defaults red, 1 and 0.
        Assert.Equal({"0|家康|青|35|135|2|4", "1|三成|赤|36|136|1|0"}, Markers(f))

        ' A move turns the unit toward it: mostly east is 2. A move with no position moves nothing.
        SelectRow(f, 4)
        ' At row 4 unit 1 was deleted at row 3, and the row-4 move with -- keeps unit 0 at
        ' 35.5,137. From 35,135 that move went 0.5 north and 2 east, more than twice as far east,
        ' giving 2.
        Assert.Equal({"0|家康|青|35.5|137|2|2"}, Markers(f))
        SelectRow(f, 2)
        ' At row 2 the deletion at row 3 has not yet happened, so both units remain.
        Assert.Equal(2, Markers(f).Length)

        ' Where neither axis is more than twice the other, the unit faces a diagonal: north-east is 1.
        SelectRow(f, 5)
        ' From 35.5,137 to 36,137.6 is 0.5 north and 0.6 east, neither more than twice the other,
        ' so the direction is 1.
        Assert.Equal({"0|家康|青|36|137.6|2|1"}, Markers(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub MarkerClickFillsTheCurrentRowsUnit()
        Dim f = OpenEmpty()
        AddRow(f, "ユニット追加", "clmLat", "35", "clmLng", "135", "clmMessage", "家康")
        ' This unit has a longitude but no latitude.
        AddRow(f, "ユニット追加", "clmLng", "136")
        Dim speech = AddRow(f, "吹き出しメッセージ")
        SelectRow(f, speech)

        ' The row's message is seeded with the unit's name.
        Raise(f.dgvCurrentMarker, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        Assert.Equal("0", Cell(f, speech, "clmMarkerIndex"))
        Assert.Equal("<strong>家康</strong><br />", Cell(f, speech, "clmMessage"))

        ' A unit with no position is refused, and a unit-add row keeps its own index.
        Raise(f.dgvCurrentMarker, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))
        Assert.Equal("0", Cell(f, speech, "clmMarkerIndex"))
        Assert.Equal("指定行の緯度・経度情報が未入力か、破損しています。", f.lblStatus.Text)
        SelectRow(f, 1)
        ' On the unit-add row, choosing unit 0 leaves that row's own index at 1.
        Raise(f.dgvCurrentMarker, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
        Assert.Equal("1", Cell(f, 1, "clmMarkerIndex"))
        f.Close()
    End Sub

End Class
