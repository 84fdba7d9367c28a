Public Class Form1
    '
    ' CalroTo PC Setup
    '
    Dim dt As DateTime                  ' Date & Time values for RTC
    Dim busy As Integer                 ' Busy flag (1 = comms in progress)
    Dim length As Integer
    Dim resp As String                  ' Response Character Stream

    Dim d As DateTime                   ' Date value for RTC
    Dim t As DateTime                   ' Time Value for RTC

    Dim hours As Byte                   ' Hours field for RTC update
    Dim minutes As Byte                 ' Minutes field for RTC update
    Dim seconds As Byte                 ' Seconds field for RTC update
    Dim day As Byte                     ' Day field for RTC update
    Dim month As Byte                   ' Month field for RTC update
    Dim year As Byte                    ' Year field for RTC update

    Dim CommsValid As Integer           ' Comms Valid Flag (1 = Comms Valid; 0 = Comms not Valid)

    ''' <summary>
    ''' Index 0 is never used. Slots 1 to 15 match NumericUpDown1 and NumericUpDown3 (minimum 1,
    ''' maximum 15), whose Decimal Value is used directly as the index.
    ''' </summary>
    Dim NewMail(15) As String           ' New Mail Addresses
    Dim UnitMail(15) As String          ' Unit Mail Addresses

    ''' <summary>
    ''' Slots 1 to 50 match NumericUpDown2 and NumericUpDown4, and index 0 is never used.
    ''' </summary>
    Dim UnitPhone(50) As String          ' Unit Phone Numbers
    Dim TimeOffset As TimeSpan          ' Time difference between PC & User Clock Setting Controls

    Dim CharX As String                 ' Character X for Data Byte value
    Dim CharY As String                 ' Character Y for Data Byte value
    Dim CRC As Single                   ' CRC value 
    Dim CHK As Byte                     ' Byte Checksum value
    Dim XX As Integer                   ' Array loop counter
    Dim YY As Integer                   ' Array loop counter

    Dim Filename As String              ' File name & path for saving data to a file
    Dim counter As Integer              ' Counter for delay on updating of Clock Control
    Dim Data_in As Byte                 ' Data In byte value

    Dim H1 As Integer                   ' Hour Digit 1 (1st digit)
    Dim H2 As Integer                   ' Hour Digit 2 (2nd digit)
    Dim M1 As Integer                   ' Minutes Digit 1 (1st digit)
    Dim M2 As Integer                   ' Minutes Digit 2 (2nd digit)
    Dim S1 As Integer                   ' Seconds Digit 1 (1st digit)
    Dim S2 As Integer                   ' Seconds Digit 2 (2nd digit)
    Dim DD1 As Integer                  ' Day Digit 1 (1st digit)
    Dim DD2 As Integer                  ' Day Digit 2 (2nd digit)
    Dim MM1 As Integer                  ' Month Digit 1 (1st digit)
    Dim MM2 As Integer                  ' Month Digit 2 (2nd digit)
    Dim Y1 As Integer                   ' Year Digit 1 (1st digit)
    Dim Y2 As Integer                   ' Year Digit 2 (2nd digit)

    Dim cmd As String                   ' Command string for comms with CalroTo Unit
    ''' <summary>
    ''' Uses the same 1 to 50 layout as UnitPhone and is edited through PhoneBook.
    ''' </summary>
    Dim NewPhone(50) As String            ' New SMS Numbers

    Public Sub New()
        InitializeComponent()
        ' Clock_Button_Click is attached here rather than through Handles. Adding Handles
        ' Clock_Button.Click as well would run it twice per click.
        AddHandler Clock_Button.Click, AddressOf Clock_Button_Click
    End Sub

    '
    ' Check for any comms exceptions
    '
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any error in the tick, including one raised out of req_time, is skipped and execution
        ' carries on with the next statement.
        On Error Resume Next
        '
        ' Check status of CommsValid Flag and if error i.e. 0 then re-set busy flag to "0"
        '
        If CommsValid = 0 Then
            ' With comms invalid nothing can be in progress, so busy is cleared and a stale 1
            ' cannot stop the tick.
            busy = 0
        End If
        '
        ' If busy then exit Timer Tick sub routine
        '
        If busy = 1 Then
            ' While another routine is using SerialPort1, the tick must not start req_time, or its
            ' command and reply would mix with that exchange.
            Exit Sub
        End If

        If CommsValid = 1 Then
            req_time()
        End If
        '
        ' If comms not valid then reset the controls
        '
        If CommsValid = 0 Then
            ' This runs on every tick while disconnected. The port is closed, the unit boxes
            ' cleared and the unit controls disabled again once per second (Timer1.Interval is
            ' 1000 ms).
            Connect_Button.Text = "Connect"
            SerialPort1.Close()
            clear_all_boxes()
            Download_Button.Enabled = 0
            DownloadLog_Button.Enabled = 0
            Unit_Box.Enabled = 0
            Clock_Button.Enabled = 0
            EmailAC_Button.Enabled = 0
            Access_point_button.Enabled = 0
            emailBook_button.Enabled = 0
            SMSBook_button.Enabled = 0
            Refresh()


        End If
        ' counter counts ticks only while a clock control has focus, and any other focus restarts
        ' it.
        If RTC.Focused = 0 And DateTimePicker1.Focused = 0 Then
            counter = 0
        End If

        If RTC.Focused Or DateTimePicker1.Focused Then
            counter = counter + 1
            ' After more than 3 ticks of focus with no value change (about 4 seconds), focus is
            ' moved away so the display resumes following the PC clock plus TimeOffset.
            If counter > 3 Then
                Connect_Button.Focus()
            End If
            ' While a clock control has focus, its value is left alone so the user's edit is not
            ' overwritten.
            Exit Sub
        End If
        ' Example: if the user set 10:30 when the PC read 10:00, TimeOffset is +30 minutes and
        ' both controls keep showing PC time plus 30 minutes. These assignments raise the
        ' ValueChanged handlers, which recompute TimeOffset against a fresh Now and reset counter.
        RTC.Value = DateTime.Now() + TimeOffset
        DateTimePicker1.Value = DateTime.Now() + TimeOffset
        counter = 0

    End Sub
    '
    ' Request Clock Time & Date from CalroTo Unit
    '
    Private Sub req_time()
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        On Error GoTo WARNING_MESSAGE
        '
        ' Set busy flag for main Timer_1 set
        '
        busy = 1
        '
        ' Send request for Clock Time & Date
        '
        cmd = Chr(2) + "T"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "T" Then
            GoTo WARNING_MESSAGE
        End If

        ' The clock value is HHMMSSDDMMYY, shown as HH:MM:SS and DD/MM/YY.
        resp = resp.Substring(2, resp.Length - 5)
        Unit_time.Text = resp.Substring(0, 2) & ":" & resp.Substring(2, 2) & ":" & resp.Substring(4, 2)
        Unit_date.Text = resp.Substring(6, 2) & "/" & resp.Substring(8, 2) & "/" & resp.Substring(10, 2)

        busy = 0                                                ' Reset busy flag for Timer1-set
        On Error Resume Next
        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:
        On Error Resume Next

        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' Request Email Account Settings from CalroTo Unit
    '
    Private Sub req_acc()
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        On Error GoTo WARNING_MESSAGE
        '
        ' Set busy flag for main Timer_1 set
        '
        busy = 1
        '
        ' Send request for Email Account Details
        ' 
        cmd = Chr(2) + "A"
        Call PC_APPEND_CHK()
        '-----------------------------------------------------------------------------------------
        '
        ' Request source e.mail address from CalroTo unit
        '
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        ' ReadLine returns the text up to the port's NewLine (LF unless changed), without the LF
        ' itself, and blocks until it arrives or the read times out.
        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        ' resp(1) is the letter after the leading character. A reply of fewer than 2 characters
        ' raises an error here, which also ends in WARNING_MESSAGE.
        If resp(1) <> "A" Then
            GoTo WARNING_MESSAGE
        End If

        ' Drops the first two characters (Chr(2) and the echoed letter) and the last three.
        ' Example: an 8-character reply made of Chr(2), "Aabc" and three trailing characters gives
        ' Substring(2, 3) = "abc". A reply shorter than 5 characters raises an error, which jumps
        ' to WARNING_MESSAGE.
        Unit_Source_Mail.Text = (resp.Substring(2, resp.Length - 5))
        '-----------------------------------------------------------------------------------------
        '
        ' Request source server name from CalroTo unit
        '
        cmd = Chr(2) + "B"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "B" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Server.Text = (resp.Substring(2, resp.Length - 5))
        '-----------------------------------------------------------------------------------------
        ' Request source server port from CalroTo unit
        '
        cmd = Chr(2) + "C"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "C" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Port.Text = (resp.Substring(2, resp.Length - 5))

        '-----------------------------------------------------------------------------------------
        ' Request email Account Name From CalroTo Unit Register
        '
        cmd = Chr(2) + "D"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "D" Then
            GoTo WARNING_MESSAGE
        End If
        Unit_Name.Text = (resp.Substring(2, resp.Length - 5))

        '-----------------------------------------------------------------------------------------
        ' Request email Account Password from CalroTo Unit Register
        '
        cmd = Chr(2) + "E"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "E" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Password.Text = (resp.Substring(2, resp.Length - 5))

        busy = 0                                                ' Reset busy flag for Timer1-set
        On Error Resume Next
        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:
        On Error Resume Next

        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        ' Clearing CommsValid makes the next Timer1 tick disable the unit controls and clear the
        ' unit boxes. This handler itself only closes the port and resets the button text.
        CommsValid = 0                                          ' Indicates a comms error
        ' busy is cleared before the modal dialog because Timer1 keeps ticking while ShowDialog
        ' runs its message loop. That tick then performs the reset.
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' Request Internet Access Point Settings from CalroTo Unit
    '
    Private Sub req_point()
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        On Error GoTo WARNING_MESSAGE
        '
        ' Set busy flag for main Timer_1 set
        '
        busy = 1
        '
        ' Send request for Access Point Name
        ' 
        cmd = Chr(2) + "X"
        Call PC_APPEND_CHK()
        '-----------------------------------------------------------------------------------------
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "X" Then
            GoTo WARNING_MESSAGE
        End If

        unit_access_point_name.Text = (resp.Substring(2, resp.Length - 5))
        '-----------------------------------------------------------------------------------------
        ' Request Access Point User Name
        '
        cmd = Chr(2) + "Y"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "Y" Then
            GoTo WARNING_MESSAGE
        End If

        unit_point_name.Text = (resp.Substring(2, resp.Length - 5))
        '-----------------------------------------------------------------------------------------
        ' Request Access Point Password
        '
        cmd = Chr(2) + "Z"
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "Z" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_point_password.Text = (resp.Substring(2, resp.Length - 5))

        busy = 0                                                ' Reset busy flag for Timer1-set
        On Error Resume Next
        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:
        On Error Resume Next

        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' Request Email Account Address Book Settings from CalroTo Unit
    '
    Private Sub req_mail()
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1
        On Error GoTo WARNING_MESSAGE

        ' Makes one round trip per slot, in index order. A bad reply at any index abandons the
        ' remaining slots, so earlier slots are filled and later ones keep their old values.
        For XX = 1 To 15
            ' Format "00" always gives two digits, 01 to 15, which fill exactly the two characters
            ' the reply parsing skips.
            cmd = Chr(2) + "F" + Format(XX, "00")                   ' Setup Command String

            Call PC_APPEND_CHK()

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Write(cmd)                          ' Output email string data

            resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

            If resp(1) <> "F" Then
                GoTo WARNING_MESSAGE
            End If

            ' Book replies carry a two-digit index after the letter, so four leading characters
            ' are dropped instead of two. Example: Chr(2), "F01abc" and three trailing characters
            ' (10 in all) give Substring(4, 3) = "abc".
            UnitMail(XX) = resp.Substring(4, resp.Length - 7)

        Next

        On Error Resume Next
        ' Moving to 2 and back to 1 forces a ValueChanged even when the control already shows 1,
        ' so UnitMailBook is refilled with the newly read entry 1. NumericUpDown raises
        ' ValueChanged only when the value actually changes.
        NumericUpDown3.Value = 2
        NumericUpDown3.Value = 1

        busy = 0

        Exit Sub        ' Successful so exit this sub routine

WARNING_MESSAGE:

        On Error Resume Next
            Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning
    End Sub

    '
    ' Request SMS Number Book Settings from CalroTo Unit
    '
    Private Sub req_sms()
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1


        On Error GoTo WARNING_MESSAGE

        ' Makes one round trip per slot for all 50 SMS entries. A bad reply at any index abandons
        ' the remaining slots.
        For XX = 1 To 50
            cmd = Chr(2) + "G" + Format(XX, "00")                   ' Setup Command String

            Call PC_APPEND_CHK()

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Write(cmd)                          ' Output SMS string data

            resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

            If resp(1) <> "G" Then
                GoTo WARNING_MESSAGE
            End If

            UnitPhone(XX) = resp.Substring(4, resp.Length - 7)
        Next

        On Error Resume Next
        ' Uses the same 2-then-1 step as the mail book, so UnitPhoneBook shows the newly read
        ' entry 1.
        NumericUpDown4.Value = 2
        NumericUpDown4.Value = 1

        busy = 0
        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:

        On Error Resume Next
            Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning


    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Value has already changed when this runs. Setting MailBook.Text therefore fires
        ' MailBook_TextChanged, which writes the same text back into the slot just selected and
        ' leaves it unchanged.
        MailBook.Text = NewMail(NumericUpDown1.Value)
        MailBook.Focus()

        ' NumericUpDown1 and NumericUpDown3 copy each other. The loop stops because assigning a
        ' control the value it already holds raises no further ValueChanged.
        NumericUpDown3.Value = NumericUpDown1.Value
    End Sub

    Private Sub MaskedTextBox2_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub MailBook_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailBook.TextChanged
        ' Every keystroke in MailBook is stored straight into NewMail at the current index. There
        ' is no separate commit step.
        NewMail(NumericUpDown1.Value) = MailBook.Text
    End Sub

    Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged

        ' The unit-side index mirrors the user-side one, so both columns always show the same slot
        ' number.
        NumericUpDown1.Value = NumericUpDown3.Value
    
        UnitMailBook.Text = UnitMail(NumericUpDown3.Value)

    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        PhoneBook.Text = NewPhone(NumericUpDown2.Value)
        PhoneBook.Focus()
        NumericUpDown4.Value = NumericUpDown2.Value


    End Sub

    Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
        NumericUpDown2.Value = NumericUpDown4.Value
        UnitPhoneBook.Text = UnitPhone(NumericUpDown4.Value)

    End Sub

    Private Sub RTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTC.ValueChanged

        ' RTC shows only the time and DateTimePicker1 only the date, but both hold a full
        ' DateTime. Either one sets the single shared TimeOffset, and the last edit wins.
        ' Resetting counter restarts the 4-second edit window.
        TimeOffset = RTC.Value - DateTime.Now()
        counter = 0
    End Sub

    Private Sub PhoneBook_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PhoneBook.TextChanged
        ' Every keystroke in PhoneBook goes straight into NewPhone at the current NumericUpDown2
        ' index.
        NewPhone(NumericUpDown2.Value) = PhoneBook.Text
    End Sub

    Private Sub UnitMailBook_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitMailBook.TextChanged

    End Sub

    Private Sub UnitPhoneBook_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitPhoneBook.TextChanged

    End Sub

    Private Sub Connect_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connect_Button.Click

        ' When connected, the button disconnects: the port is closed and the unit controls
        ' disabled here at once rather than on the next tick.
        If CommsValid = 1 Then
            Connect_Button.Text = "Connect"
            SerialPort1.Close()
            clear_all_boxes()
            Download_Button.Enabled = 0
            DownloadLog_Button.Enabled = 0
            Unit_Box.Enabled = 0
            Clock_Button.Enabled = 0
            EmailAC_Button.Enabled = 0
            Access_point_button.Enabled = 0
            emailBook_button.Enabled = 0
            SMSBook_button.Enabled = 0
            Refresh()
            CommsValid = 0

        Else
            Beep()
            WarningBox.Text = "CalroTo Connection Advice"
            WarningBox.Label1.Text = "Ensure the CalroTo unit is in PC mode by" _
                & vbCrLf & "holding the test button down until the green LED lights" & _
                vbCrLf & vbCrLf & _
                "The green LED should then continue to flash" & vbCrLf &
                "to indicate PC mode is active"
            WarningBox.ShowDialog()
            setup_comms()
            ' The unit controls are enabled only when CommsValid is 1 after setup_comms.
            If CommsValid = 0 Then Exit Sub

            Connect_Button.Text = "Disconnect"
            ' Enabled takes a Boolean, so 1 converts to True and 0 to False.
            Download_Button.Enabled = 1
            DownloadLog_Button.Enabled = 1
            Unit_Box.Enabled = 1
            Clock_Button.Enabled = 1
            EmailAC_Button.Enabled = 1
            Access_point_button.Enabled = 1
            emailBook_button.Enabled = 1
            SMSBook_button.Enabled = 1
        End If

    End Sub
    '
    ' Find the CalroTo Unit on a Serial Port & Read its Settings
    '
    Private Sub setup_comms()
        ' A port that does not open or answer is closed and skipped without a dialog.
        On Error Resume Next
        Cursor = Cursors.WaitCursor                             ' Update status of cursor
        CommsValid = 0
        ' Without a read timeout ReadLine would wait forever on a silent port.
        SerialPort1.ReadTimeout = SerialPort1.WriteTimeout
        '
        ' Try each serial port in turn until one answers a clock request from the CalroTo unit
        '
        For Each PortName As String In System.IO.Ports.SerialPort.GetPortNames()
            SerialPort1.Close()
            Err.Clear()
            resp = ""
            SerialPort1.PortName = PortName
            SerialPort1.Open()

            cmd = Chr(2) + "T"
            Call PC_APPEND_CHK()

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Write(cmd)                              ' Output command string

            resp = SerialPort1.ReadLine()                       ' Read response from CalroTo Unit

            If Err.Number = 0 And resp.StartsWith(Chr(2) + "T") Then
                CommsValid = 1                                  ' CalroTo unit found on this port
                Exit For
            End If
        Next

        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        If CommsValid = 0 Then
            SerialPort1.Close()                                 ' No CalroTo unit so close the port

            WarningBox.Text = "CalroTo Not Found"
            WarningBox.Label1.Text = "The CalroTo unit did not answer on any serial port" & vbCrLf & _
                vbCrLf & "Please check the serial cable and that the unit" & vbCrLf & _
                "is in PC mode (green LED flashing)"
            Beep()
            WarningBox.ShowDialog()                             ' Display unit not found warning
            Exit Sub
        End If
        '
        ' Read all the CalroTo unit holds into the CalroTo Unit Settings column
        '
        req_time()
        req_acc()
        req_point()
        req_mail()
        req_sms()
    End Sub
    '
    ' Clear the Unit Value Text Boxes
    Private Sub clear_all_boxes()

        ' Only unit-side values are cleared. NewMail, NewPhone and the user settings boxes keep
        ' what the user entered.
        Unit_Source_Mail.Text = ""
        Unit_Server.Text = ""
        Unit_Port.Text = ""
        Unit_Name.Text = ""
        Unit_Password.Text = ""

        For XX = 1 To 15 Step 1
            UnitMail(XX) = ""
        Next

        For XX = 1 To 50 Step 1
            UnitPhone(XX) = ""
        Next

        UnitPhoneBook.Text = ""
        UnitMailBook.Text = ""
    End Sub
    '
    ' Save User Data to a File
    '
    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        On Error GoTo WARNING_MESSAGE
        '
        ' Initialise filename to blank
        SaveFileDialog1.FileName = ""
        '
        ' Set the filters and titles for the File Dialog box
        '
        SaveFileDialog1.Title = "Save User Settings & Phonebooks to a File"
        SaveFileDialog1.Filter = "CalroTo Setup Files (*.ats)|*.ats"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "CalroTo Setup Files (*.ats)|*.ats"
        SaveFileDialog1.FilterIndex = 2

        ' Cancel ends here before busy is set, so nothing needs resetting.
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then Exit Sub
        Filename = SaveFileDialog1.FileName

        '
        ' Set the busy flag so that other timers are disabled during the data dump
        '
        busy = 1
        '
        ' Open the file for writing
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write)
        Refresh()
        '
        ' User settings to a file
        '
        On Error Resume Next

        ' The file is a fixed sequence of 73 unlabeled lines: five email account values, three
        ' access point values, 15 mail entries and then 50 phone entries. Open_Button_Click reads
        ' them back by position, so any change to this order or count must be made in both places.
        Print(1, Setup_Source_Mail.Text)                                            ' Print line of Setup_Source_Mail to the file
        Print(1, vbCrLf)
        Print(1, Setup_Server.Text)                                                 ' Print line of Setup_Server to the file
        Print(1, vbCrLf)
        Print(1, Setup_Port.Text)                                                   ' Print line of Setup_Port to the file
        Print(1, vbCrLf)
        Print(1, Setup_Name.Text)                                                   ' Print line of Setup_Name to the file
        Print(1, vbCrLf)
        Print(1, Setup_Password.Text)                                               ' Print line of Setup_Password to the file
        Print(1, vbCrLf)
        Print(1, Access_Point_name.Text)
        Print(1, vbCrLf)
        Print(1, setup_point_name.Text)
        Print(1, vbCrLf)
        Print(1, setup_point_password.Text)
        Print(1, vbCrLf)

        For XX = 1 To 15 Step 1
            Print(1, NewMail(XX))                                                   ' Print line of NewMail(.) to the file
            Print(1, vbCrLf)

        Next

        For XX = 1 To 50 Step 1
            Print(1, NewPhone(XX))                                                  ' Print line of NewPhone(.) to the file
            Print(1, vbCrLf)
        Next

        FileClose(1)
        If Err.Number <> 0 Then GoTo WARNING_MESSAGE                                ' A failed write or close leaves the file incomplete
        busy = 0

        Exit Sub

