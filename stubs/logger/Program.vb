' Stand-in for the GSM meter logger (a device that isn't here). It owns a pty, links it where
' Mono's port list shows it (default /dev/ttyUSB0, or the path given as the first argument) and
' answers the Flag protocol that src/Flag.vb speaks: sign-on, speed select, R1 reads, W1 writes,
' E2 macros (44 reset, 60 GSM on, 22 GSM off) and the B0 break. Each frame received is printed.
' Further arguments "channel.AA.BB=value" replace a register's value after a reset; an empty value
' leaves the register unset, and a read of an unset register is answered with NAK.
Imports System.Threading

Module Program
    Const SOH As String = Chr(1), STX As String = Chr(2), ETX As String = Chr(3), ACK As String = Chr(6), NAK As String = Chr(21)
    Const SIGNON As String = "/?!" & vbCrLf
    Const IDENTIFICATION As String = "/LOG5GSM104"
    Const CLOCK As String = "00.01.01", GSM_STATUS As String = "00.05.0F"

    ''' <summary>Register values after a reset (macro 44), keyed "channel.AA.BB".</summary>
    ReadOnly Defaults As New Dictionary(Of String, String) From {
        {"00.00.07", "40001234"},
        {"00.02.02", "1.22.03"},
        {"00.00.80", "0003"},
        {"00.02.04", "00800000"},
        {"00.02.09", "04"},
        {"00.02.07", "00EB"},
        {"01.0C.10", "01"}, {"02.0C.10", "01"}, {"03.0C.10", "01"}, {"04.0C.10", "01"},
        {"00.05.20", "14"},
        {"00.05.0A", "356938035643809"},
        {"00.05.0B", "0C91839511325476"},
        {GSM_STATUS, "01,02,03,04,06"}}

    Dim registers As New Dictionary(Of String, String)(Defaults)
    Dim clockOffset As TimeSpan
    Dim gsmOn As Boolean
    Dim gsmReads As Integer
    Dim line As Pty

    Sub Main(ByVal args As String())
        Dim link = If(args.Length > 0, args(0), "/dev/ttyUSB0")
        For Each setting In args.Skip(1).Select(Function(arg) arg.Split("="c))
            Defaults(setting(0)) = setting(1)
            If setting(1) = "" Then Defaults.Remove(setting(0))
        Next
        registers = New Dictionary(Of String, String)(Defaults)
        line = New Pty()
        line.LinkAs(link)
        Console.WriteLine("Logger stand-in on " & link & " -> " & line.SlavePath)
        Dim received = ""
        Do
            received &= line.Receive()
            Dim frame As String = TakeFrame(received)
            Do While frame IsNot Nothing
                Console.WriteLine("<-- " & Printable(frame))
                Answer(frame)
                frame = TakeFrame(received)
            Loop
        Loop
    End Sub

    ''' <summary>
    ''' Takes the first whole message off the received text: a sign-on, a speed select (ACK "0"
    ''' speed "1" CR LF) or SOH ... ETX BCC. Text before a message is dropped.
    ''' </summary>
    Function TakeFrame(ByRef received As String) As String
        Dim length As Integer
        Dim start = received.IndexOfAny({"/"c, ACK(0), SOH(0)})
        If start < 0 Then received = "" : Return Nothing
        received = received.Substring(start)
        If received.StartsWith(SOH) Then
            length = received.IndexOf(ETX) + 2
        Else
            length = received.IndexOf(vbCrLf) + 2
        End If
        If length < 2 OrElse length > received.Length Then Return Nothing
        TakeFrame = received.Substring(0, length)
        received = received.Substring(length)
    End Function

    Sub Answer(ByVal frame As String)
        If frame = SIGNON Then
            ' A new session: what an aborted one left unread goes.
            line.Flush()
            Reply(IDENTIFICATION & vbCrLf)
        ElseIf frame.StartsWith(ACK) Then
            ' The program sleeps and reopens its port at the new speed before it listens.
            Thread.Sleep(300)
            Reply(Framed(SOH & "P0" & STX & "(" & registers("00.00.07") & ")" & ETX))
        ElseIf Framed(frame.Substring(0, frame.Length - 1)) <> frame Then
            Reply(NAK)
        Else
            Dim command = frame.Substring(1, 2)
            Dim body = frame.Substring(4, Math.Max(0, frame.Length - 6))
            Dim register = body.Split("("c)(0)
            Dim value = If(body.Contains("("), body.Substring(body.IndexOf("(") + 1).TrimEnd(")"c), "")
            Select Case command
                Case "R1"
                    Dim held = Read(register)
                    Reply(If(held Is Nothing, NAK, Framed(STX & "(" & held & ")" & ETX)))
                Case "W1"
                    Write(register, value)
                    Reply(ACK)
                Case "E2"
                    Macro(value)
                    Reply(ACK)
                Case "B0"
                    ' The break ends the session; it has no answer.
                Case Else
                    Reply(NAK)
            End Select
        End If
    End Sub

    ''' <summary>The value of a register, or Nothing when it is unset.</summary>
    Function Read(ByVal register As String) As String
        If register = CLOCK Then
            Dim now = Date.Now + clockOffset
            Return String.Concat({now.Year - 2000, now.Month, now.Day, now.Hour, now.Minute, now.Second}.Select(Function(part) part.ToString("X2")))
        ElseIf register = GSM_STATUS Then
            ' After GSM on, successive reads give the listed statuses: activated, ready, SIM OK,
            ' registered, done.
            If Not gsmOn Then Return "00"
            Dim statuses = registers(GSM_STATUS).Split(","c)
            gsmReads += 1
            Return statuses(Math.Min(gsmReads, statuses.Length) - 1)
        End If
        Return If(registers.ContainsKey(register), registers(register), Nothing)
    End Function

    Sub Write(ByVal register As String, ByVal value As String)
        If register = CLOCK Then
            Dim part = Function(index As Integer) Convert.ToInt32(value.Substring(index * 2, 2), 16)
            clockOffset = New Date(2000 + part(0), part(1), part(2), part(3), part(4), part(5)) - Date.Now
        Else
            registers(register) = value
        End If
    End Sub

    Sub Macro(ByVal code As String)
        Select Case code
            Case "44"
                registers = New Dictionary(Of String, String)(Defaults)
                gsmOn = False
            Case "60"
                gsmOn = True
                gsmReads = 0
            Case "22"
                gsmOn = False
        End Select
    End Sub

    ''' <summary>Appends the block check character: the XOR of every character after the first.</summary>
    Function Framed(ByVal message As String) As String
        Dim check = 0
        For Each c In message.Substring(1)
            check = check Xor AscW(c)
        Next
        Return message & ChrW(check)
    End Function

    Sub Reply(ByVal message As String)
        line.Send(message)
        Console.WriteLine("--> " & Printable(message))
    End Sub

    Function Printable(ByVal message As String) As String
        Return String.Concat(message.Select(Function(c) If(AscW(c) < 32, "<" & AscW(c) & ">", c.ToString())))
    End Function
End Module
