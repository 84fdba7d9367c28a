' Tests of what Form1 does with the CalroTo unit, run against its stand-in through stubs/with-unit
' (./check sets that up and names the stand-in's log and unplugged files in the environment).
Public Class UnitTests
    Private form As Form1
    ''' <summary>
    ''' While this file exists the unit stays silent. TearDown deletes it, and File.Delete does
    ''' nothing when the file is absent, so each test starts with the unit answering.
    ''' </summary>
    Private ReadOnly Unplugged As String = Environment.GetEnvironmentVariable("CALROTO_UNPLUGGED")

    <SetUp>
    Public Sub Open()
        ' Connect scans the serial ports: /dev/ttyS0 must be the stand-in's end, never the console.
        Assert.That(IO.File.ReadAllText("/proc/self/mountinfo"), Does.Contain(" /dev/ttyS0 "), "run through stubs/with-unit")
        ' The mount check above fails the test before any form is made.
        form = New Form1()
        form.Show()
    End Sub

    <TearDown>
    Public Sub Close()
        IO.File.Delete(Unplugged)
        form.Dispose()
    End Sub

    Private Sub Connect()
        ' A good connect opens exactly one dialog, the connection advice, answered with OK. The
        ' button then reads "Disconnect".
        Assert.That(Press(form.Connect_Button, AddressOf Ok), [Is].EqualTo({"CalroTo Connection Advice"}))
        Assert.That(form.Connect_Button.Text, [Is].EqualTo("Disconnect"))
    End Sub

    Private Function UnitButtons() As Control()
        ' These controls need a connection: tests expect all of them enabled once connected and
        ' none enabled after a disconnect.
        Return {form.Download_Button, form.DownloadLog_Button, form.Unit_Box, form.Clock_Button, form.EmailAC_Button,
                form.Access_point_button, form.emailBook_button, form.SMSBook_button}
    End Function

    Private Function Unique(name As String) As String
        ' The unit keeps settings and books in memory for its whole run, so eight hex digits of a
        ' new GUID are added to each value. That way a value left by an earlier test cannot pass
        ' as the one just sent.
        Return name & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    <Test>
    Public Sub ConnectReadsAllTheUnitHolds()
        Connect()
        form.Setup_Server.Text = Unique("smtp.")
        form.Access_Point_name.Text = Unique("apn.")
        form.NumericUpDown1.Value = 15
        form.MailBook.Text = Unique("last@")
        form.NumericUpDown2.Value = 50
        form.PhoneBook.Text = Unique("+44")
        ' Press with no answers closes any dialog the press opens. Slots 15 and 50 are the last
        ' ones the unit accepts, which tests the ends of both books.
        Press(form.EmailAC_Button)
        Press(form.Access_point_button)
        Press(form.emailBook_button)
        Press(form.SMSBook_button)
        ' Pressing Connect while connected disconnects. Connecting again must then fill the unit
        ' column by reading the unit, not from what the form last sent.
        Press(form.Connect_Button)

        Connect()

        Assert.That(UnitButtons().All(Function(c) c.Enabled), [Is].True)
        Assert.That(form.Unit_Server.Text, [Is].EqualTo(form.Setup_Server.Text))
        Assert.That(form.unit_access_point_name.Text, [Is].EqualTo(form.Access_Point_name.Text))
        ' The unit sends its clock as HHmmssddMMyy, and the form shows it as two-digit groups
        ' split by colons and slashes.
        Assert.That(form.Unit_time.Text, Does.Match("^\d\d:\d\d:\d\d$"))
        Assert.That(form.Unit_date.Text, Does.Match("^\d\d/\d\d/\d\d$"))
        form.NumericUpDown3.Value = 15
        Assert.That(form.UnitMailBook.Text, [Is].EqualTo(form.MailBook.Text))
        form.NumericUpDown4.Value = 50
        Assert.That(form.UnitPhoneBook.Text, [Is].EqualTo(form.PhoneBook.Text))
    End Sub

    <Test>
    Public Sub UnitClockIsPolledEachTick()
        Connect()
        Dim first = form.Unit_time.Text

        ' Unit_time must change within 3 seconds, which only happens if the form asks the unit for
        ' its clock again.
        Assert.That(Pump(3, Function() form.Unit_time.Text <> first), [Is].True)
    End Sub

    <Test>
    Public Sub DisconnectClearsUnitColumnAndDisablesUnitButtons()
        Connect()
        form.Setup_Name.Text = Unique("user")
        Press(form.EmailAC_Button)
        Assert.That(form.Unit_Name.Text, [Is].EqualTo(form.Setup_Name.Text))

        ' An empty title list means the disconnect opens no dialog.
        Assert.That(Press(form.Connect_Button), [Is].Empty)

        Assert.That(form.Connect_Button.Text, [Is].EqualTo("Connect"))
        Assert.That(form.Unit_Name.Text, [Is].Empty)
        Assert.That(UnitButtons().Any(Function(c) c.Enabled), [Is].False)
    End Sub

    <Test>
    Public Sub UpdateClockSetsTheUnitClock()
        Connect()
        ' Both pickers are set to the same moment, so the check does not depend on which one the
        ' form sends. The unit keeps the sent time as an offset from its own clock and reports it
        ' back straight away.
        form.DateTimePicker1.Value = New DateTime(2031, 3, 4, 5, 6, 7)
        form.RTC.Value = New DateTime(2031, 3, 4, 5, 6, 7)

        Assert.That(Press(form.Clock_Button), [Is].Empty)

        Assert.That(form.Unit_time.Text, [Is].EqualTo("05:06:07"))
        Assert.That(form.Unit_date.Text, [Is].EqualTo("04/03/31"))
    End Sub

    <Test>
    Public Sub UpdateEmailAccountSendsAllFiveValues()
        Connect()
        Dim boxes = {form.Setup_Source_Mail, form.Setup_Server, form.Setup_Port, form.Setup_Name, form.Setup_Password}
        For Each box In boxes
            ' Each box gets its own value, so a value sent to the wrong letter shows up as a
            ' mismatch.
            box.Text = Unique(box.Name)
        Next

        Assert.That(Press(form.EmailAC_Button), [Is].Empty)

        Dim unit = {form.Unit_Source_Mail, form.Unit_Server, form.Unit_Port, form.Unit_Name, form.Unit_Password}
        ' The unit boxes are listed in the same order as the setup boxes, so the lists match only
        ' if each value is in its own place.
        Assert.That(unit.Select(Function(box) box.Text), [Is].EqualTo(boxes.Select(Function(box) box.Text)))
    End Sub

    <Test>
    Public Sub UpdateAccessPointSendsAllThreeValues()
        Connect()
        Dim boxes = {form.Access_Point_name, form.setup_point_name, form.setup_point_password}
        For Each box In boxes
            box.Text = Unique(box.Name)
        Next

        Assert.That(Press(form.Access_point_button), [Is].Empty)

        Dim unit = {form.unit_access_point_name, form.unit_point_name, form.Unit_point_password}
        Assert.That(unit.Select(Function(box) box.Text), [Is].EqualTo(boxes.Select(Function(box) box.Text)))
    End Sub

    ' Fills every slot of a book through its number box, sends the book and checks each slot of
    ' the unit's book.
    Private Sub SendBook(slots As Integer, number As NumericUpDown, entry As TextBox, button As Button,
                         unitNumber As NumericUpDown, unitEntry As TextBox)
        Connect()
        ' Each slot's entry is unique, so sending to the wrong index shows up as a mismatch in the
        ' readback loop.
        Dim entries = Enumerable.Range(1, slots).Select(Function(i) Unique("entry" & i & "-")).ToList()
        For i = 1 To slots
            number.Value = i
            entry.Text = entries(i - 1)
        Next

        Assert.That(Press(button), [Is].Empty)

        For i = 1 To slots
            unitNumber.Value = i
            Assert.That(unitEntry.Text, [Is].EqualTo(entries(i - 1)))
        Next
    End Sub

    <Test>
    Public Sub UpdateMailBookSendsAllFifteenEntries()
        ' The unit's mail book has slots 1 to 15, and any index past 15 gets the refusal "?".
        SendBook(15, form.NumericUpDown1, form.MailBook, form.emailBook_button, form.NumericUpDown3, form.UnitMailBook)
    End Sub

    <Test>
    Public Sub UpdateSmsBookSendsAllFiftyEntries()
        ' The unit's SMS book has slots 1 to 50.
        SendBook(50, form.NumericUpDown2, form.PhoneBook, form.SMSBook_button, form.NumericUpDown4, form.UnitPhoneBook)
    End Sub

    ' Writes lines into the stand-in's log file, downloads it with the button and checks that the
    ' saved file holds exactly those lines.
    Private Sub Download(button As Button, logVariable As String)
        ' The unit rereads the log file at each request, so it can be written before connecting.
        ' The unit sends each line ending in LF between two framed replies. The saved file must
        ' therefore hold just these lines, each ending in LF, with no frame markers.
        Dim lines = {Unique("12:00 sensor "), Unique("12:05 sensor "), Unique("12:10 sensor ")}
        IO.File.WriteAllLines(Environment.GetEnvironmentVariable(logVariable), lines)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Unique("log") & ".txt")
        Connect()

        ' Only the save dialog may open, answered with the path.
        Assert.That(Press(button, FileName(path)).Count, [Is].EqualTo(1))

        Assert.That(IO.File.ReadAllText(path), [Is].EqualTo(String.Concat(lines.Select(Function(line) line & vbLf))))
        IO.File.Delete(path)
    End Sub

    <Test>
    Public Sub DownloadDataLogSavesTheUnitsLogLines()
        Download(form.Download_Button, "CALROTO_DATA_LOG")
    End Sub

    <Test>
    Public Sub DownloadAlertsLogSavesTheUnitsAlertLines()
        Download(form.DownloadLog_Button, "CALROTO_ALERTS_LOG")
    End Sub

    <Test>
    Public Sub DownloadToUnwritablePathShowsFileErrorAndKeepsPolling()
        Connect()

        ' After the save fails, the unit clock must keep changing and the form must stay
        ' connected, so the failed download does not end polling.
        Dim titles = Press(form.Download_Button, FileName("/proc/" & Unique("log") & ".txt"), AddressOf Ok)

        Assert.That(titles.Last(), [Is].EqualTo("File Error!"))
        Dim shown = form.Unit_time.Text
        Assert.That(Pump(3, Function() form.Unit_time.Text <> shown), [Is].True, "the unit clock is no longer polled")
        Assert.That(form.Connect_Button.Text, [Is].EqualTo("Disconnect"))
    End Sub

    <Test>
    Public Sub ConnectWithUnitUnpluggedSaysNotFound()
        ' With the file present the unit ignores every frame, so the connect attempt shows the
        ' advice and then "CalroTo Not Found", each answered with OK.
        IO.File.WriteAllText(Unplugged, "")

        Dim titles = Press(form.Connect_Button, AddressOf Ok, AddressOf Ok)

        Assert.That(titles, [Is].EqualTo({"CalroTo Connection Advice", "CalroTo Not Found"}))
        Assert.That(form.Connect_Button.Text, [Is].EqualTo("Connect"))
        Assert.That(UnitButtons().Any(Function(c) c.Enabled), [Is].False)
    End Sub

    <Test>
    Public Sub UnitUnpluggedWhileConnectedGivesCommsErrorThenReset()
        Connect()
        IO.File.WriteAllText(Unplugged, "")

        ' Pump runs the form for up to 6 seconds, until it falls back to "Connect". The one dialog
        ' expected meanwhile is the communications error.
        Dim titles = Answering(Sub() Pump(6, Function() form.Connect_Button.Text = "Connect"), AddressOf Ok)

        Assert.That(titles, [Is].EqualTo({"Communications Error!"}))
        ' Up to 3 more seconds are allowed for the unit buttons to be disabled and the unit column
        ' to be emptied.
        Assert.That(Pump(3, Function() Not form.Clock_Button.Enabled), [Is].True)
        Assert.That(UnitButtons().Any(Function(c) c.Enabled), [Is].False)
        Assert.That(form.Unit_Source_Mail.Text, [Is].Empty)
    End Sub
End Class