WARNING_MESSAGE:
        '---------------------------------------------------
        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        Beep()
        File_Open_Error.ShowDialog()                            ' Display file error warning

        busy = 0                                                ' Reset busy flag
    End Sub
    '
    ' Open File
    '
    Private Sub Open_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Button.Click
        On Error GoTo WARNING_MESSAGE
        '
        ' Initialise filename to blank
        OpenFileDialog1.FileName = ""
        '
        ' Set the filters and titles for the File Dialog 
        ' box
        '
        OpenFileDialog1.Title = "Open User Settings & Phonebook File"
        OpenFileDialog1.Filter = "CalroTo Setup Files (*.ats)|*.ats"
        OpenFileDialog1.FilterIndex = 2

        OpenFileDialog1.ShowDialog()
        '
        ' If the file Dialog returns a blank meaning 
        ' the user has pressed "cancel" then exit this sub
        If OpenFileDialog1.FileName = "" Then Exit Sub

        Filename = OpenFileDialog1.FileName
        '
        ' Open the file for reading
        FileOpen(1, Filename, OpenMode.Binary, OpenAccess.Read)
        '
        ' Set the busy flag so that other timers are disabled 
        ' during the data dump
        busy = 1
        '
        ' Initially set all text boxes to blank
        ' so that a mix up is not performed in the case of 
        ' an inappropriate file being opened !
        '
        On Error Resume Next          
        Setup_Source_Mail.Text = ""
        Setup_Server.Text = ""
        Setup_Port.Text = ""
        Setup_Name.Text = ""
        Setup_Password.Text = ""

        For XX = 1 To 15 Step 1
            NewMail(XX) = ""
        Next

        For XX = 1 To 50 Step 1
            NewPhone(XX) = ""
        Next
        '
        ' Reset Mail & Text Controls to location "2"
        '
        NumericUpDown1.Value = 2
        NumericUpDown2.Value = 2
        Refresh()
        '
        ' File to boxes and arrays
        '
        Setup_Source_Mail.Text = LineInput(1)                                     ' Input line of setup_source_mail from the file
        Setup_Server.Text = LineInput(1)                                          ' Input line of Setup_Server from the file
        Setup_Port.Text = LineInput(1)                                            ' Input line of Setup_Port from the file
        Setup_Name.Text = LineInput(1)                                            ' Input line of Setup_Name from the file
        Setup_Password.Text = LineInput(1)                                        ' Input line of Setup_Password from the file

        Access_Point_name.Text = LineInput(1)
        setup_point_name.Text = LineInput(1)
        setup_point_password.Text = LineInput(1)

        For XX = 1 To 15 Step 1
            NewMail(XX) = LineInput(1)                                              ' Input line of NewMail(.) from the file
        Next

        For XX = 1 To 50 Step 1
            NewPhone(XX) = LineInput(1)                                             ' Input line of NewPhone(.) from the file
        Next

        FileClose(1)

        NumericUpDown1.Value = 1
        NumericUpDown2.Value = 1
        Connect_Button.Focus()

        busy = 0                                                ' Reset busy flag

        Exit Sub

