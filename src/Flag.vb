' Talks to a meter over a serial port using framed text messages. Each exchange routine closes and
' reopens the port at 7 data bits, even parity and one stop bit, then writes one frame. Most
' frames are SOH, a command, STX, data and ETX, followed by the block check character from BCC.
' Every routine except Flag_Break then waits for a reply: it clears the shared Buffer and
' TimerExpired, starts the caller's timer, and polls both under Application.DoEvents until the
' reply looks complete or the timeout flag is set. Flag_Sign negotiates the speed from 300 baud,
' while the other routines open directly at the converted speed, so they rely on the device
' already being at that speed.
Option Explicit On

Imports System.IO.Ports

Module Flag
  ''' <summary>
  ''' Holds the reply text received so far. Each wait loop empties it before sending and then only
  ''' reads it, so the loops can end only if it grows while Application.DoEvents processes events.
  ''' </summary>
  Public Buffer As String
  ''' <summary>
  ''' Timeout flag polled by every wait loop. It is cleared before each wait, and a set flag makes
  ''' the routine close the port and return its default result.
  ''' </summary>
  Public TimerExpired As Boolean

  ''' <summary>
  ''' Blocks the calling thread for the given milliseconds. Unlike the DoEvents loops, no events are
  ''' processed during the pause.
  ''' </summary>
  Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Int32)

    ''' <summary>
    ''' Sent by Flag_Sign at 300 baud, before any speed change.
    ''' </summary>
    Public Const SIGNON = "/?!" & vbCrLf
    Public Const SIGNONACK = "051" & vbCrLf
    Public Const SOH As String = Chr(1)
    Public Const STX As String = Chr(2)
    Public Const ETX As String = Chr(3)
    Public Const ACK As String = Chr(6)
    Public Const NAK As String = Chr(21)

    ''' <summary>
    ''' Reply timeout in milliseconds for Flag_Write, Flag_Password and the "42" macros. Flag_Read
    ''' uses 20000 and both Flag_Sign waits use 2000.
    ''' </summary>
    Public Const TIMERVAL As Short = 10000

    ''' <summary>
    ''' Compared with a retry counter that starts at 0 and is tested before it is incremented, so
    ''' the counter must exceed 3 before a NAK ends the request.
    ''' </summary>
    Public Const NAK_RETRIES As Integer = 3

    Public Const ERR_DEFAULT As Integer = -1
    Public Const ERR_OK As Integer = 1
    Public Const ERR_TIMEOUT As Integer = -2

    ''' <summary>
    ''' Direction prefixes for each frame logged into diagOut: sent frames get "--&gt; " and
    ''' received ones get "&lt;-- ".
    ''' </summary>
    Public Const glTxPfx As String = "--> "
    Public Const glRxPfx As String = "<-- "

    ''' <summary>
    ''' Maps the one-character speed code to a baud rate, for example "5" to 9600 and "1" to 19200.
    ''' Any other code falls to Case Else, which assigns nothing, so the function returns 0.
    ''' </summary>
    Private Function ConvertToBaud(ByVal baudrate As String) As Integer
    Select Case baudrate

      Case "0" : ConvertToBaud = 300
      Case "2" : ConvertToBaud = 1200
      Case "3" : ConvertToBaud = 2400
      Case "4" : ConvertToBaud = 4800
      Case "5" : ConvertToBaud = 9600
      Case "1" : ConvertToBaud = 19200

      Case Else
    End Select

  End Function

    ''' <summary>
    ''' It runs over the whole accumulated diagnostic text after every append, so no NUL from any
    ''' frame survives in diagOut.
    ''' </summary>
    Private Sub ReplaceZerosWithSpace(ByRef s As String)
    'This function replace all of the zeros in a stream with spaces
    s = s.Replace(Chr(0), Chr(32))

  End Sub


    ''' <summary>
    ''' Overload that discards the diagnostic log by passing a local empty string.
    ''' </summary>
    Public Function Flag_Sign(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal baudrate As String) As String
    Dim strDiagOut As String = ""
    Flag_Sign = Flag_Sign(myComPort, myPortName, myTimer, baudrate, strDiagOut)

  End Function

    ''' <summary>
    ''' Returns the device ID taken from the sign-on reply, or "" on timeout or any runtime error.
    ''' In each case the port is closed before returning.
    ''' </summary>
    Public Function Flag_Sign(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal baudrate As String, ByRef diagOut As String) As String
    'Signs on to the meter, sets baud rate

    Dim myDestDevice As String

        On Error GoTo errHandler

    Flag_Sign = ""

    If myComPort.IsOpen Then myComPort.Close()
    myComPort.PortName = myPortName
    ' Sign-on always starts at 300 baud, whatever speed is requested. The requested code is only
    ' sent to the device and applied after the first reply.
    myComPort.BaudRate = 300
    myComPort.DataBits = 7
    myComPort.StopBits = StopBits.One
    myComPort.Parity = Parity.Even
    myComPort.RtsEnable = True
    myComPort.DtrEnable = True
    myComPort.Open()

    diagOut = diagOut & glTxPfx & Flag.SIGNON & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    myComPort.Write(Flag.SIGNON)

    myTimer.Enabled = False
    myTimer.Interval = 2000
        TimerExpired = False
        Buffer = ""
    myTimer.Enabled = True

        ' The first reply is complete once it ends in CR LF. If it does not arrive within 2000 ms,
        ' the routine returns "".
        Do
            Application.DoEvents()
            If TimerExpired Then
                myComPort.Close()
                Exit Function
            End If
            myTimer.Enabled = True
        Loop Until Microsoft.VisualBasic.Right(Buffer, 2) = vbCrLf

    diagOut = diagOut & glRxPfx & Buffer & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

        ' Skips the first five characters and drops the trailing CR LF. For a 12-character reply,
        ' Len - 7 = 5, so characters 6 to 10 are returned.
        myDestDevice = Mid(Buffer, 6, Len(Buffer) - 2 - 5)
    Buffer = ""

        ' The speed code is embedded in the acknowledgement. For baudrate "5" the frame is ACK,
        ' "051", CR LF, and the port then reopens at 9600.
        Dim myStr As String = Flag.ACK & "0" & baudrate & "1" + vbCrLf
    myComPort.Write(myStr)
    diagOut = diagOut & glTxPfx & myStr & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    ' Leaves time for the acknowledgement to be transmitted before the port is closed and reopened
    ' at the new speed.
    Call Sleep(100)
    myComPort.Close()
    myComPort.BaudRate = ConvertToBaud(baudrate)
    myComPort.DataBits = 7
    myComPort.StopBits = StopBits.One
    myComPort.Parity = Parity.Even
    myComPort.RtsEnable = True
    myComPort.DtrEnable = True
    myComPort.Open()

    myTimer.Enabled = False
    myTimer.Interval = 2000
        TimerExpired = False
        Buffer = ""
    myTimer.Enabled = True

        ' The second reply only has to end in ETX plus one character. Its content goes to diagOut
        ' alone, but a timeout here still makes the routine return "".
        Do
            Application.DoEvents()
            If TimerExpired Then
                myComPort.Close()
                Exit Function
            End If
            myTimer.Enabled = True
        Loop Until (Len(Buffer) >= 1 And TestETX(Buffer))
    diagOut = diagOut & glRxPfx & Buffer & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

        ' The signon was successful, so return the device ID in the signon message
        Flag_Sign = myDestDevice
        Exit Function
