' Forms and the working directory are shared by the tests, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestSupport

    ' Pumps the form's messages until the condition holds, for 10 seconds at most.
    Friend Sub WaitFor(cond As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(10)
        While Not cond() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(cond())
    End Sub

    ' Reads a file that the program or the wrench stand-in may be writing at the same moment.
    Friend Function ReadShared(path As String) As String
        Using r As New StreamReader(New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return r.ReadToEnd()
        End Using
    End Function

    ' Selects the page of tabs that holds c, as the user finds it.
    Friend Sub SelectPageOf(tabs As TabControl, c As Control)
        tabs.SelectedTab = tabs.TabPages.Cast(Of TabPage).Single(Function(p) p.Contains(c))
    End Sub

    ' A click on a grid cell as Mono delivers it (CellClick is raised before the selection moves); the
    ' dialog of type T that it opens is handled by answer.
    Friend Sub ClickCell(Of T As Form)(grid As DataGridView, column As String, row As Integer, answer As Action(Of T))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub() Application.OpenForms.OfType(Of T)().ToList().ForEach(answer)
        tm.Start()
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(column).Index, row)})
        tm.Dispose()
    End Sub

    ' A started timer that answers modal boxes with their default button (Yes / OK), keeping message
    ' texts in seen (Mono's MessageBoxForm holds it in msgbox_text); a file dialog takes fileAnswer.
    Friend Function AnswerBoxes(Optional seen As List(Of String) = Nothing, Optional fileAnswer As Func(Of String) = Nothing) As Timer
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.AcceptButton IsNot Nothing).ToList()
                                        If seen IsNot Nothing AndAlso m.GetType().Name = "MessageBoxForm" Then seen.Add(m.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(m))
                                        If fileAnswer IsNot Nothing AndAlso m.GetType().Name = "DialogForm" Then m.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileAnswer()
                                        m.AcceptButton.PerformClick()
                                    Next
                                End Sub
        answer.Start()
        Return answer
    End Function

End Module