WARNING_MESSAGE:
        '--------------------------------------------------- 
        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        Beep()
        File_Open_Error.ShowDialog()                            ' Display file error warning

        busy = 0                                                ' Reset busy flag
    End Sub
    '
    ' CalroTo Clock Button Control
    ' Send the User Settings time & date to CalroTo PC via Serial RS232
    '
    Private Sub Clock_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1

        On Error Resume Next
        ' The date comes from DateTimePicker1 and the time of day from RTC (PC clock plus
        ' TimeOffset), sent as t + HHMMSSDDMMYY.
        d = DateTimePicker1.Value                               ' User date setting
        t = RTC.Value                                           ' User time setting
        dt = d.Date + t.TimeOfDay

        hours = dt.Hour
        minutes = dt.Minute
        seconds = dt.Second
        day = dt.Day
        month = dt.Month
        year = dt.Year Mod 100

        H1 = hours \ 10
        H2 = hours Mod 10
        M1 = minutes \ 10
        M2 = minutes Mod 10
        S1 = seconds \ 10
        S2 = seconds Mod 10
        DD1 = day \ 10
        DD2 = day Mod 10
        MM1 = month \ 10
        MM2 = month Mod 10
        Y1 = year \ 10
        Y2 = year Mod 10

        cmd = Chr(2) + "t" & H1 & H2 & M1 & M2 & S1 & S2 & DD1 & DD2 & MM1 & MM2 & Y1 & Y2   ' Setup Command String
        Call PC_APPEND_CHK()
        On Error GoTo WARNING_MESSAGE

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "T" Then
            GoTo WARNING_MESSAGE
        End If

        ' The reply holds the unit's new clock as HHMMSSDDMMYY.
        resp = resp.Substring(2, resp.Length - 5)
        Unit_time.Text = resp.Substring(0, 2) & ":" & resp.Substring(2, 2) & ":" & resp.Substring(4, 2)
        Unit_date.Text = resp.Substring(6, 2) & "/" & resp.Substring(8, 2) & "/" & resp.Substring(10, 2)

        busy = 0
        On Error Resume Next
        Exit Sub

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' CalroTo Email Account Button Control
    '
    ' Send email account settings from User Settings to CalroTo PC via Serial RS232
    '
    Private Sub EmailAC_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailAC_Button.Click
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1

        ' Errors while building the command are skipped, and only the serial exchange is routed to
        ' WARNING_MESSAGE.
        On Error Resume Next
        ' Write commands use the lower-case letter. The reply is checked for the upper-case
        ' letter, as for a read, and its value is shown in the unit column as the unit's setting.
        cmd = Chr(2) + "a" + Setup_Source_Mail.Text                 ' Setup Command String
        Call PC_APPEND_CHK()
        On Error GoTo WARNING_MESSAGE

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        ' Each field is sent and confirmed before the next. A failure stops the sequence there, so
        ' fields already sent stay changed on the unit and later ones are not sent.
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "A" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Source_Mail.Text = (resp.Substring(2, resp.Length - 5))

        '-----------------------------------------------------------------------------------------
        cmd = Chr(2) + "b" + Setup_Server.Text                      ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "B" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Server.Text = (resp.Substring(2, resp.Length - 5))
        '--------------------------------------------------------------------------------------
        cmd = Chr(2) + "c" + Setup_Port.Text                        ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "C" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Port.Text = (resp.Substring(2, resp.Length - 5))

        '---------------------------------------------------------------------------------------
        cmd = Chr(2) + "d" + Setup_Name.Text                        ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "D" Then
            GoTo WARNING_MESSAGE
        End If
        Unit_Name.Text = (resp.Substring(2, resp.Length - 5))

        '----------------------------------------------------------------------------------------

        cmd = Chr(2) + "e" + Setup_Password.Text                    ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "E" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_Password.Text = (resp.Substring(2, resp.Length - 5))

        busy = 0
        On Error Resume Next
        Exit Sub

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' CalroTo Email Address Book Button Control
    ' Send email address settings from User Settings to CalroTo PC via Serial RS232
    '
    Private Sub emailBook_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles emailBook_button.Click
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1
        On Error GoTo WARNING_MESSAGE

        For XX = 1 To 15
            ' Every slot from 1 to 15 is sent, empty ones included, so the unit's book is
            ' overwritten in full. An empty slot is sent as the index alone, for example "f03".
            cmd = Chr(2) + "f" + Format(XX, "00") + NewMail(XX)
            Call PC_APPEND_CHK()

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Write(cmd)                                  ' Output email string data

            resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

            If resp(1) <> "F" Then
                GoTo WARNING_MESSAGE
            End If

            UnitMail(XX) = resp.Substring(4, resp.Length - 7)

        Next

        On Error Resume Next
        busy = 0
        NumericUpDown3.Value = 2
        NumericUpDown3.Value = 1

        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub
    '
    ' CalroTo SMS Phone Book Button Control
    ' Send SMS numbers from User Settings to CalroTo PC via Serial RS232
    Private Sub SMSBook_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSBook_button.Click
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1

        On Error GoTo WARNING_MESSAGE

        For XX = 1 To 50
            ' All 50 slots are sent, empty ones as the index alone, so the unit's phone book is
            ' replaced in full.
            cmd = Chr(2) + "g" + Format(XX, "00") + NewPhone(XX)
            Call PC_APPEND_CHK()

            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            SerialPort1.Write(cmd)                                  ' Output SMS string data

            resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

            If resp(1) <> "G" Then
                GoTo WARNING_MESSAGE
            End If

            UnitPhone(XX) = resp.Substring(4, resp.Length - 7)

        Next

        On Error Resume Next
        busy = 0
        NumericUpDown4.Value = 2
        NumericUpDown4.Value = 1

        Exit Sub                                                ' Successful so exit this sub routine

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning
    End Sub
    '
    ' Download CalroTo Logged Data
    '
    Private Sub Download_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Download_Button.Click
        If CommsValid = 0 Then Exit Sub
        '---------------------------------------------------
        On Error GoTo WARNING_MESSAGE_2
        '
        ' Initialise filename to blank
        SaveFileDialog1.FileName = ""
        '
        ' Set the filters and titles for the File Dialog 
        ' box
        '
        SaveFileDialog1.Title = "Download Logged Data to a text File"
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 2

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then Exit Sub
        Filename = SaveFileDialog1.FileName

        ' Set the busy flag so that other timers are disabled during the data dump
        busy = 1
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write)        ' Open the file for writing
        Refresh()
        '
        ' Serial data to a file
        '
        On Error Resume Next
        Cursor = Cursors.WaitCursor                                     ' Update status of cursor
        '
        ' Send request for data logged
        '
        cmd = Chr(2) + "L"                                              ' Setup Retrieve Data Command String
        Call PC_APPEND_CHK()                                            ' Calculate checksum and add to command string

        ' From here on, any serial error, including one during the data loop, closes the port,
        ' sets CommsValid to 0 and closes file 1.
        On Error GoTo WARNING_MESSAGE
        SerialPort1.DiscardInBuffer()                                   ' Discard any data in the rx buffer
        SerialPort1.DiscardOutBuffer()                                  ' Discard any data in the tx buffer
        SerialPort1.Write(cmd)                                          ' Send data request command

        resp = SerialPort1.ReadLine()
        ' The first reply must start with Chr(2) and "L", and anything else falls straight through
        ' into WARNING_MESSAGE below. And evaluates both sides, so a reply shorter than 2
        ' characters raises an error that also ends there.
        If AscW(resp(0)) = 2 And resp(1) = "L" Then GoTo DATA_VALID     ' Error free response data  

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set
        FileClose(1)                                            ' Close file
        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning
        Exit Sub                                                ' Transfer not successful exit this task

