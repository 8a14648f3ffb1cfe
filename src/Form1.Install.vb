' Runs the whole install sequence for a logger when the Install button is clicked. It validates
' the form, reads and checks the device's status registers, and writes device-wide, SMS and
' per-channel meter, logging and schedule settings over SerialPort1 through the Flag helpers. Each
' write is read back and compared before the confirmed value goes into the settings or per-channel
' dictionaries. Those dictionaries then feed the server import and the MSF setting file. Progress
' goes to txtDump and pBar, and any failed check jumps to one shared ErrorMessage label. The
' action buttons are disabled for the run and re-enabled on the success path, at the error label
' and in the Catch block.
Imports System.IO
Imports System.IO.Ports
Imports System.ServiceModel
Imports System.Windows

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler drives every device exchange in sequence on the UI thread, so the form is busy
    ''' until the last read-back completes. No step starts before the previous one has been
    ''' confirmed.
    ''' </summary>
    Private Sub btnInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstall.Click
        '----------------------------------------------------------------
        'Install
        '----------------------------------------------------------------
        Dim channels As New ArrayList
        ' Device-wide values keyed by fixed names for CreateSettingList and WriteSettingFile.
        ' Dictionary.Add throws on a repeated key, so each key is added exactly once per click;
        ' the dictionary is new on each click.
        Dim settings As New Dictionary(Of String, String)
        ' One settings dictionary per configured channel, keyed by channel number. Only channels
        ' that pass every step are added.
        Dim ChannelData As New Dictionary(Of Integer, Dictionary(Of String, String))
        Dim data As String
        ' Reused for several decoded numbers: the voltage, the temperature, the per-channel unit
        ' scalar and values shown in the log. The unit scalar must be turned into scalarHex before
        ' the later reuses overwrite it.
        Dim scalar As Integer

        Try
            '----------------------------------------------------------------
            'Collect channels
            '----------------------------------------------------------------
            If Channel1.Checked = True Then channels.Add("1")
            If Channel2.Checked = True Then channels.Add("2")
            If Channel3.Checked = True Then channels.Add("3")
            If Channel4.Checked = True Then channels.Add("4")

            '-----------------------------------------------------
            'Check if at least one channel has been selected
            '-----------------------------------------------------
            If channels.Count = 0 Then
                ' Nothing has been sent to the device yet, so leaving here needs no cleanup and
                ' the buttons are still enabled.
                MsgBox("No channel has been selected for setup! Please select at least one channel first.", vbExclamation)
                Exit Sub
            End If

            '-----------------------------------------------------
            'Check mandatory fields
            '-----------------------------------------------------
            txtDump.Text = String.Empty
            ' The log is cleared first, so a fresh run never shows output from an earlier attempt.
            ' Validation gets the selected channels so that only their fields are checked, and a
            ' failure ends the click before any serial traffic.
            If ValidateInputFields(channels) = False Then Exit Sub

            '-----------------------------------------------------
            'Check if it is okay to override settings
            '-----------------------------------------------------
            If MsgBox("All device settings will be reset! Continue?", vbQuestion + vbYesNo + vbCritical) = vbNo Then Exit Sub

            '-----------------------------------------------------
            'Set progress bar and disable execute button
            '-----------------------------------------------------
            btnInstall.Enabled = False
            btnLoadJob.Enabled = False
            btnSaveJob.Enabled = False
            btnGSM.Enabled = False
            ' This step runs before the range is reset, and Value = 0 just below cancels it, so
            ' the bar starts from zero on a 0 to 75 scale.
            pBar.PerformStep()
            pBar.Minimum = 0
            pBar.Maximum = 75
            pBar.Step = 1
            pBar.Value = 0
            ' The timestamp is appended without a line break, so it sits directly in front of the
            ' first separator line.
            txtDump.Text &= DateTime.Now.ToString
            txtDump.Text &= "-------------------------------" & vbNewLine _
                & "Device Status" & vbNewLine _
                & "-------------------------------" & vbNewLine

            '-----------------------------------------------------
            'Make sure all timers are off
            '-----------------------------------------------------
            pBar.PerformStep()
            ' Sends the break first, using the same call the error handler makes when it stops the
            ' device after a failure.
            Flag.Flag_Break(SerialPort1, ComFlag.Text, 5)

            '-----------------------------------------------------
            'Check device type
            '-----------------------------------------------------
            txtDump.Text &= "Connect COM..."
            ' Sign-on is tried once more if the first attempt returns an empty string. Two empty
            ' replies in a row count as a connection failure.
            data = Flag.Flag_Sign(SerialPort1, ComFlag.Text, Timer2, 5)
            If data = "" Then
                data = Flag.Flag_Sign(SerialPort1, ComFlag.Text, Timer2, 5)
                If data = "" Then GoTo ErrorMessage
            End If
            txtDump.Text &= " OK" & vbNewLine
            ' Only the last three characters are kept as the device type. For example, a
            ' five-character reply "AB123" becomes "123"; replies of three characters or fewer are
            ' kept whole.
            If data.Length > 3 Then data = Strings.Right(data, 3)
            txtDump.Text &= "Type: " & data & vbNewLine
            settings.Add("x4type", data)

            '-----------------------------------------------------
            'Check time
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Time: "
            ' The device clock is read from register 0101 of group "00". It must be exactly 12
            ' characters long, and this is the same register the sync step writes later.
            data = Register_Read("00", "0101")
            If Len(data) <> 12 Then
                MsgBox("Error in time!", vbExclamation)
                GoTo ErrorMessage
            End If
            txtDump.Text &= data & vbNewLine

            '-----------------------------------------------------
            'Check serial number
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Serial number: "
            ' The logger serial must be exactly 8 characters. StrComp returns 0 only for identical
            ' strings, so the check below rejects a logger serial equal to the channel 1 meter
            ' serial box, whichever channels are selected.
            data = Register_Read("00", "0007")
            If Len(data) <> 8 Then
                MsgBox("Error in device serial number!", vbExclamation)
                GoTo ErrorMessage
            End If
            txtDump.Text &= data & vbNewLine
            If StrComp(txtSerial1.Text, data) = 0 Then
                MsgBox("Meter serial number must not be equal to the serial number of the logger!", vbExclamation)
                GoTo ErrorMessage
            End If
            settings.Add("SerNo", data)

            '-----------------------------------------------------
            'Check firmware version
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Firmware version: "
            ' Only the length of the firmware reply is checked, exactly 7 characters; its content
            ' is stored unchanged.
            data = Register_Read("00", "0202")
            If Len(data) <> 7 Then GoTo ErrorMessage
            txtDump.Text &= data & vbNewLine
            settings.Add("SoftVer", data)

            '-----------------------------------------------------
            'Check hardware id
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Hardware ID: "
            ' The hardware reply is logged and stored with no length or empty check, so even an
            ' empty string ends up under HardVer.
            data = Register_Read("00", "0080")
            txtDump.Text &= data & vbNewLine
            settings.Add("HardVer", data)

            '-----------------------------------------------------
            'Check memory size
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Memory size: "
            data = Register_Read("00", "0204")
            ' Memory size must equal one of two exact strings, and any other reply is an error.
            ' The value is logged but not stored in settings.
            If StrComp(data, "00800000") <> 0 And StrComp(data, "00400000") <> 0 Then GoTo ErrorMessage
            txtDump.Text &= data & vbNewLine

            '-----------------------------------------------------
            'Check battery voltage
            '-----------------------------------------------------
            pBar.PerformStep()
            txtDump.Text &= "Voltage: "
            data = ""
            ' Flag_Read returns the raw reply, which carries one extra character at each end, or
            ' an empty string on failure. Clearing data first ensures a stale value cannot survive
            ' a failed read.
            data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0209", 5)
            If data = String.Empty Then GoTo ErrorMessage
            ' Keeps every character except the first and last; a six-character reply keeps its
            ' characters 2 to 5. The remainder is parsed as hexadecimal into a 16-bit value, so
            ' "0003" gives 3, and text that is not valid hex throws into the Catch block.
            data = Mid(data, 2, Len(data) - 2)
            scalar = Convert.ToInt16(data, 16)
            txtDump.Text &= scalar.ToString & "V" & vbNewLine
            ' scalar is an Integer, so this comparison is true for whole values of 3 or less. On
            ' that branch the log notes the low voltage, the configuration block is skipped, and
            ' execution falls straight into the ErrorMessage label after End If.
            If scalar < 3.4 Then
                txtDump.Text &= "Voltage is too low!"
            Else
                pBar.PerformStep()
                txtDump.Text &= "Temperature: "
                data = ""
                ' The temperature reply is not trimmed with Mid. Instead, the two character pairs
                ' after the first character are read directly below.
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0207", 5)
                If data = String.Empty Then GoTo ErrorMessage
                ' The first pair is weighted by 256 and the second is added, giving a 16-bit value
                ' in tenths. For example, pairs worth 0 and 235 give 235.
                scalar = 256 * CByte(hex_to_int(Mid$(data, 2, 2)))
                scalar = scalar + CByte(hex_to_int(Mid$(data, 4, 2)))
                ' Str puts a leading space before non-negative numbers, and Right then keeps the
                ' last three characters. So 235 becomes "235", which is shown as "23.5°C".
                data = Strings.Right(Str(scalar), 3)
                txtDump.Text &= Strings.Left(data, 2) & "." & Strings.Right(data, 1) & "°C"
                ' The reading is shown before this range test runs. Values below 100 or above 400,
                ' that is outside 10.0 to 40.0 °C, abort the install.
                If Val(data) < 100 Or Val(data) > 400 Then GoTo ErrorMessage
                txtDump.Text &= " OK" & vbNewLine

                '-----------------------------------------------------
                'Make sure all timers are off
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "Reset device... "
                ' Macro "44" counts as successful only when the reply is exactly "ACK"; any other
                ' reply, including an empty one, is an error.
                If Flag.Flag_Macro(SerialPort1, ComFlag.Text, Timer2, "44", 5) <> "ACK" Then GoTo ErrorMessage
                txtDump.Text &= " OK" & vbNewLine

                '-----------------------------------------------------
                'Sync time with PC
                '-----------------------------------------------------
                pBar.PerformStep()
                Dim time As String
                txtDump.Text &= "Sync time with PC: "

                ' The PC time from syncPCtime is written to clock register 0101, the same register
                ' checked above. It is logged only after the write succeeds and, unlike the
                ' settings below, is not read back.
                time = syncPCtime()
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0101", time, 5) = False Then GoTo ErrorMessage
                txtDump.Text &= time & vbNewLine
                txtDump.Text &= "-------------------------------" & vbNewLine _
                              & "Device Configuration" & vbNewLine _
                              & "-------------------------------" & vbNewLine

                '-----------------------------------------------------
                'Set device description
                '-----------------------------------------------------
                txtDump.Text &= "Device description: "
                ' This is the pattern every setting below follows: write the value, read the
                ' register back, strip the end characters, and require an exact StrComp match with
                ' what was sent. Only the confirmed read-back value is stored under its key. Any
                ' failed write, empty read or mismatch jumps to ErrorMessage.
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0008", txtDevDescription.Text, 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0008", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= data & vbNewLine
                If StrComp(data, txtDevDescription.Text) <> 0 Then GoTo ErrorMessage
                settings.Add("strDevop", data)

                '-----------------------------------------------------
                'Set dexcell gateway token
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "Dexcell gateway token: "
                ' The token goes to register 0604 and is checked character for character against
                ' the text box, so leading or trailing spaces must survive the device round trip.
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0604", txtDexcellToken.Text, 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0604", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= data & vbNewLine
                If StrComp(data, txtDexcellToken.Text) <> 0 Then GoTo ErrorMessage
                settings.Add("dexToken", data)

                '-----------------------------------------------------
                'Set device location
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "Device location: "
                ' Register 000C holds the location and follows the same write, read-back and
                ' compare pattern as the description.
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "000C", txtDevLocation.Text, 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "000C", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= data & vbNewLine
                If StrComp(data, txtDevLocation.Text) <> 0 Then GoTo ErrorMessage
                settings.Add("strDevloc", data)

                '-----------------------------------------------------
                'Enable device identification
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "Enable device identification: "
                ' Identification is switched on with the fixed value "01", and the read-back must
                ' return exactly "01".
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "000D", "01", 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "000D", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= data & vbNewLine
                If StrComp(data, "01") <> 0 Then GoTo ErrorMessage
                settings.Add("strSerialchk", data)

                '-----------------------------------------------------
                'Set DST
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "DST: "
                ' DST is enabled with the fixed value "01" in register 0103, the register next to
                ' the clock register 0101 written above.
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0103", "01", 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0103", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= data & vbNewLine
                If StrComp(data, "01") <> 0 Then GoTo ErrorMessage
                settings.Add("strDst", data)

                '-----------------------------------------------------
                'Sms Configuration
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "-------------------------------" & vbNewLine _
                              & "SMS Configuration" & vbNewLine _
                              & "-------------------------------" & vbNewLine

                '-----------------------------------------------------
                'Set mobile phone number 1
                '-----------------------------------------------------
                Dim pnum As String
                txtDump.Text &= "Data center phone number: "
                ' The number is converted by PhoneNumber before it is written. The read-back is
                ' compared with that converted form, not the raw box text, and the log shows both
                ' lines so a mismatch can be seen.
                pnum = PhoneNumber(txtMSISDN1.Text)
                If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0501", pnum, 5) = False Then GoTo ErrorMessage
                data = ""
                data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0501", 5)
                If data = String.Empty Then GoTo ErrorMessage
                data = Mid(data, 2, Len(data) - 2)
                txtDump.Text &= pnum & vbNewLine & data & vbNewLine
                If StrComp(data, pnum) <> 0 Then GoTo ErrorMessage
                settings.Add("strMsisdn1", data)

                '-----------------------------------------------------
                'Set mobile phone number 2
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "Backup phone number: "
                ' The backup number is optional. An empty box sends nothing, but the key is still
                ' added with an empty value so the later setting list and file see every key.
                If txtMSISDN2.Text.Length > 0 Then
                    pnum = PhoneNumber(txtMSISDN2.Text)
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", "0502", pnum, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", "0502", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= pnum & vbNewLine & data & vbNewLine
                    If StrComp(data, pnum) <> 0 Then GoTo ErrorMessage
                    settings.Add("strMsisdn2", data)
                Else
                    txtDump.Text &= "none" & vbNewLine
                    settings.Add("strMsisdn2", String.Empty)
                End If

                '-----------------------------------------------------
                'Check GSM connection
                '-----------------------------------------------------
                pBar.PerformStep()
                txtDump.Text &= "-------------------------------" & vbNewLine _
                                & "GSM Test" & vbNewLine _
                                & "-------------------------------" & vbNewLine
                ' TestGSM(0) must return a non-empty string. That string is stored as the device's
                ' own number and is not written back to the device.
                data = TestGSM(0)
                If data.Length = 0 Then GoTo ErrorMessage
                settings.Add("strDevmsisdn", data)

                '-----------------------------------------------------
                'Measurement configuration
                '-----------------------------------------------------
                pBar.PerformStep()
                ' These variables are declared outside the loop and overwritten for each channel.
                ' Each channel's value is fully computed before that channel's writes use it.
                Dim scalarHex As String
                Dim meterMode As String
                ' Each pass configures one channel with a new channelSettings dictionary. A
                ' failure in any channel aborts the whole run, so channels already written keep
                ' their new device settings, but none of the run's settings reach the import or
                ' the file.
                For Each channel In channels
                    Dim channelSettings As New Dictionary(Of String, String)
                    Dim MeterName As Control
                    Dim MeterSerial As Control
                    Dim IndexHi As Control
                    Dim IndexLo As Control
                    Dim Unit As ComboBox
                    Dim lblUnit As Label
                    Dim ChObject As ComboBox
                    Dim LpPeriod As ComboBox
                    Dim CaptimeHour As ComboBox
                    Dim CaptimeMinute As ComboBox
                    Dim SmsInterval As ComboBox
                    Dim hour As ComboBox
                    Dim minute As ComboBox
                    Dim DateTimePicker As DateTimePicker

                    '-----------------------------------------------------
                    'Cache meter settings
                    '-----------------------------------------------------
                    MeterName = FindControl("txtMeterName" & channel.ToString, Me)
                    MeterSerial = FindControl("txtSerial" & channel.ToString, Me)
                    IndexHi = FindControl("txtIndexHi" & channel.ToString, Me)
                    IndexLo = FindControl("txtIndexLo" & channel.ToString, Me)
                    Unit = FindControl("cmbUnit" & channel.ToString, Me)
                    lblUnit = FindControl("lblUnits" & channel.ToString, Me)
                    ChObject = FindControl("cmbChObject" & channel.ToString, Me)
                    LpPeriod = FindControl("cmbLpperiod" & channel.ToString, Me)
                    CaptimeHour = FindControl("cmbCaptimeHour" & channel.ToString, Me)
                    CaptimeMinute = FindControl("cmbCaptimeMinute" & channel.ToString, Me)
                    SmsInterval = FindControl("cmbSMSinterval" & channel.ToString, Me)
                    hour = FindControl("cmbHour" & channel.ToString, Me)
                    minute = FindControl("cmbMinute" & channel.ToString, Me)
                    DateTimePicker = FindControl("DateTimePicker" & channel.ToString, Me)
                    txtDump.Text &= "-------------------------------" & vbNewLine _
                                    & "Configuring channel #" & channel.ToString & vbNewLine _
                                    & "-------------------------------" & vbNewLine

                    '-----------------------------------------------------
                    'Get counter value
                    '-----------------------------------------------------
                    If IndexHi.Text.Length = 0 Then
                        MsgBox("Index value missing!", vbExclamation)
                        Exit Sub
                    End If
                    ' The index is parsed as decimal. Text that is not a number, or a value above
                    ' the UInt32 range, throws and is handled by the Catch block.
                    Dim counter As UInt32      'SCS is only capable of holding 2^32. So counter is set to UInt32.
                    Dim nines As String
                    Dim rawacc As String
                    Dim rollover As String
                    Dim datalength As Integer   'take account of the decimal places for the nines length

                    ' Whole cubic metres need no conversion: the index becomes the counter, the
                    ' scalar is 1, and the digit count of the index sets the rollover width.
                    If Unit.SelectedIndex = 2 Then 'm3
                        counter = Convert.ToUInt32(IndexHi.Text, 10)
                        scalar = 1
                        datalength = IndexHi.Text.Length
                    Else
                        If Unit.SelectedIndex < 2 Then
                            'Unit dm3 or liters
                            Dim factor As Integer = 2 - Unit.SelectedIndex
                            ' Integer division by 10^factor drops the digits below one m3. For
                            ' example, with liters "123456" and factor 2, the result is 1234.
                            counter = Convert.ToUInt32(IndexHi.Text, 10) \ Math.Pow(10, factor)
                            ' A negative power of ten is stored as the scalar for the smaller
                            ' units, and the rollover width loses the dropped digits. For example,
                            ' index 0 with "123456" gives counter 1234, scalar -100 and a width of
                            ' 4.
                            scalar = -Math.Pow(10, factor)
                            datalength = IndexHi.Text.Length - factor
                        Else
                            'Unit = dam3 or hl
                            Dim factor As Integer = Unit.SelectedIndex - 2
                            ' Only the first factor digits of IndexLo are used. For example, index
                            ' 3 with IndexHi "1234" and IndexLo "56" takes "5", so the counter is
                            ' 5 + 12340 = 12345, the scalar is 10 and the width is 5.
                            counter = Convert.ToUInt32(Strings.Left(IndexLo.Text, factor), 10)
                            counter += Convert.ToUInt32(IndexHi.Text, 10) * Math.Pow(10, factor)
                            scalar = Math.Pow(10, factor)
                            datalength = IndexHi.Text.Length + factor
                        End If
                    End If

                    '-----------------------------------------------------
                    'Convert counter value to hex
                    '-----------------------------------------------------
                    rawacc = Hex(counter)
                    If rawacc.Length < 8 Then
                        data = String.Empty
                        For d As Integer = rawacc.Length To 7
                            data &= "0"
                        Next
                        rawacc = data & rawacc
                    End If
                    ' The rollover is the largest number with as many digits as the index. A width
                    ' of 5 gives "99999", which Hex converts to "1869F", padded to "0001869F".
                    nines = String.Empty
                    For n As Integer = 1 To datalength
                        nines &= "9"
                    Next
                    rollover = Hex(nines)
                    If rollover.Length < 8 Then
                        data = String.Empty
                        For d As Integer = rollover.Length To 7
                            data &= "0"
                        Next
                        rollover = data & rollover
                    End If
                    ' This must run before the meter-mode step reuses scalar for display. The
                    ' device takes four hex digits: 10 becomes "A", padded to "000A", while -10
                    ' gives the Integer form "FFFFFFF6", cut to its last four digits "FFF6".
                    scalarHex = Hex(scalar)
                    If scalarHex.Length < 4 Then
                        data = String.Empty
                        For d As Integer = scalarHex.Length To 3
                            If scalar < 0 Then
                                scalarHex = "F" & scalarHex
                            Else
                                scalarHex = "0" & scalarHex
                            End If
                        Next
                        scalarHex = data & scalarHex
                    Else
                        scalarHex = Strings.Right(scalarHex, 4)
                    End If

                    '-----------------------------------------------------
                    'Convert time values to hex
                    '-----------------------------------------------------
                    Dim captime As String
                    Dim sendtime As String
                    ' Each hour and minute value goes through int_to_hex with width 2, and the
                    ' results are joined hour first. The capture time and the send time are built
                    ' the same way from separate combo boxes.
                    captime = int_to_hex(Val(CaptimeHour.Text), 2) & int_to_hex(Val(CaptimeMinute.Text), 2)
                    sendtime = int_to_hex(Val(hour.Text), 2) & int_to_hex(Val(minute.Text), 2)

                    '-----------------------------------------------------
                    'Set meter mode
                    '-----------------------------------------------------
                    txtDump.Text &= "-------------------------------" & vbNewLine _
                                    & "Meter Configuration" & vbNewLine _
                                    & "-------------------------------" & vbNewLine
                    txtDump.Text &= "Channel " & channel.ToString & " mode: "
                    data = ""
                    ' Channel registers use the group "0" plus the channel, so channel 3 reads
                    ' group "03". The mode is only read here, shown as a decimal value and kept in
                    ' meterMode; nothing is written to 0C10.
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C10", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    scalar = Convert.ToInt16(data, 16)
                    txtDump.Text &= scalar.ToString & vbNewLine
                    meterMode = data

                    '-----------------------------------------------------
                    'Set meter name
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Meter name: "
                    ' The meter name goes to the channel's own group, register 0C02, and must read
                    ' back identical to the text box.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C02", MeterName.Text, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C02", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, MeterName.Text) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strMeterinfo", data)

                    '-----------------------------------------------------
                    'Set meter serial number
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Meter serial number: "
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C01", MeterSerial.Text, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C01", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, MeterSerial.Text) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strMeterid", data)

                    '-----------------------------------------------------
                    'Set measurement units
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Measurement units: "
                    ' The unit code is "0" followed by the combo index, so index 2 sends "02". The
                    ' read-back is compared against the same expression.
                    data = "0" & ChObject.SelectedIndex.ToString
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C18", data, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C18", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "0" & ChObject.SelectedIndex.ToString) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strChobject", data)

                    '-----------------------------------------------------
                    'Set counter value
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Counter value: "
                    ' The padded hex counter is written to register 0901. The read-back is
                    ' compared as hex text before it is converted to decimal for the log.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0901", rawacc, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0901", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    If StrComp(data, rawacc) <> 0 Then
                        txtDump.Text &= data & vbNewLine
                        GoTo ErrorMessage
                    End If
                    scalar = Convert.ToInt32(data, 16)
                    txtDump.Text &= scalar.ToString & vbNewLine
                    channelSettings.Add("strRawacc", data)

                    '-----------------------------------------------------
                    'Set rollover
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Rollover: "
                    ' The rollover limit goes to register 0C04 in the same 8-digit hex form as the
                    ' counter.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C04", rollover, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C04", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    If StrComp(data, rollover) <> 0 Then
                        txtDump.Text &= data & vbNewLine
                        GoTo ErrorMessage
                    End If
                    scalar = Convert.ToInt32(data, 16)
                    txtDump.Text &= scalar.ToString & vbNewLine
                    channelSettings.Add("strRollover", data)

                    '-----------------------------------------------------
                    'Set scalar
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Scalar: "
                    ' Because the read-back is parsed as a 16-bit signed value, "FFF6" appears in
                    ' the log as -10 and "000A" as 10.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C03", scalarHex, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C03", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    If StrComp(data, scalarHex) <> 0 Then
                        txtDump.Text &= data & vbNewLine
                        GoTo ErrorMessage
                    End If
                    scalar = Convert.ToInt16(data, 16)
                    txtDump.Text &= scalar.ToString & vbNewLine
                    channelSettings.Add("strScalar", data)

                    '-----------------------------------------------------
                    'Data Logging Configuration
                    '-----------------------------------------------------
                    txtDump.Text &= "-------------------------------" & vbNewLine _
                                  & "Data Configuration" & vbNewLine _
                                  & "-------------------------------" & vbNewLine

                    '-----------------------------------------------------
                    'Set logging period
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Logging period: "
                    ' The period is formatted by int_to_hex twice, once for the write and once for
                    ' the comparison, so both must give the same text for the check to pass.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C05", int_to_hex(Val(LpPeriod.Text), 2), 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C05", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    If StrComp(data, int_to_hex(Val(LpPeriod.Text), 2)) <> 0 Then
                        txtDump.Text &= data & vbNewLine
                        GoTo ErrorMessage
                    End If
                    scalar = Convert.ToInt16(data, 16)
                    txtDump.Text &= scalar.ToString & vbNewLine
                    channelSettings.Add("strLpperiod", data)

                    '-----------------------------------------------------
                    'Set logging mode (force logging)
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Logging mode: "
                    ' Fixed values are written here: "01" sets logging mode 0C06 and "00" sets
                    ' data type 0C07, and each must read back exactly.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C06", "01", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C06", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "01") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strLpmode", data)

                    '-----------------------------------------------------
                    'Set data type (integer)
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Data type: "
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C07", "00", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0C07", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "00") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strLpintext", data)

                    '-----------------------------------------------------
                    'Set snapshot start time
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Daily profile start time: "
                    ' The daily profile start time goes to 0B02. The same captime string is then
                    ' reused as the snapshot time in 0B03, so both always match.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0B02", captime, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0B02", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, captime) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strCaptime", data)

                    '-----------------------------------------------------
                    'Set snapshot time to same as activity time
                    '-----------------------------------------------------
                    txtDump.Text &= "Daily snapshot time: "
                    Dim snapshottime As String
                    snapshottime = captime
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0B03", snapshottime, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, ("0" & channel.ToString), "0B03", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, snapshottime) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strSnaptime", data)

                    '-----------------------------------------------------
                    'Schedule Configuration
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "-------------------------------" & vbNewLine _
                                  & "Schedule Configuration" & vbNewLine _
                                  & "-------------------------------" & vbNewLine

                    '-----------------------------------------------------
                    'get date
                    '-----------------------------------------------------
                    Dim dateX4 As String
                    Dim valueX4 As String
                    ' Builds a three-byte date as hex pairs: year minus 2000, month and day. Month
                    ' values 1 to 12 are single hex digits, so a plain "0" prefix always gives two
                    ' characters. For example, year offset 9, month 11 and day 30 give "090B1E".
                    valueX4 = Hex(DateTimePicker.Value.Year - 2000)
                    If valueX4.Length = 1 Then valueX4 = "0" & valueX4
                    dateX4 = valueX4
                    valueX4 = "0" & Hex(DateTimePicker.Value.Month)
                    dateX4 &= valueX4
                    valueX4 = Hex(DateTimePicker.Value.Day)
                    If valueX4.Length = 1 Then valueX4 = "0" & valueX4
                    dateX4 &= valueX4

                    '-----------------------------------------------------
                    'Set start date
                    '-----------------------------------------------------
                    txtDump.Text &= "Start date: "
                    ' Schedule registers sit in group "00" and are addressed by channel - 1
                    ' followed by "70x". Channel 2 therefore uses 1701 for its start date, 1702
                    ' for its stop date, and so on.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "701", dateX4, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "701", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, dateX4) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strStartdate", data)

                    '-----------------------------------------------------
                    'Set stop date ('unused')
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Stop date: "
                    ' The stop date is always written as the fixed value "FF0101", which takes no
                    ' input from the form.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "702", "FF0101", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "702", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "FF0101") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strStopdate", data)

                    '-----------------------------------------------------
                    'Set send time
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Send time: "
                    ' The send time built from the hour and minute boxes goes to register x703 of
                    ' this channel's schedule.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "703", sendtime, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "703", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, sendtime) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strSendtime", data)

                    '-----------------------------------------------------
                    'Set logging interval
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    ' Maps the interval choice to a four-digit value: index 0 gives "0001", index
                    ' 1 gives "0007" and index 2 gives "0100".
                    Select Case SmsInterval.SelectedIndex
                        Case 0
                            '-----------------------------------------------------
                            'Every day
                            '-----------------------------------------------------
                            valueX4 = "0001"
                        Case 1
                            '-----------------------------------------------------
                            'One week
                            '-----------------------------------------------------
                            valueX4 = "0007"
                        Case 2
                            '-----------------------------------------------------
                            'One month
                            '-----------------------------------------------------
                            valueX4 = "0100"
                    End Select
                    txtDump.Text &= "Sending interval: "
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "704", valueX4, 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "704", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, valueX4) <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strInterval", data)

                    '-----------------------------------------------------
                    'Set data items (only one data item can be set at a time)
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Data item 1: "
                    ' Each data item names a channel register as the channel group plus a register
                    ' code. For channel 3, item 1 is "030A01" and item 2 is "030902", written one
                    ' at a time to 2710 and 2711.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "710", "0" & channel.ToString & "0A01", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "710", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "0" & channel.ToString & "0A01") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strData1", data)
                    pBar.PerformStep()
                    txtDump.Text &= "Data item 2: "
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "711", "0" & channel.ToString & "0902", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "711", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "0" & channel.ToString & "0902") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strData2", data)

                    '-----------------------------------------------------
                    'Activate schedule
                    '-----------------------------------------------------
                    pBar.PerformStep()
                    txtDump.Text &= "Activate: "
                    ' The schedule is activated only after all its fields have been written and
                    ' confirmed, by writing "01" to register x705.
                    If Flag.Flag_Write(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "705", "01", 5) = False Then GoTo ErrorMessage
                    data = ""
                    data = Flag.Flag_Read(SerialPort1, ComFlag.Text, Timer2, "00", (channel - 1).ToString & "705", 5)
                    If data = String.Empty Then GoTo ErrorMessage
                    data = Mid(data, 2, Len(data) - 2)
                    txtDump.Text &= data & vbNewLine
                    If StrComp(data, "01") <> 0 Then GoTo ErrorMessage
                    channelSettings.Add("strActive", data)
                    ' Two extra steps mark the end of the channel, in addition to the one step per
                    ' setting above.
                    pBar.PerformStep()
                    pBar.PerformStep()
                    txtDump.Text &= " OK" & vbNewLine _
                                  & "-------------------------------" & vbNewLine _
                                  & "DEVICE CHANNEL " & channel.ToString & " CONFIGURED SUCCESSFULY!" & vbNewLine _
                                  & "-------------------------------" & vbNewLine

                    ' The string channel number is converted to the Integer key. The dictionary is
                    ' filled only here, after every step for the channel has passed.
                    ChannelData.Add(channel, channelSettings)
                Next

                '-----------------------------------------------------
                'Import configuration to NortaVio server
                '-----------------------------------------------------
                txtDump.Text &= "-------------------------------" & vbNewLine _
                               & "Importing configuration to NortaVio server" & vbNewLine _
                               & "-------------------------------" & vbNewLine
                ' The collected settings are flattened into a list and sent to the server. A
                ' failed import is only logged and does not stop the setting file from being
                ' written.
                Dim settinglist As List(Of String) = CreateSettingList(settings, ChannelData)
                Dim Import As Boolean = ImportConfigurationToMiSmart(settinglist)
                If Import = True Then
                    txtDump.Text &= "Import successfull!" & vbNewLine
                Else
                    txtDump.Text &= "Error importing configuration to NortaVio server, please retry or send configuration file manually" & vbNewLine
                End If

                '-----------------------------------------------------
                'Create .MSF File
                '-----------------------------------------------------
                txtDump.Text &= "-------------------------------" & vbNewLine _
                              & "Generating MSF File" & vbNewLine _
                              & "-------------------------------" & vbNewLine
                ' The MSF file is built from the same settings and ChannelData dictionaries as the
                ' server import, followed by the log file.
                WriteSettingFile(settings, ChannelData)
                WriteLogFile()
                ' The bar is set straight to its maximum, because the number of steps taken
                ' depends on how many channels were configured.
                pBar.Value = pBar.Maximum
                txtDump.Text &= "-------------------------------" & vbNewLine _
                              & "DEVICE CONFIGURED SUCCESSFULY!" & vbNewLine _
                              & "-------------------------------" & vbNewLine
                btnInstall.Enabled = True
                btnLoadJob.Enabled = True
                btnSaveJob.Enabled = True
                btnGSM.Enabled = True
                ' Leaving here is required; otherwise a successful run would fall through into the
                ' error label below and report a failure.
                Exit Sub
            End If

            '-----------------------------------------------------
            'Error handler
            '-----------------------------------------------------
ErrorMessage:
            ' This label is reached by every GoTo above, and also by falling through when the
            ' battery voltage is too low.
            txtDump.Text &= " ERROR" & vbNewLine
            MsgBox("Error!", vbExclamation)
            ' Sends the same break as at the start of the run, so the device is left in a stopped
            ' state after a failed run.
            Call Flag.Flag_Break(SerialPort1, ComFlag.Text, 5)
            pBar.Value = 0
            btnInstall.Enabled = True
            btnLoadJob.Enabled = True
            btnSaveJob.Enabled = True
            btnGSM.Enabled = True

        Catch ex As Exception
            ' Catches exceptions from parsing user text or device replies, or from the
            ' dictionaries. This path shows the message and resets the form, but it does not send
            ' the break to the device.
            MsgBox(ex.Message, vbExclamation)
            txtDump.Text &= " EXCEPTIONAL ERROR" & ex.Message
            pBar.Value = 0
            btnInstall.Enabled = True
            btnLoadJob.Enabled = True
            btnSaveJob.Enabled = True
            btnGSM.Enabled = True
        End Try
    End Sub


End Class
