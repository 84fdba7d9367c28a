' Tests of what Form1 does without a CalroTo unit.
Public Class Form1Tests
    ''' <summary>
    ''' Each test gets a new Form1 from Open and loses it in Close, so text typed into one test's
    ''' form never reaches the next.
    ''' </summary>
    Private form As Form1

    <SetUp>
    Public Sub Open()
        form = New Form1()
        ' Showing the form gives it a live window, so the Press, FileName and Pump helpers can
        ' click its buttons and answer its dialogs.
        form.Show()
    End Sub

    <TearDown>
    Public Sub Close()
        form.Dispose()
    End Sub

    ''' <summary>
    ''' The GUID in "N" format is 32 hex digits with no hyphens, so each call gives a fresh file
    ''' name in the temp folder.
    ''' </summary>
    Private Shared Function TempFile(extension As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
    End Function

    <Test>
    Public Sub StartOpensMainWindowWithInstructionsAndIcon()
        ' MyApplication.Run blocks in the application's message loop, so the check runs from a
        ' timer tick inside that loop, which closes the window and lets Run return.
        Dim shown As Form1 = Nothing
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' Stopping first keeps a later tick from reaching a window already closed.
                timer.Stop()
                ' The Form1 made in Open is in OpenForms too, so it is skipped to find the one the
                ' application started.
                shown = Application.OpenForms.OfType(Of Form1)().FirstOrDefault(Function(f) f IsNot form)
                shown.Close()
            End Sub
        timer.Start()
        Call New Global.BraveVik.My.MyApplication().Run(New String() {})
        timer.Dispose()

        Assert.That(shown, [Is].Not.Null)
        Assert.That(shown.Label2.Text, Does.Contain("Press Connect"))
        Assert.That(shown.Icon.Width, [Is].EqualTo(16))
    End Sub

    <Test>
    Public Sub SaveThenOpenBringsBackAllSettings()
        ' Each value holds a comma and a space, so the round trip also shows that such characters
        ' stay inside one setting in the saved file.
        Dim boxes = {form.Setup_Source_Mail, form.Setup_Server, form.Setup_Port, form.Setup_Name,
                     form.Setup_Password, form.Access_Point_name, form.setup_point_name, form.setup_point_password}
        For i = 0 To boxes.Length - 1
            boxes(i).Text = "setting, " & i
        Next
        ' The number box picks the slot before the text is typed, so each of the 15 mail and 50
        ' SMS slots gets its own entry. For example, slot 7 of the SMS book gets the number ending
        ' in "07".
        For i = 1 To 15
            form.NumericUpDown1.Value = i
            form.MailBook.Text = "mail" & i & "@example.org"
        Next
        For i = 1 To 50
            form.NumericUpDown2.Value = i
            form.PhoneBook.Text = "+4477009000" & i.ToString("00")
        Next
        Dim path = TempFile(".ats")
        Press(form.Save_Button, FileName(path))

        ' A second, separate form is loaded, so the values it shows can only have come from the
        ' file.
        Dim other As New Form1()
        other.Show()
        Press(other.Open_Button, FileName(path))
        Dim otherBoxes = {other.Setup_Source_Mail, other.Setup_Server, other.Setup_Port, other.Setup_Name,
                          other.Setup_Password, other.Access_Point_name, other.setup_point_name, other.setup_point_password}
        For i = 0 To boxes.Length - 1
            Assert.That(otherBoxes(i).Text, [Is].EqualTo("setting, " & i))
        Next
        For i = 1 To 15
            other.NumericUpDown1.Value = i
            Assert.That(other.MailBook.Text, [Is].EqualTo("mail" & i & "@example.org"))
        Next
        For i = 1 To 50
            other.NumericUpDown2.Value = i
            Assert.That(other.PhoneBook.Text, [Is].EqualTo("+4477009000" & i.ToString("00")))
        Next
        other.Dispose()
        IO.File.Delete(path)
    End Sub

    <Test>
    Public Sub CancelledOpenChangesNothing()
        form.Setup_Server.Text = "smtp.example.org"
        form.MailBook.Text = "kept@example.org"

        ' Cancel is pressed in the open dialog, so the form must keep the server and mail book
        ' text typed above.
        Press(form.Open_Button, AddressOf Cancel)

        Assert.That(form.Setup_Server.Text, [Is].EqualTo("smtp.example.org"))
        Assert.That(form.MailBook.Text, [Is].EqualTo("kept@example.org"))
    End Sub

    <Test>
    Public Sub SaveToUnwritablePathShowsFileError()
        ' New files cannot be made under /proc, so the save fails. The save dialog is answered
        ' with the path, and the dialog that follows is answered with OK.
        Dim titles = Press(form.Save_Button, FileName("/proc/" & Guid.NewGuid().ToString("N") & ".ats"), AddressOf Ok)

        Assert.That(titles.Last(), [Is].EqualTo("File Error!"))
    End Sub

    <Test>
    Public Sub EditedUserClockKeepsItsOffset()
        form.Connect_Button.Focus()
        form.RTC.Value = DateTime.Now.AddMinutes(90)
        Dim edited = form.RTC.Value

        Assert.That(Pump(3, Function() form.RTC.Value > edited), [Is].True, "the clock did not follow the PC clock")
        Assert.That((form.RTC.Value - DateTime.Now).TotalMinutes, [Is].EqualTo(90).Within(0.05))
        Assert.That((form.DateTimePicker1.Value - DateTime.Now).TotalMinutes, [Is].EqualTo(90).Within(0.05))
    End Sub

    <Test>
    Public Sub BookNumberBoxesShowTheirSlotAndMoveTheirTwin()
        form.MailBook.Text = "one@example.org"
        form.NumericUpDown1.Value = 3
        form.MailBook.Text = "three@example.org"
        form.NumericUpDown1.Value = 1
        Assert.That(form.MailBook.Text, [Is].EqualTo("one@example.org"))
        Assert.That(form.NumericUpDown3.Value, [Is].EqualTo(1))
        form.NumericUpDown3.Value = 3
        Assert.That(form.NumericUpDown1.Value, [Is].EqualTo(3))
        Assert.That(form.MailBook.Text, [Is].EqualTo("three@example.org"))

        form.PhoneBook.Text = "+447700900001"
        form.NumericUpDown2.Value = 50
        form.PhoneBook.Text = "+447700900050"
        form.NumericUpDown2.Value = 1
        Assert.That(form.PhoneBook.Text, [Is].EqualTo("+447700900001"))
        Assert.That(form.NumericUpDown4.Value, [Is].EqualTo(1))
        form.NumericUpDown4.Value = 50
        Assert.That(form.NumericUpDown2.Value, [Is].EqualTo(50))
        Assert.That(form.PhoneBook.Text, [Is].EqualTo("+447700900050"))
    End Sub
End Class