DATA_VALID:

        resp = SerialPort1.ReadLine()                                       ' Obtain next line of data
        ' A line starting with Chr(2) and "L" again marks the end of the data and is not written.
        ' A blank or one-character line is data and is written like any other.
        If Len(resp) > 1 AndAlso AscW(resp(0)) = 2 AndAlso resp(1) = "L" Then GoTo DATA_COMPLETE  ' End of data
        ' ReadLine strips the line end, so LF is put back, and the file gets LF-only line ends.
        Print(1, resp + vbLf)                                               ' Print line of data to the file
        '-----------------------------------------------------------------------------------------------

        GoTo DATA_VALID

DATA_COMPLETE:
        '--------------------------------------------------
        FileClose(1)                                                        ' Finished so close file
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow
        busy = 0                                                ' Reset busy flag
        Exit Sub
        '---------------------------------------------------
WARNING_MESSAGE_2:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        Beep()
        File_Open_Error.ShowDialog()                            ' Display file error warning

        busy = 0                                                ' Reset busy flag
    End Sub
    '
    ' Download CalroTo Alerts Log
    '
    Private Sub DownloadLog_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadLog_Button.Click
        If CommsValid = 0 Then Exit Sub
        '---------------------------------------------------
        On Error GoTo WARNING_MESSAGE_2
        '
        ' Initialise filename to blank
        SaveFileDialog1.FileName = ""
        '
        ' Set the filters and titles for the File Dialog 
        ' box
        ' 
        SaveFileDialog1.Title = "Download Alerts Log to a text File"
        SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.DefaultExt = "Text Files (*.txt)|*.txt"
        SaveFileDialog1.FilterIndex = 2

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName = "" Then Exit Sub
        Filename = SaveFileDialog1.FileName

        ' Set the busy flag so that other timers are disabled during the data dump
        busy = 1

        '
        ' Open the file for writing
        FileOpen(1, Filename, OpenMode.Output, OpenAccess.Write)
        Refresh()
        '
        ' Serial data to a file
        '
        On Error Resume Next
        Cursor = Cursors.WaitCursor                                     ' Update status of cursor
        '
        ' Send request for alerts log
        '
        cmd = Chr(2) + "K"                                                      ' Setup Retrieve Data Command String
        Call PC_APPEND_CHK()                                                    ' Calculate checksum and add to command string

        On Error GoTo WARNING_MESSAGE
        SerialPort1.DiscardInBuffer()                                           ' Discard any data in the rx buffer
        SerialPort1.DiscardOutBuffer()                                          ' Discard any data in the tx buffer
        SerialPort1.Write(cmd)                                                  ' Send data request command

        resp = SerialPort1.ReadLine()
        ' This follows the same protocol as the data download, with "K" as the request letter and
        ' as both the start and end marker.
        If AscW(resp(0)) = 2 And resp(1) = "K" Then GoTo DATA_VALID             ' Error free response data  

