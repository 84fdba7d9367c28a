' Stand-in for the CalroTo unit: a device at the far end of the serial cable, not rebuilt here.
' It answers Form1's frames over a serial port as ../shared/PROJECT.md's wire protocol says,
' computing every reply from what it was sent and what it holds.
'
' Usage: mono CalroToUnit.exe PORT DATA_LOG ALERTS_LOG UNPLUGGED
'   DATA_LOG and ALERTS_LOG are text files, one log entry a line, served at each L and K request.
'   While the file UNPLUGGED exists the unit stays silent, as if its cable were pulled.
Module Unit
    Dim Settings As New Dictionary(Of Char, String)     ' A-E email account, X-Z access point
    Dim Books As New Dictionary(Of Char, String())      ' F mail book 1-15, G SMS book 1-50
    Dim ClockOffset As TimeSpan                         ' Unit clock less this machine's clock
    Dim Logs As New Dictionary(Of Char, String)         ' L data log file, K alerts log file

    Sub Main(ByVal args() As String)
        For Each letter As Char In "ABCDEXYZ"
            Settings(letter) = ""
        Next
        Books("F"c) = Enumerable.Repeat("", 16).ToArray()
        Books("G"c) = Enumerable.Repeat("", 51).ToArray()
        Logs("L"c) = args(1)
        Logs("K"c) = args(2)

        Dim port As New IO.Ports.SerialPort(args(0), 57600)
        port.Open()
        Do
            Dim frame = port.ReadLine()
            If Not IO.File.Exists(args(3)) Then port.Write(Answer(frame))
        Loop
    End Sub

    ' STX + body + "*" + two hex digits of the XOR of the body's bytes + LF
    Function Reply(ByVal body As String) As String
        Return Chr(2) & body & "*" & Checksum(body) & vbLf
    End Function

    Function Checksum(ByVal body As String) As String
        Dim sum As Byte = 0
        For Each b As Byte In Text.Encoding.ASCII.GetBytes(body)
            sum = sum Xor b
        Next
        Return sum.ToString("X2")
    End Function

    ' Answers one frame (LF already stripped); "?" for a bad checksum, letter or index.
    Function Answer(ByVal frame As String) As String
        Dim refuse = Reply("?")
        Dim star = frame.LastIndexOf("*"c)
        If star < 2 OrElse frame(0) <> Chr(2) Then Return refuse
        Dim body = frame.Substring(1, star - 1)
        If frame.Substring(star + 1) <> Checksum(body) Then Return refuse

        Dim letter = Char.ToUpper(body(0))
        Dim write = body(0) <> letter
        Dim value = body.Substring(1)
        If Not write And value <> "" And "FG".IndexOf(letter) < 0 Then Return refuse

        If Settings.ContainsKey(letter) Then
            If write Then Settings(letter) = value
            Return Reply(letter & Settings(letter))
        ElseIf Books.ContainsKey(letter) Then
            Dim index As Integer
            If value.Length < 2 OrElse Not Char.IsDigit(value(0)) OrElse Not Char.IsDigit(value(1)) Then Return refuse
            index = CInt(value.Substring(0, 2))
            If index < 1 Or index >= Books(letter).Length Or (Not write And value.Length > 2) Then Return refuse
            If write Then Books(letter)(index) = value.Substring(2)
            Return Reply(letter & value.Substring(0, 2) & Books(letter)(index))
        ElseIf letter = "T"c Then
            Dim clock As DateTime
            If write Then
                If Not DateTime.TryParseExact(value, "HHmmssddMMyy", Globalization.CultureInfo.InvariantCulture,
                                              Globalization.DateTimeStyles.None, clock) Then Return refuse
                ClockOffset = clock - DateTime.Now
            End If
            Return Reply("T" & (DateTime.Now + ClockOffset).ToString("HHmmssddMMyy"))
        ElseIf Logs.ContainsKey(letter) And Not write Then
            Dim lines = If(IO.File.Exists(Logs(letter)), IO.File.ReadAllLines(Logs(letter)), New String() {})
            Return Reply(letter) & String.Concat(lines.Select(Function(line) line & vbLf)) & Reply(letter)
        End If
        Return refuse
    End Function
End Module
