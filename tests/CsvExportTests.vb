Imports System.IO
Imports ObnoNo.Tests.Editor

Public Class CsvExportTests

    ''' <summary>Runs an export through its save dialog and closing message, and reads the file back.</summary>
    Private Function Export(run As Func(Of Boolean)) As String()
        ' A fresh GUID-named file in the temp folder keeps a run from reading back a file left by
        ' an earlier run.
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
        ' The reply is queued before run() because the export's save dialog is modal and blocks
        ' until the timer fills in the path; OK then closes the message that follows the write.
        AnswerFile(file, DialogResult.OK)
        Assert.True(run())
        ' The exported lines are read back as Shift_JIS.
        Return System.IO.File.ReadAllLines(file, Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    <Fact>
    Public Sub GridAndTableExportsQuoteTheirValuesAndReportSuccess()
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        grid.Columns.Add("clmMemo", "武将名")
        grid.Rows.Add("""鬼""島津")
        ' The header and the value are each wrapped in quotes, and every embedded quote is
        ' doubled, so the value "鬼"島津 comes back as """鬼""島津".
        Assert.Equal({"""武将名""", """""""鬼""""島津"""}, Export(Function() Global.ObnoNo.clsData.dgv_outCSV(grid)))

        Dim table As New DataTable()
        table.Columns.Add("memo")
        table.Rows.Add("""鬼""島津")
        Assert.Equal({"""memo""", """""""鬼""""島津"""}, Export(Function() Global.ObnoNo.clsData.dt_outCSV(table)))
    End Sub

End Class
