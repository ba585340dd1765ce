Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the editor window and drives it as a user would: event rows chosen and filled in the
''' grid, buttons clicked, and the modal dialogs that a click opens answered.
''' </summary>
Friend Module Editor

    Function Open(Optional lastScenario As String = "") As Global.ObnoNo.ObnoNo
        Global.ObnoNo.My.MySettings.Default.LAST_EDETING_SCENARIO_PATH = lastScenario
        Dim f As New Global.ObnoNo.ObnoNo()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Mono's grid commits a blank row when it first takes the focus; event tests start from an
    ''' empty list.
    ''' </summary>
    Function OpenEmpty() As Global.ObnoNo.ObnoNo
        Dim f = Open()
        f.dgvList.Rows.Clear()
        Return f
    End Function

    ''' <summary>
    ''' Adds a row, chooses its event type, then fills the named cells (name, value, …). No cell is
    ''' left in edit mode meanwhile: Mono writes a stale editor value back when it is left.
    ''' </summary>
    Function AddRow(f As Global.ObnoNo.ObnoNo, eventType As String, ParamArray cells() As Object) As Integer
        Dim row = f.dgvList.Rows.Add()
        f.dgvList.CurrentCell = Nothing
        f.dgvList.Rows(row).Cells("clmEventType").Value = eventType
        For i = 0 To cells.Length - 1 Step 2
            f.dgvList.Rows(row).Cells(CStr(cells(i))).Value = cells(i + 1)
        Next
        Return row
    End Function

    Function Cell(f As Global.ObnoNo.ObnoNo, row As Integer, name As String) As String
        Return Global.ObnoNo.clsData.nullStr(f.dgvList.Rows(row).Cells(name).Value)
    End Function

    Sub SelectRow(f As Global.ObnoNo.ObnoNo, row As Integer)
        f.dgvList.CurrentCell = f.dgvList.Rows(row).Cells("clmLat")
    End Sub

    ''' <summary>Calls one of the form's private members.</summary>
    Function Run(f As Object, name As String, ParamArray args() As Object) As Object
        Return f.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Function Field(f As Object, name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>Raises a control's event through its protected On… method, as the toolkit does.</summary>
    Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>Answers the next modal dialog while the caller's click waits on it.</summary>
    Sub Answer(reply As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                               If dialog Is Nothing Then Return
                               t.Dispose()
                               reply(dialog)
                           End Sub
        t.Start()
    End Sub

    Sub AnswerMessage(result As DialogResult)
        Answer(Sub(d) d.DialogResult = result)
    End Sub

    ''' <summary>
    ''' Types a path into the next file dialog and accepts it; a given thenMessage answers the message
    ''' that follows.
    ''' </summary>
    Sub AnswerFile(path As String, Optional thenMessage As DialogResult = DialogResult.None)
        Answer(Sub(d)
                   If thenMessage <> DialogResult.None Then AnswerMessage(thenMessage)
                   d.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub)
    End Sub

End Module