WARNING_MESSAGE:

        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set
        FileClose(1)                                            ' Close file

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

        Exit Sub                                                ' Transfer not successful exit this task

DATA_VALID:
        resp = SerialPort1.ReadLine()                                ' Obtain next line of data

        ' A second line starting with Chr(2) and "K" ends the log and is not written to the file.
        If Len(resp) > 1 AndAlso AscW(resp(0)) = 2 AndAlso resp(1) = "K" Then GoTo DATA_COMPLETE  ' End of data
        Print(1, resp + vbLf)                                        ' Print line of data to the file
        '-----------------------------------------------------------------------------------------------
        GoTo DATA_VALID
DATA_COMPLETE:
        '--------------------------------------------------
        On Error Resume Next
        FileClose(1)                                                 ' Finished so close file
        Cursor = Cursors.Arrow                                       ' Reset cursor to arrow
        busy = 0                                                     ' Reset busy flag
        Exit Sub
        '---------------------------------------------------
WARNING_MESSAGE_2:

        On Error Resume Next
        Cursor = Cursors.Arrow                                       ' Reset cursor to arrow

        Beep()
        File_Open_Error.ShowDialog()                                 ' Display file error warning

        busy = 0                                                     ' Reset busy flag
    End Sub
    '
    ' Append Command String with Check Sum
    '
    Private Sub PC_APPEND_CHK()

        ' Works on the class field cmd in place. Callers set cmd to Chr(2) plus the body, call
        ' this once, then write cmd unchanged. A second call would fold the first "*HH" suffix
        ' into a new checksum.
        Dim cmdbytes() As Byte

        ' Substring(1) skips the leading Chr(2), so the checksum covers only the command letter,
        ' any index and the payload. Each character becomes one ASCII byte, and characters outside
        ' ASCII are encoded and counted as "?" (0x3F).
        cmdbytes = System.Text.ASCIIEncoding.ASCII.GetBytes(cmd.Substring(1))
        ' CHK is a Byte, and an XOR of bytes never exceeds 255, so it cannot overflow.
        CHK = 0
        
        For Each c As Byte In cmdbytes
            CHK = CHK Xor c
        Next
        ' The frame is Chr(2), the body, "*", two upper-case hex digits of the XOR, then LF.
        ' Example: for Chr(2)+"F01" the XOR is 0x46 Xor 0x30 Xor 0x31 = 0x47, so Chr(2) "F01*47"
        ' LF is sent. An empty body gives "*00".
        cmd = cmd & "*" & CHK.ToString("X2") & vbLf


    End Sub

    Private Sub Access_point_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Access_point_button.Click
        If CommsValid = 0 Then Exit Sub
        '-----------------------------------------------------------------------------------------
        busy = 1

        On Error Resume Next
        ' The access point values use lower-case x, y and z and expect X, Y and Z back, in the
        ' same pattern as the email account.
        cmd = Chr(2) + "x" + Access_Point_name.Text                 ' Setup Command String
        Call PC_APPEND_CHK()
        On Error GoTo WARNING_MESSAGE

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "X" Then
            GoTo WARNING_MESSAGE
        End If

        unit_access_point_name.Text = (resp.Substring(2, resp.Length - 5))

        '-----------------------------------------------------------------------------------------
        cmd = Chr(2) + "y" + setup_point_name.Text                  ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "Y" Then
            GoTo WARNING_MESSAGE
        End If

        unit_point_name.Text = (resp.Substring(2, resp.Length - 5))
        '--------------------------------------------------------------------------------------
        cmd = Chr(2) + "z" + setup_point_password.Text              ' Setup Command String
        Call PC_APPEND_CHK()

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Write(cmd)                                  ' Output command string

        resp = SerialPort1.ReadLine()                           ' Read response from CalroTo Unit

        If resp(1) <> "Z" Then
            GoTo WARNING_MESSAGE
        End If

        Unit_point_password.Text = (resp.Substring(2, resp.Length - 5))

        busy = 0                                                 ' Successful so exit this sub routine
        On Error Resume Next
        Exit Sub

WARNING_MESSAGE:
        On Error Resume Next
        Cursor = Cursors.Arrow                                  ' Reset cursor to arrow

        WarningBox.Text = "Communications Error!"
        WarningBox.Label1.Text = "There was a problem with the data transfer" & vbCrLf & _
            vbCrLf & "Please try again"
        Connect_Button.Text = "Connect"                         ' Reset Disconnect Button Text
        SerialPort1.Close()                                     ' Close communications to CalroTo
        CommsValid = 0                                          ' Indicates a comms error
        busy = 0                                                ' Reset busy flag for Timer1-set

        Beep()
        WarningBox.ShowDialog()                                 ' Display comms error warning

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        ' Moving the date one day ahead makes TimeOffset about one day, so the time display shifts
        ' with it but shows the same time of day.
        TimeOffset = DateTimePicker1.Value - DateTime.Now()
        counter = 0
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
