' Test helpers: the form as Sub Main sets it up, and answering the modal windows it opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestUi

    ' Loads the settings and branches as Sub Main does, and shows the form on March 2026.
    Function OpenForm() As ICNegaStck
        LoadSettings()
        Dim f As New ICNegaStck
        f.Show()
        Application.DoEvents()
        f.datefm.Value = #3/1/2026#
        f.dateto.Value = #3/31/2026#
        Return f
    End Function

    ' Runs action; the first modal window that it opens is handed to answer once it has had time
    ' to take the focus, then closed if still open. Returns that window, or Nothing when none opened.
    Function WithModal(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As Form
        Dim seen As Form = Nothing, ticks As Integer = 0
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If seen Is Nothing Then seen = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(w) w.Modal)
                               If seen Is Nothing Then Exit Sub
                               ticks += 1
                               If ticks = 4 AndAlso answer IsNot Nothing Then answer(seen)
                               If ticks = 10 AndAlso Not seen.IsDisposed AndAlso seen.Visible Then seen.Close()
                           End Sub
        t.Start()
        action()
        t.Stop()
        Return seen
    End Function

    ' The text of a MsgBox window (Mono's message box keeps it in msgbox_text).
    Function MsgText(ByVal w As Form) As String
        Return w.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w)
    End Function

    ' The MsgBox text that action shows, or Nothing.
    Function MsgOf(ByVal action As Action) As String
        Dim text As String = Nothing
        WithModal(action, Sub(w) text = MsgText(w))
        Return text
    End Function

    ' The report's rows as "branch item balqty balamnt".
    Function Rows(ByVal f As ICNegaStck) As String()
        Return f.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Format("{0} {1} {2:0.##} {3:0.##}", r.Cells("BranCode").Value, r.Cells("ItemCode").Value, r.Cells("BalQty").Value, r.Cells("BalAmnt").Value)).ToArray()
    End Function

    ' Raises a control's protected On... event method, as a mouse or key would.
    Sub Raise(ByVal c As Control, ByVal onEvent As String, ByVal e As EventArgs)
        c.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub
End Module