' Any runtime error, including a failed Open, lands here. The return value is left as "" and the
' port is closed if it is open.
errHandler:
        If Not Err.Number = 0 Then

        End If

        If (myComPort.IsOpen) Then myComPort.Close()

        Exit Function

    End Function

    Public Function Flag_Read(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myCh As String, ByVal myAddr As String, ByVal baudrate As String) As String
    Dim strDiagOut As String = ""
    Flag_Read = Flag_Read(myComPort, myPortName, myTimer, myCh, myAddr, baudrate, strDiagOut)
  End Function


    ''' <summary>
    ''' Returns the reply between its first character and its trailing ETX and BCC. It returns "" on
    ''' timeout, on NAK retries running out, on a runtime error, or when the reply is shorter than 3
    ''' characters.
    ''' </summary>
    Public Function Flag_Read(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myCh As String, ByVal myAddr As String, ByVal baudrate As String, ByRef diagOut As String) As String
    'Reads a REAL from the meter (See 4.2.4.1 for preparation)

    Dim myStr As String
    Dim myField As String
    Flag_Read = ""

        ' Declared outside the SignOn label, so GoTo SignOn keeps the count across resends while
        ' the port is reopened and the frame is rebuilt.
        Dim tries As Integer = 0
        On Error GoTo errHandler
        While (True)

SignOn:
            If myComPort.IsOpen Then myComPort.Close()
            myComPort.PortName = myPortName
            myComPort.BaudRate = ConvertToBaud(baudrate)
            myComPort.DataBits = 7
            myComPort.StopBits = StopBits.One
            myComPort.Parity = Parity.Even
            myComPort.RtsEnable = True
            myComPort.DtrEnable = True
            myComPort.Open()

            ' Turns a four-character address into two pairs separated by a dot. For example,
            ' channel "1" and address "0810" give the data "1.08.10()".
            myField = Left(myAddr, 2) + "." + Microsoft.VisualBasic.Right(myAddr, 2)
            myStr = Flag.SOH + "R1" + Flag.STX + myCh + "." + myField + "()" + Flag.ETX
            myStr = myStr & BCC(myStr)
            myComPort.Write(myStr)
            diagOut = diagOut & glTxPfx & myStr & vbCrLf
            Call ReplaceZerosWithSpace(diagOut)

            myTimer.Enabled = False
            ' Read replies get 20 seconds. The timer is only enabled inside the loop, on the first
            ' pass that finds no timeout.
            myTimer.Interval = 20000
            TimerExpired = False
            Buffer = ""
            Do
                Application.DoEvents()
                ' The NAK test runs before the loop condition, so a NAK is resent rather than
                ' returned. With tries > NAK_RETRIES, the request is sent at most five times (the
                ' first send plus four retries).
                If Len(Buffer) > 0 And Mid(Buffer, 1, 1) = Flag.NAK Then
                    myTimer.Enabled = False
                    TimerExpired = False
                    If tries > NAK_RETRIES Then
                        myComPort.Close()
                        Exit Function
                    Else
                        tries += 1
                        GoTo SignOn
                    End If
                End If
                If TimerExpired Then
                    myComPort.Close()
                    Exit Function
                Else
                    myTimer.Enabled = True
                End If
            Loop Until (Len(Buffer) >= 1 And TestETX(Buffer))

            diagOut = diagOut & glRxPfx & Buffer & vbCrLf
            Call ReplaceZerosWithSpace(diagOut)


            Exit While
        End While

        'strings recive SOH then data
        'check if the SOH is there
        If (Len(Buffer) >= 3) Then
            ' Keeps characters 2 to Len - 2. A 10-character reply yields characters 2 to 8,
            ' dropping the leading character and the trailing ETX and BCC.
            Buffer = Mid(Buffer, 2, (Len(Buffer) - 3))
            Flag_Read = Buffer
        End If
        If (myComPort.IsOpen) Then myComPort.Close()

        Exit Function

errHandler:
        If Not Err.Number = 0 Then

        End If

        If (myComPort.IsOpen) Then myComPort.Close()

        Exit Function

    End Function


 Public Function Flag_Write(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myCh As String, ByVal myAddr As String, ByVal myData As String, ByVal baudrate As String) As Boolean
  Dim strDiagOut As String = ""
    Flag_Write = Flag_Write(myComPort, myPortName, myTimer, myCh, myAddr, myData, baudrate, strDiagOut)

  End Function
    ''' <summary>
    ''' Returns True only when the first reply character is ACK. NAK retries running out, a declined
    ''' timeout prompt, any other reply or a runtime error all leave it False.
    ''' </summary>
    Public Function Flag_Write(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myCh As String, ByVal myAddr As String, ByVal myData As String, ByVal baudrate As String, ByRef diagOut As String) As Boolean
        'Writes a REAL to the meter (See 4.2.4.2 for preparation)

    Dim myStr As String
    Dim myField As String
        Dim tries As Integer = 0
        Flag_Write = False
        On Error GoTo errHandler
        While (True)
SignOn:
            If myComPort.IsOpen Then myComPort.Close()
            myComPort.PortName = myPortName
            myComPort.BaudRate = ConvertToBaud(baudrate)
            myComPort.DataBits = 7
            myComPort.StopBits = StopBits.One
            myComPort.Parity = Parity.Even
            myComPort.RtsEnable = True
            myComPort.DtrEnable = True
            myComPort.Open()

            myField = Left(myAddr, 2) + "." + Microsoft.VisualBasic.Right(myAddr, 2)
            ' The value to write goes inside the parentheses, for example "1.08.10(12.5)" for
            ' channel "1", address "0810" and data "12.5".
            myStr = Flag.SOH + "W1" + Flag.STX + myCh + "." + myField + "(" + myData + ")" + Flag.ETX
            myStr = myStr + BCC(myStr)
            myComPort.Write(myStr)
            diagOut = diagOut & glTxPfx & myStr & vbCrLf
            Call ReplaceZerosWithSpace(diagOut)

            myTimer.Enabled = False
            myTimer.Interval = TIMERVAL
            TimerExpired = False
            Buffer = ""

            ' Unlike Flag_Read, this wait ends on the first received character, so a reply is
            ' judged by that character alone.
            Do
                Application.DoEvents()
                If Len(Buffer) > 0 And Mid(Buffer, 1, 1) = Flag.NAK Then
                    myTimer.Enabled = False
                    TimerExpired = False
                    If tries > NAK_RETRIES Then
                        myComPort.Close()
                        Exit Function

                    Else
                        tries += 1
                        GoTo SignOn
                    End If
                End If
                If TimerExpired Then
                    'try to wait if timeout occurs
                    If MsgBox("Timeout! Continue waiting?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' A Yes answer restarts the full TIMERVAL period. The user can keep
                        ' extending the wait for as long as they answer Yes.
                        myTimer.Enabled = False
                        myTimer.Interval = TIMERVAL
                        TimerExpired = False
                        myTimer.Enabled = True
                    Else
                        myComPort.Close()
                        Exit Function
                    End If

                Else
                    myTimer.Enabled = True
                End If
            Loop Until Len(Buffer) >= 1
            Exit While
        End While
        diagOut = diagOut & glRxPfx & Buffer & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    ' If ACK received then write was successful
        If (Len(Buffer) >= 1 And Mid(Buffer, 1, 1) = Flag.ACK) Then
            Flag_Write = True
        End If

        If myComPort.IsOpen Then myComPort.Close()

    Exit Function
errHandler:
        If Not Err.Number = 0 Then

        End If

        If (myComPort.IsOpen) Then myComPort.Close()

        Exit Function

    End Function


    Public Function Flag_Password(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myPwd As String, ByVal baudrate As String) As Boolean
    Dim strDiagOut As String = ""
    Flag_Password = Flag_Password(myComPort, myPortName, myTimer, myPwd, baudrate, strDiagOut)

  End Function
    ''' <summary>
    ''' Makes one attempt with no NAK resend. The result is True only if the first reply character
    ''' is ACK, and False on timeout, any other reply or a runtime error.
    ''' </summary>
    Public Function Flag_Password(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myPwd As String, ByVal baudrate As String, ByRef diagOut As String) As Boolean
    'Submits the password

    Dim myStr As String

    Flag_Password = False

    On Error GoTo errHandler

    If myComPort.IsOpen Then myComPort.Close()
    myComPort.PortName = myPortName
    myComPort.BaudRate = ConvertToBaud(baudrate)
    myComPort.DataBits = 7
    myComPort.StopBits = StopBits.One
    myComPort.Parity = Parity.Even
    myComPort.RtsEnable = True
    myComPort.DtrEnable = True
    myComPort.Open()

    ' The password is the whole data part between STX and ETX, with no parentheses around it.
    myStr = Flag.SOH + "P1" + Flag.STX + myPwd + Flag.ETX
    myStr = myStr & BCC(myStr)
    myComPort.Write(myStr)
    diagOut = diagOut & glTxPfx & myStr & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    myTimer.Enabled = False
    myTimer.Interval = TIMERVAL
    TimerExpired = False
    Buffer = ""
    Do
        Application.DoEvents()
        If TimerExpired Then
            myComPort.Close()
            Exit Function
        Else
            myTimer.Enabled = True
        End If
    Loop Until Len(Buffer) >= 1

    diagOut = diagOut & glRxPfx & Buffer & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    ' If ACK received then password is correct
    If Len(Buffer) >= 1 And Mid(Buffer, 1, 1) = Flag.ACK Then
      Flag_Password = True
    End If

    If myComPort.IsOpen Then myComPort.Close()


    Exit Function

errHandler:
    If Not Err.Number = 0 Then

    End If

    If (myComPort.IsOpen) Then myComPort.Close()

    Exit Function

  End Function

    Public Function Flag_Break(ByRef myComPort As SerialPort, ByVal myPortName As String, ByVal baudrate As String) As Boolean
    Dim strDiagOut As String = ""
    Flag_Break = Flag_Break(myComPort, myPortName, baudrate, strDiagOut)

  End Function

    ''' <summary>
    ''' Sends the frame and closes the port without reading any reply. It returns False only if a
    ''' runtime error occurs before the final assignment.
    ''' </summary>
    Public Function Flag_Break(ByRef myComPort As SerialPort, ByVal myPortName As String, ByVal baudrate As String, ByRef diagOut As String) As Boolean
    'Returns the device to programming mode

    Dim myStr As String

    Flag_Break = False

    On Error GoTo errHandler


    If myComPort.IsOpen Then myComPort.Close()
    myComPort.PortName = myPortName
    myComPort.BaudRate = ConvertToBaud(baudrate)
    myComPort.DataBits = 7
    myComPort.StopBits = StopBits.One
    myComPort.Parity = Parity.Even
    myComPort.RtsEnable = True
    myComPort.DtrEnable = True
    myComPort.Open()

    ' This frame has no STX. Its BCC is 66 Xor 48 Xor 3 = 113, which is "q".
    myStr = Flag.SOH + "B0" & Flag.ETX
    myStr = myStr & BCC(myStr)
    myComPort.Write(myStr)
    diagOut = diagOut & glTxPfx & myStr & vbCrLf
    Call ReplaceZerosWithSpace(diagOut)

    If myComPort.IsOpen Then myComPort.Close()

    ' True means only that the write did not raise an error, not that the device accepted the
    ' break.
    Flag_Break = True
    Exit Function


errHandler:
    If Not Err.Number = 0 Then

    End If

    If (myComPort.IsOpen) Then myComPort.Close()

  End Function

    Public Function Flag_Macro(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myMacro As String, ByVal baudrate As String) As String
    Dim strDiagOut As String = ""
    Flag_Macro = Flag_Macro(myComPort, myPortName, myTimer, myMacro, baudrate, strDiagOut)

  End Function

    ''' <summary>
    ''' Returns "" on timeout or on any exception, which the outer Catch handles. Otherwise the
    ''' result depends on the macro, as chosen after the reply.
    ''' </summary>
    Public Function Flag_Macro(ByRef myComPort As SerialPort, ByVal myPortName As String, ByRef myTimer As Timer, ByVal myMacro As String, ByVal baudrate As String, ByRef diagOut As String) As String
    'Executes an FLAG utility

    ' E2 Perform standard formatting
    ' S  Dump as presented to LCD

        Flag_Macro = ""

        Try
            Dim myCnt As Integer, myStr As String
            If myComPort.IsOpen Then myComPort.Close()
            myComPort.PortName = myPortName
            myComPort.BaudRate = ConvertToBaud(baudrate)
            myComPort.DataBits = 7
            myComPort.StopBits = StopBits.One
            myComPort.Parity = Parity.Even
            myComPort.RtsEnable = True
            myComPort.DtrEnable = True
            myComPort.Open()

            ' The "S" dump sends "S" as the command with empty parentheses. Every other macro is
            ' sent as the data of an "E2" command.
            If myMacro = "S" Then
                myStr = Flag.SOH + myMacro + Flag.STX & "()" & Flag.ETX
            Else
                myStr = Flag.SOH + "E2" + Flag.STX + "(" + myMacro + ")" + Flag.ETX
            End If
            myStr = myStr + BCC(myStr)
            Buffer = ""

            myComPort.Write(myStr)
            diagOut = diagOut & glTxPfx & myStr & vbCrLf
            Call ReplaceZerosWithSpace(diagOut)

            myTimer.Enabled = False

            ' Timeouts are 30 seconds for the "S" dump and for macros starting "44" or "49",
            ' TIMERVAL for macros starting "42", and 3 seconds for all others.
            If Microsoft.VisualBasic.Left(myMacro, 2) = "44" Or _
                              Microsoft.VisualBasic.Left(myMacro, 2) = "49" Or _
                              myMacro = "S" Then
                myTimer.Interval = 30000
            ElseIf Microsoft.VisualBasic.Left(myMacro, 2) = "42" Then
                myTimer.Interval = TIMERVAL
            Else
                myTimer.Interval = 3000
            End If

            TimerExpired = False

            Dim PID As Integer
            ' The S dump ends on a trailing NUL, and other macros on a trailing ACK or ETX plus
            ' BCC. An ETX anywhere in Buffer also ends the wait once a character follows it.
            Do
                Application.DoEvents()
                If TimerExpired Then
                    For myCnt = 1 To Len(Buffer)
                    Next myCnt
                    myComPort.Close()
                    Exit Function
                End If
                myTimer.Enabled = True
            Loop Until ((Len(Buffer) >= 1 _
                    And ((myMacro = "S" And Microsoft.VisualBasic.Right(Buffer, 1) = vbNullChar) _
                    Or (myMacro <> "S" And (Microsoft.VisualBasic.Right(Buffer, 1) = Flag.ACK Or TestETX(Buffer))))) Or _
                    (FindETX(Buffer) > 0 And FindETX(Buffer) < Len(Buffer)))

            diagOut = diagOut & glRxPfx & Buffer & vbCrLf
            Call ReplaceZerosWithSpace(diagOut)

            ' Pauses 200 ms with no event processing before the port is closed.
            Call Sleep(200)
            myTimer.Interval = TIMERVAL
            myTimer.Enabled = False

            'turn off the session if its S dump.
            If myComPort.IsOpen Then myComPort.Close()

            ' Macros starting "50", "B0" or "B1" return the reply stripped of its first character
            ' and last two, but only when the reply has 3 or more characters.
            If Len(Buffer) >= 1 Then
                If Microsoft.VisualBasic.Left(myMacro, 2) = "50" Or Microsoft.VisualBasic.Left(myMacro, 2) = "B0" Or Microsoft.VisualBasic.Left(myMacro, 2) = "B1" Then
                    If (Len(Buffer) >= 3) Then
                        Buffer = Mid(Buffer, 2, Len(Buffer) - 3)
                        Flag_Macro = Buffer
                    End If
                ElseIf myMacro = "S" Then
                    Try
                        ' Opens Notepad, copies the dump to the clipboard, activates that window
                        ' and pastes. Any error here is swallowed and the result is still "ACK".
                        PID = Shell("C:\WINDOWS\NOTEPAD.EXE", AppWinStyle.NormalFocus)
                        Clipboard.SetDataObject(Buffer)
                        AppActivate(PID)
                        SendKeys.Send("^v")
                    Catch
                        If Err.Number <> 0 Then
                        End If
                    End Try
                    Flag_Macro = "ACK"
                Else
                    If Mid(Buffer, 1, 1) = Flag.ACK Then
                        Flag_Macro = "ACK"
                    Else
                        ' A non-ACK reply of 1 or 2 characters gives Mid a negative length. The
                        ' resulting error is handled by the outer Catch, which leaves the result
                        ' "".
                        Flag_Macro = Mid(Buffer, 2, Len(Buffer) - 3)
                    End If
                End If
            End If

        Catch
            If Err.Number <> 0 Then

            End If

            If (myComPort.IsOpen) Then myComPort.Close()

        End Try

    End Function

    ''' <summary>
    ''' XORs the codes of every character from the second one to the end, so the leading SOH is
    ''' excluded and the ETX is included. An input of one character or less gives Chr(0).
    ''' </summary>
    Public Function BCC(ByRef myStr As String) As String
        'Calculates the block check character for a string (See 4.2.3)

        Dim myInt As Short, myBCC As Byte

        myBCC = 0
        myInt = 2
        Do While myInt <= Len(myStr)
            myBCC = myBCC Xor Asc(Mid(myStr, myInt, 1))
            myInt = myInt + 1
        Loop

        BCC = Chr(myBCC)

    End Function

    Public Function TestBits(ByRef myStr As String) As String
        'Various routines used to decode test bit values (See 5.2.1.2)

        Dim myTest As Integer

        ' Parses the text as hexadecimal and lists the low four bits as labels 1 to 4. For
        ' example, "B" is 11, which has bits 1, 2 and 8 set, so it gives "1 2 4 ". Text that does
        ' not parse gives 0 and "".
        myTest = Val("&H" & myStr)

        TestBits = ""
        If (myTest And 1) Then TestBits = TestBits & "1 "
        If (myTest And 2) Then TestBits = TestBits & "2 "
        If (myTest And 4) Then TestBits = TestBits & "3 "
        If (myTest And 8) Then TestBits = TestBits & "4 "

    End Function

    Public Function TestPort1(ByRef myStr As String) As String
        'Various routines used to decode test bit values (See 5.2.1.2)

        Dim myTest As Integer

        ' Labels are added in the order P2, S2, S4, not by bit value. For example, "E0" is 224,
        ' with bits 128, 64 and 32 set, and gives "P2 S2 S4 ".
        myTest = Val("&H" & myStr)

        TestPort1 = ""
        If (myTest And 64) Then TestPort1 = TestPort1 & "P2 "
        If (myTest And 32) Then TestPort1 = TestPort1 & "S2 "
        If (myTest And 128) Then TestPort1 = TestPort1 & "S4 "

    End Function

    Public Function TestPort2(ByRef myStr As String) As String
        'Various routines used to decode test bit values (See 5.2.1.2)

        Dim myTest As Integer

        ' For example, "3B" is 59 = 32 + 16 + 8 + 2 + 1 and gives "P1 S1 P3 S3 P4 ", again in the
        ' order the tests are written.
        myTest = Val("&H" & myStr)

        TestPort2 = ""
        If (myTest And 8) Then TestPort2 = TestPort2 & "P1 "
        If (myTest And 2) Then TestPort2 = TestPort2 & "S1 "
        If (myTest And 32) Then TestPort2 = TestPort2 & "P3 "
        If (myTest And 16) Then TestPort2 = TestPort2 & "S3 "
        If (myTest And 1) Then TestPort2 = TestPort2 & "P4 "

    End Function

    ''' <summary>
    ''' Only the second-to-last character is tested, and only when the string is longer than 3
    ''' characters. A 5-character string with ETX at position 4 passes, while any string of 3 or
    ''' fewer characters fails.
    ''' </summary>
    Public Function TestETX(ByRef myStr As String) As Boolean
        'Check if ETX is followed only by the block check character

        ' Assume false
        TestETX = False

        If Len(myStr) > 3 Then
            If (Mid(myStr, Len(myStr) - 1, 1) = Flag.ETX) Then TestETX = True
        End If

    End Function

    ''' <summary>
    ''' Returns the 1-based position of the first ETX, or 0 when there is none or the string is
    ''' empty. Flag_Macro uses a result below Len to detect that at least one character follows the
    ''' ETX.
    ''' </summary>
    Public Function FindETX(ByRef myStr As String) As Integer
        'Find ETX in the string

        Dim myCnt As Integer

        ' Assume ETX not found
        FindETX = 0

        If (Len(myStr) > 0) Then
            For myCnt = 1 To Len(myStr)
                If (Mid(myStr, myCnt, 1) = Flag.ETX) Then
                    FindETX = myCnt
                    Exit For
                End If
            Next myCnt
        End If

    End Function


    End Module
