' Test helper: presses a button as a user does and answers, in order, each modal dialog that the
' press opens, the way a user would: OK, a file name, or Cancel.
Friend Module Dialogs

    ' Presses the button and returns the titles of the dialogs that it opened.
    Friend Function Press(button As Button, ParamArray answers() As Action(Of Form)) As List(Of String)
        Return Answering(AddressOf button.PerformClick, answers)
    End Function

    ' Runs the action and returns the titles of the dialogs that opened meanwhile.
    Friend Function Answering(action As Action, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim titles As New List(Of String)
        Dim answered As New HashSet(Of Form)       ' dialogs answered and not yet hidden again
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If dialog.Modal AndAlso dialog.Visible AndAlso answered.Add(dialog) Then
                        Dim hidden As EventHandler = Nothing
                        hidden = Sub()
                                     answered.Remove(dialog)
                                     RemoveHandler dialog.VisibleChanged, hidden
                                 End Sub
                        AddHandler dialog.VisibleChanged, hidden
                        titles.Add(dialog.Text)
                        If pending.Count = 0 Then dialog.Close() Else pending.Dequeue()(dialog)
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return titles
    End Function

    Friend Sub Ok(dialog As Form)
        Descendants(dialog).OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    Friend Sub Cancel(dialog As Form)
        Descendants(dialog).OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick()
    End Sub

    ' Types the path into a file dialog's file name box and presses its Save or Open button.
    Friend Function FileName(path As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim controls = Descendants(dialog)
                   controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
               End Sub
    End Function

    ' Lets the form's timers and messages run until the condition holds or the time is up.
    Friend Function Pump(seconds As Double, Optional until As Func(Of Boolean) = Nothing) As Boolean
        Dim stopAt = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < stopAt
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return True
            Threading.Thread.Sleep(20)
        End While
        Return False
    End Function

    Private Function Descendants(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Descendants(child))
        Next
        Return all
    End Function
End Module
