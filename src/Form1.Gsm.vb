' Runs a bench test of a GSM-capable device over SerialPort1, logging each step to txtDump and
' advancing pBar, and also holds small form handlers for the index text boxes and channel check
' boxes. Every device call goes through the Flag_* helpers with the same SerialPort1, ComFlag.Text
' and Timer2 arguments. btnGSM_Click runs TestGSM in mode 1 repeatedly, one SIM per round. Within
' TestGSM, the GSM module is switched on with macro "60" and must be switched off with macro "22"
' on every exit path after that, which the powerOn flag tracks.
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With mode &gt; 0 the device checks (link, serial number, firmware, hardware ID, memory,
    ''' voltage, temperature, clearing the stored SIM number) run first; mode 0 starts at the PIN
    ''' step. Failures jump to nok1 for cleanup, and successes jump to nok2, which skips it. The
    ''' result is the stored SIM number text with its first and last characters removed, or the
    ''' read-back of a number written from txtDEVMSISDN; it is empty on every failure.
    ''' </summary>
    Private Function TestGSM(mode As Integer) As String
        TestGSM = String.Empty
        Dim i As Integer
        Dim tmpStr As String
        Dim reading As Integer
        Dim lastStatus As Integer
        Dim signalText As String
        Dim phone As String
        Dim intV As Integer
        ' Set just before macro "60" is sent, so that nok1 and the Catch block send the shutdown
        ' macro even when activation gave no ACK.
        Dim powerOn As Boolean = False
        Try
            If mode > 0 Then
                txtDump.Text = String.Empty
                '###########################
                Flag_Break(SerialPort1, ComFlag.Text, "5")
                'check comm
                txtDump.Text = "Connect COM..."
                ' The link check is tried twice; only two empty replies in a row fail the test.
                tmpStr = Flag_Sign(SerialPort1, ComFlag.Text, Timer2, "5")
                If tmpStr = "" Then
                    tmpStr = Flag_Sign(SerialPort1, ComFlag.Text, Timer2, "5")
                    If tmpStr = "" Then
                        GoTo nok1
                    End If
                End If
                txtDump.Text &= " OK" & vbCrLf
                '###########################
                If tmpStr.Length > 3 Then tmpStr = Microsoft.VisualBasic.Right(tmpStr, 3)
                ' Only the last three characters of the sign-on reply are shown as the type.
                txtDump.Text &= "Type: " & tmpStr & vbCrLf
                pBar.PerformStep()
                '###########################
                'serial number
                txtDump.Text &= "Serial number: "
                ' A serial number of any length other than 8 characters is treated as a bad reply,
                ' with a message box before failing.
                tmpStr = Register_Read("00", "0007")
                If Len(tmpStr) <> 8 Then
                    MsgBox("Error in device serial number!", MsgBoxStyle.Exclamation)
                    GoTo nok1
                End If
                txtDump.Text &= tmpStr & vbCrLf
                pBar.PerformStep()
                '###########################
                'firmware version
                txtDump.Text &= "Firmware version: "
                tmpStr = Register_Read("00", "0202")
                ' The firmware reply must be exactly 7 characters long; the hardware ID below is
                ' shown without any check.
                If Len(tmpStr) <> 7 Then
                    GoTo nok1
                End If
                txtDump.Text &= tmpStr & vbCrLf
                pBar.PerformStep()
                '###########################
                'hardware ID
                txtDump.Text &= "Hardware ID: "
                tmpStr = Register_Read("00", "0080")
                txtDump.Text &= tmpStr & vbCrLf
                pBar.PerformStep()
                '###########################
                'memory size
                txtDump.Text &= "Memory size: "
                tmpStr = Register_Read("00", "0204")
                ' Memory size passes only when the reply is exactly one of these two strings.
                If Not (StrComp(tmpStr, "00800000", CompareMethod.Binary) = 0 Or StrComp(tmpStr, "00400000", CompareMethod.Binary) = 0) Then
                    GoTo nok1
                End If
                txtDump.Text &= tmpStr & vbCrLf
                pBar.PerformStep()
                '###########################
                txtDump.Text &= "Voltage: "
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0209", "5")
                If tmpStr = String.Empty Then
                    GoTo nok1
                End If
                ' Drops the first and last character of the reply and keeps the text between them.
                tmpStr = Mid(tmpStr, 2, Len(tmpStr) - 2)
                ' Parsed as hexadecimal into an integer, so the check below works on whole
                ' numbers: "0003" gives 3, which is below 3.4 and fails, and "0004" gives 4, which
                ' passes.
                intV = Convert.ToInt16(tmpStr, 16)
                txtDump.Text &= intV.ToString & "V" & vbCrLf
                If intV < 3.4 Then
                    txtDump.Text &= "Voltage is too low!"
                    GoTo nok1
                End If
                pBar.PerformStep()
                '###########################
                txtDump.Text &= "Temperature: "
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0207", "5")
                If tmpStr = String.Empty Then
                    GoTo nok1
                End If
                ' Two hex byte pairs from positions 2 and 4 form a 16-bit value (high * 256 +
                ' low). For example, 01 and 00 give 256, Str gives " 256", and the last three
                ' characters "256" are shown as 25.6°C.
                intV = 256 * CByte(hex_to_int(Mid(tmpStr, 2, 2)))
                intV = intV + CByte(hex_to_int(Mid(tmpStr, 4, 2)))
                tmpStr = Microsoft.VisualBasic.Right(Str(intV), 3)
                txtDump.Text &= Microsoft.VisualBasic.Left(tmpStr, 2) & "." & Microsoft.VisualBasic.Right(tmpStr, 1) & "°C"
                ' The accepted range is 100 to 400 on the three-digit text, which is 10.0 to 40.0
                ' °C as displayed.
                If Val(tmpStr) < 100 Or Val(tmpStr) > 400 Then
                    GoTo nok1
                End If
                txtDump.Text &= " OK" & vbCrLf
                pBar.PerformStep()
                '###########################
                'reset SIM PhoneNumber
                txtDump.Text &= "Reset SIM phone number...  "
                ' Writes "0000" to register 0501, then reads it back; the step passes only if the
                ' read-back, stripped of its outer characters, is exactly "0000".
                If Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0501", "0000", "5") = False Then
                    GoTo nok1
                End If
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0501", "5")
                If tmpStr = String.Empty Then
                    GoTo nok1
                End If
                tmpStr = Mid(tmpStr, 2, Len(tmpStr) - 2)
                If StrComp(tmpStr, "0000", CompareMethod.Binary) <> 0 Then
                    GoTo nok1
                End If
                txtDump.Text &= "OK" & vbCrLf
                pBar.PerformStep()
            End If
            '###########################
            'SIM PIN
            txtDump.Text &= "SIM PIN: "
            ' An empty PIN field skips both the write and the verification; otherwise the value
            ' read back must match the field text.
            If txtPIN.Text.Length > 0 Then
                If Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0500", txtPIN.Text, "5") = False Then
                    GoTo nok1
                End If
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0500", "5")
                If tmpStr = String.Empty Then
                    GoTo nok1
                End If
                tmpStr = Mid(tmpStr, 2, Len(tmpStr) - 2)
                txtDump.Text &= tmpStr & vbCrLf
                If StrComp(tmpStr, txtPIN.Text) <> 0 Then GoTo nok1
            Else
                txtDump.Text &= "none" & vbCrLf
            End If
            pBar.PerformStep()
            '###########################
            'activate GSM
            txtDump.Text &= "Activate GSM..."
            powerOn = True
            ' Without an ACK nothing is logged here, and control falls past the End If into nok1,
            ' which records the error and still sends the shutdown macro.
            If Flag_Macro(SerialPort1, ComFlag.Text, Timer2, "60", "5") <> "ACK" Then
                'no ack
            Else
                txtDump.Text &= " OK" & vbCrLf
                pBar.PerformStep()
                '###########################
                'wait on network
                txtDump.Text &= "GSM status..." & vbCrLf
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "050F", "5")
                ' The status code is the hex byte at positions 2 to 3 of the reply.
                reading = CByte(hex_to_int(Mid(tmpStr, 2, 2)))
                lastStatus = 0
                ' Polling runs only for an initial status of 0 to 4; a status already above 4, an
                ' error code included, goes straight to the checks below.
                If reading <= 4 AndAlso reading >= 0 Then
                    i = 0
                    ' Polls once a second. Ends on a status above 5, on status 0, or after more
                    ' than 30 polls, about 31 seconds.
                    Do
                        Thread.Sleep(1000)
                        tmpStr = ""
                        tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "050F", "5")
                        reading = CByte(hex_to_int(Mid(tmpStr, 2, 2)))
                        i = i + 1

                        ' Logs a status only when it changes, so a repeated status prints once;
                        ' codes not listed here, such as 5, update lastStatus silently.
                        If reading <> lastStatus Then
                            Select Case reading
                                Case 1
                                    txtDump.Text &= "GSM activated..." & vbCrLf
                                Case 2
                                    txtDump.Text &= "GSM ready..." & vbCrLf
                                Case 3
                                    txtDump.Text &= "SIM OK." & vbCrLf & "Registering to GSM network..." & vbCrLf
                                Case 4
                                    txtDump.Text &= "Registered!" & vbCrLf
                                Case 101
                                    txtDump.Text &= " ERROR AT" & vbCrLf
                                Case 102
                                    txtDump.Text &= " ERROR PIN" & vbCrLf
                                Case 103
                                    txtDump.Text &= " ERROR REG" & vbCrLf
                                Case 104
                                    txtDump.Text &= " ERROR PMS" & vbCrLf
                            End Select
                            lastStatus = reading
                        End If
                        ' Status 0 inside the loop means the module dropped back to inactive,
                        ' which fails at once.
                        If reading = 0 Then
                            txtDump.Text &= "GSM not activated!" & vbCrLf
                            GoTo nok1
                        End If
                        If i > 30 Then
                            txtDump.Text &= "GSM timeout!" & vbCrLf
                            GoTo nok1
                        End If
                        ' Each poll advances the bar; pBar allows 40 steps per run.
                        pBar.PerformStep()
                    Loop Until reading > 5
                End If
                ' The error codes (101 to 104) fail the test.
                If reading > 100 Then GoTo nok1
                'signal strength
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0520", "5")
                ' The signal level is the hex byte at positions 2 to 3, and the labels come from
                ' its range.
                reading = CByte(hex_to_int(Mid(tmpStr, 2, 2)))
                If reading = 0 Then
                    signalText = "NO SIGNAL"
                ElseIf reading < 6 Then
                    signalText = "TOO LOW"
                ElseIf reading < 9 Then
                    signalText = "LOW"
                ElseIf reading < 15 Then
                    signalText = "GOOD"
                ElseIf reading < 99 Then
                    signalText = "EXCELLENT"
                Else
                    signalText = "ERROR"
                End If
                ' The dBm figure is 2 × reading − 113; for example, reading 10 gives −93 dBm GOOD,
                ' and reading 0 gives −113 dBm NO SIGNAL.
                signalText = ((113 - reading * 2) * -1) & " dBm " & signalText
                txtDump.Text &= signalText & vbCrLf
                ' Only reading 0 or above 130 fails here; the other labels are shown without
                ' affecting the result.
                If reading = 0 Or reading > 130 Then
                    GoTo nok1
                End If
                'shut down GSM
                If Flag_Macro(SerialPort1, ComFlag.Text, Timer2, "22", "5") <> "ACK" Then
                    ' A shutdown without ACK fails the test, and powerOn stays True so that nok1
                    ' sends the macro again.
                    GoTo nok1
                Else
                    txtDump.Text &= "Shut down GSM" & vbCrLf
                    ' Cleared so that the error paths below do not send the shutdown macro a
                    ' second time.
                    powerOn = False
                    pBar.PerformStep()
                End If
                '###########################
                'read IMEI
                txtDump.Text &= "IMEI: "
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "050A", "5")
                ' The IMEI is taken as the 15 characters starting at position 2.
                tmpStr = Mid(tmpStr, 2, 15)
                txtDump.Text &= tmpStr & vbCrLf
                If tmpStr = String.Empty Or tmpStr = "000000000000000" Then
                    txtDump.Text &= "Error in IMEI!" & vbCrLf
                    ' Jumps to nok2, past nok1, so in mode 1 the bar is not reset and Flag_Break
                    ' is not sent; the GSM module is already off at this point.
                    GoTo nok2
                End If
                pBar.PerformStep()
                '###########################
                'reading Device MSISDN
                phone = String.Empty
                txtDump.Text &= "SIM phone number: "
                tmpStr = ""
                tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "050B", "5")
                ' An empty reply means the SIM reports no own number. In mode 1 this only warns
                ' and then falls through to nok1. In mode 0 the number typed in txtDEVMSISDN is
                ' written and verified instead.
                If tmpStr = String.Empty Then
                    If mode > 0 Then
                        tmpStr = "SIM phone number: none" & vbCrLf & "Signal strength: " & signalText & vbCrLf
                        tmpStr = "WARNING: This SIM has no own number! Enter the SIM phone number manually for valid configuration!"
                        MsgBox(tmpStr, MsgBoxStyle.Exclamation)
                    Else
                        If txtDEVMSISDN.Text = String.Empty Then
                            MsgBox("This SIM has no own number and SIM phone number field is empty! Enter the SIM phone number manually for valid configuration!", MsgBoxStyle.Exclamation)
                        Else
                            txtDump.Text &= "writing "
                            ' PhoneNumber converts the typed number into the form written to
                            ' register 0501; the read-back becomes the return value.
                            phone = PhoneNumber(txtDEVMSISDN.Text)
                            If Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0501", phone, "5") = False Then
                                GoTo nok1
                            End If
                            tmpStr = ""
                            tmpStr = Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0501", "5")
                            If tmpStr = String.Empty Then
                                GoTo nok1
                            End If
                            tmpStr = Mid(tmpStr, 2, Len(tmpStr) - 2)
                            txtDump.Text &= tmpStr & vbCrLf & "GSM test done!" & vbCrLf
                            TestGSM = tmpStr
                            GoTo nok2
                        End If
                    End If
                Else
                    'decode phone number
                    If tmpStr.Length > 0 Then
                        ' The raw reply is shortened by one character at each end; the decoded
                        ' number is only displayed, and the return value below is this shortened
                        ' raw text.
                        tmpStr = Mid(tmpStr, 2, tmpStr.Length - 2)
                        phone = decodePhoneNumber(tmpStr)
                        txtDump.Text &= phone & vbCrLf
                        txtDump.Text &= tmpStr & vbCrLf
                    End If
                    pBar.PerformStep()
                    TestGSM = tmpStr
                    txtDump.Text &= "GSM test done!" & vbCrLf
                    ' Mode 1 shows a summary box with the decoded number and the signal text for
                    ' the operator.
                    If mode > 0 Then
                        tmpStr = "SIM phone number: " & phone & vbCrLf & "Signal strength: " & signalText & vbCrLf
                        MsgBox(tmpStr)
                    End If
                    GoTo nok2
                End If
            End If
' Reached by GoTo on any failure and by fall-through when activation gave no ACK or a SIM without
' its own number was tested in mode 1.
nok1:
            ' " ERROR" is logged only in mode 0; mode 1 relies on the earlier log lines and the
            ' reset bar.
            If mode = 0 Then txtDump.Text &= " ERROR" & vbCrLf
            If powerOn Then
                Flag_Macro(SerialPort1, ComFlag.Text, Timer2, "22", "5")
                txtDump.Text &= "Shut down GSM"
            End If
            ' In mode 1 the bar is zeroed and Flag_Break is sent, matching the Flag_Break issued
            ' at the start of the mode 1 checks.
            If mode > 0 Then
                pBar.Value = 0
                Flag_Break(SerialPort1, ComFlag.Text, "5")
            End If
        Catch ex As Exception
            ' Unexpected failures land here, for example Convert.ToInt16 on a reply that is not
            ' hex, or Mid receiving a negative length from a one-character reply; cleanup mirrors
            ' nok1.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            txtDump.Text &= " EXCEPTIONAL ERROR" & ex.Message
            If powerOn Then
                Flag_Macro(SerialPort1, ComFlag.Text, Timer2, "22", "5")
                txtDump.Text &= "Shut down GSM"
            End If
            If mode > 0 Then
                pBar.Value = 0
                Flag_Break(SerialPort1, ComFlag.Text, "5")
            End If
        End Try
' Placed outside the Try, so the success jumps leave the function without running any cleanup.
nok2:
    End Function

    ''' <summary>
    ''' Writes Version = 1.01 under section Main of the file named msfname through writeINI; returns
    ''' False after a message box when the write fails.
    ''' </summary>
    Private Function createMsf(msfname As String) As Boolean
        createMsf = False
        If writeINI("Main", "Version", msfname, "1.01") = False Then
            MsgBox("Error in config file repository! Check repository path field!", MsgBoxStyle.Exclamation)
        Else
            createMsf = True
        End If
    End Function

    ''' <summary>
    ''' The other action buttons are disabled so that no second operation starts while a test is
    ''' running.
    ''' </summary>
    Private Sub btnGSM_Click(sender As Object, e As EventArgs) Handles btnGSM.Click
        btnInstall.Enabled = False
        btnLoadJob.Enabled = False
        btnSaveJob.Enabled = False
        btnGSM.Enabled = False
        Do
            With pBar
                .Minimum = 0
                .Maximum = 40
                .Step = 1
                .Value = 0
            End With
            ' Each round resets the bar to 0 to 40 in steps of 1, tests one SIM in mode 1 and
            ' ignores the returned number. The loop repeats until the operator answers No.
            TestGSM(1)
            ' Fills the bar after every run, whatever the result, including after nok1 has reset
            ' it to 0.
            pBar.Value = pBar.Maximum
        Loop Until MsgBox("Done! Test another SIM?" & vbCrLf & "Replace SIM and click Yes", MsgBoxStyle.YesNo) = MsgBoxResult.No
        btnInstall.Enabled = True
        btnLoadJob.Enabled = True
        btnSaveJob.Enabled = True
        btnGSM.Enabled = True
    End Sub

    ''' <summary>
    ''' Shared by the four high-index boxes. Text longer than 9 characters is cut to 9. Non-digits
    ''' are stripped only when a letter is present, so "12a" becomes "12", but "12-" is kept.
    ''' Setting Text raises this handler again with the corrected text, which then passes silently.
    ''' </summary>
    Private Sub txtIndexHi_TextChanged(sender As Object, e As EventArgs) Handles txtIndexHi1.TextChanged, txtIndexHi2.TextChanged, txtIndexHi3.TextChanged, txtIndexHi4.TextChanged
        Dim target As TextBox = sender
        If target.Text.Length > 9 Then
            MsgBox("Maximum of 9 digits allowed!", MsgBoxStyle.Exclamation)
            target.Text = Microsoft.VisualBasic.Left(target.Text, 9)
        End If
        Dim chars As Char() = target.Text.ToCharArray()
        If chars.Any(AddressOf Char.IsLetter) Then
            MsgBox("Digits allowed only!", MsgBoxStyle.Exclamation)
            target.Text = New String(chars.Where(AddressOf Char.IsDigit).ToArray())
        End If
    End Sub

    ''' <summary>
    ''' Same rules as the high-index handler, with a limit of 5 characters.
    ''' </summary>
    Private Sub txtIndexLo_TextChanged(sender As Object, e As EventArgs) Handles txtIndexLo1.TextChanged, txtIndexLo2.TextChanged, txtIndexLo3.TextChanged, txtIndexLo4.TextChanged
        Dim target As TextBox = sender
        If target.Text.Length > 5 Then
            MsgBox("Maximum of 5 digits allowed!", MsgBoxStyle.Exclamation)
            target.Text = Microsoft.VisualBasic.Left(target.Text, 5)
        End If
        Dim chars As Char() = target.Text.ToCharArray()
        If chars.Any(AddressOf Char.IsLetter) Then
            MsgBox("Digits allowed only!", MsgBoxStyle.Exclamation)
            target.Text = New String(chars.Where(AddressOf Char.IsDigit).ToArray())
        End If
    End Sub

    Private Sub ChannelCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Channel1.CheckedChanged,
        Channel2.CheckedChanged,
        Channel3.CheckedChanged,
        Channel4.CheckedChanged

        Dim target As CheckBox = sender
        ' All four channel check boxes share this path.
        ChangeChannelControlsState(target)
    End Sub

    Private Sub ChangeChannelControlsState(ByVal channelStateCheckBox As CheckBox)
        ' Every GroupBox in the check box's parent container is enabled or disabled together. The
        ' CheckState converts to Boolean, so Unchecked disables the boxes, and Checked or
        ' Indeterminate enables them.
        For Each ctrl In channelStateCheckBox.Parent.Controls.Cast(Of Control).OfType(Of GroupBox)
            ctrl.Enabled = channelStateCheckBox.CheckState
        Next
    End Sub
End Class
