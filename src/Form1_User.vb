' Builds logger configuration from per-channel settings and also runs the form's setup, serial
' input, log output and output-folder choice. WriteSettingFile and CreateSettingList turn the same
' two dictionaries into the same sections and keys. The dictionaries hold logger-wide values and,
' keyed by channel number, per-channel values. WriteSettingFile writes them through writeINI into
' a timestamped .msf file, and CreateSettingList returns them as in-memory lines of the kind
' ImportConfigurationToMiSmart hands to a service client. Output file names start with
' txtRepo.Text, so that text must end in a path separator, which Form1_Load and btnPath_Click both
' ensure.
Imports System.IO
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a new service client per call and returns the service's Boolean result unchanged; if
    ''' ImportSenderConfig throws, the exception propagates and Close is never reached.
    ''' </summary>
    Private Function ImportConfigurationToMiSmart(ByVal configList As List(Of String)) As Boolean
        Dim msClient = New SmsServiceReference.SmsServiceClient()
        ImportConfigurationToMiSmart = msClient.ImportSenderConfig(configList)
        msClient.Close()
    End Function

    ''' <summary>
    ''' Each writeINI call passes section, key, target file and value, in that order. Every Item
    ''' lookup throws KeyNotFoundException if a dictionary lacks the named key, so both dictionaries
    ''' must carry every key used here. Keep this in step with CreateSettingList, which emits the
    ''' same keys in the same order.
    ''' </summary>
    Private Sub WriteSettingFile(ByVal loggerSettings As Dictionary(Of String, String), ByVal channelSettings As Dictionary(Of Integer, Dictionary(Of String, String)))
        Dim dt As DateTime = DateTime.Now
        ' Read once so ConfigTs and the file name agree; CreateSettingList reads its own clock, so
        ' its ConfigTs can differ from a file written in the same run.
        Dim configTimeStamp As String = dt.ToString("yyyy-MM-dd HH:mm:ss")
        ' Placeholder {0} is the "_" separator. With txtRepo "C:\out\", description "Pump" and
        ' location "Roof", this gives C:\out\X4_Pump_Roof_<yyyy_MM_dd_HH_mm_ss>.msf, so two saves
        ' in the same second target the same file.
        Dim filename As String = String.Format("{1}X4{0}{2}{0}{3}{0}{4}.msf", "_", txtRepo.Text, txtDevDescription.Text, txtDevLocation.Text, dt.ToString("yyyy_MM_dd_HH_mm_ss"))

        writeINI("Main", "Version", filename, "1.22d")
        writeINI("Main", "Type", filename, loggerSettings.Item("x4type"))
        writeINI("Main", "ConfigTs", filename, configTimeStamp)
        writeINI("Main", "TimeZone", filename, TimeZoneInfo.Local.Id)

        writeINI("Settings", "100008", filename, Code_Hniz(loggerSettings.Item("strDevop")))
        writeINI("Settings", "100012", filename, Code_Hniz(loggerSettings.Item("strDevloc")))
        ' Values written with a literal "00" prefix go out as given, while the others pass through
        ' Code_Hniz first.
        writeINI("Settings", "100013", filename, "00" & loggerSettings.Item("strSerialchk"))
        writeINI("Settings", "100259", filename, "00" & loggerSettings.Item("strDst")) '* daylight saving
        writeINI("Settings", "101281", filename, Code_Hniz(loggerSettings.Item("strMsisdn1")))
        writeINI("Settings", "101282", filename, Code_Hniz(loggerSettings.Item("strMsisdn2")))
        writeINI("Settings", "101291", filename, Code_Hniz(loggerSettings.Item("strDevmsisdn")))
        ' Per-channel keys take two forms. The first is (Key+1) followed by a fixed suffix, so Key
        ' 1 gives "202305". The second is "1" followed by (Key-1)*4096 plus an offset as five
        ' digits, so Key 1 with 1793 gives "101793" and Key 2 gives "105889".
        For Each channel In channelSettings
            writeINI("Settings", (channel.Key + 1).ToString() & "02305", filename, Code_Hniz(channel.Value.Item("strRawacc")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03074", filename, Code_Hniz(channel.Value.Item("strMeterinfo")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03073", filename, Code_Hniz(channel.Value.Item("strMeterid")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03096", filename, "00" & channel.Value.Item("strChobject"))
            writeINI("Settings", (channel.Key + 1).ToString() & "03076", filename, Code_Hniz(channel.Value.Item("strRollover")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03075", filename, Code_Hniz(channel.Value.Item("strScalar")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03077", filename, Code_Hniz(channel.Value.Item("strLpperiod")))
            writeINI("Settings", (channel.Key + 1).ToString() & "03078", filename, "00" & channel.Value.Item("strLpmode"))
            writeINI("Settings", (channel.Key + 1).ToString() & "03079", filename, "00" & channel.Value.Item("strLpintext"))
            writeINI("Settings", (channel.Key + 1).ToString() & "02818", filename, Code_Hniz(channel.Value.Item("strCaptime"))) 'MP Capture time
            writeINI("Settings", (channel.Key + 1).ToString() & "02819", filename, Code_Hniz(channel.Value.Item("strSnaptime"))) 'MP Snap time
            ' This key is written as the fixed value "0000" for every channel, whatever the
            ' channel settings hold.
            writeINI("Settings", (channel.Key + 1).ToString() & "03088", filename, "0000")
            ' For Key 0 the sum is negative (-2303), and D5 then yields "-02303", so the keys
            ' assume channel numbers start at 1.
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1793).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strStartdate")))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1794).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strStopdate")))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1795).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strSendtime")))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1796).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strInterval")))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1797).ToString("D5"), filename, "00" & channel.Value.Item("strActive"))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1808).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strData1")))
            writeINI("Settings", "1" & ((channel.Key - 1) * 4096 + 1809).ToString("D5"), filename, Code_Hniz(channel.Value.Item("strData2")))
        Next

        ' The Source section is copied verbatim, without Code_Hniz or a prefix.
        writeINI("Source", "SerNo", filename, loggerSettings.Item("SerNo"))
        writeINI("Source", "DexcellToken", filename, loggerSettings.Item("dexToken"))
        writeINI("Source", "SoftVer", filename, loggerSettings.Item("SoftVer"))
        writeINI("Source", "HardVer", filename, loggerSettings.Item("HardVer"))
    End Sub

    ''' <summary>
    ''' Returns the same content WriteSettingFile saves, as INI-style lines: section headers in
    ''' brackets and key=value entries joined by the delimiter below. Nothing touches the disk.
    ''' </summary>
    Private Function CreateSettingList(ByVal loggerSettings As Dictionary(Of String, String), ByVal channelSettings As Dictionary(Of Integer, Dictionary(Of String, String))) As List(Of String)
        Dim dt As DateTime = DateTime.Now
        Dim configTimeStamp As String = dt.ToString("yyyy-MM-dd HH:mm:ss")
        Dim delimiter As String = "="
        Dim configList As List(Of String) = New List(Of String)

        ' Section order is Main, Settings, Source; all channel entries fall inside Settings,
        ' between the logger-wide keys and the Source header.
        configList.Add("[Main]")
        configList.Add("Version" & delimiter & "1.22d")
        configList.Add("Type" & delimiter & loggerSettings.Item("x4type"))
        configList.Add("ConfigTs" & delimiter & configTimeStamp)
        configList.Add("TimeZone" & delimiter & TimeZoneInfo.Local.Id)
        configList.Add("[Settings]")
        configList.Add("100008" & delimiter & Code_Hniz(loggerSettings.Item("strDevop")))
        configList.Add("100012" & delimiter & Code_Hniz(loggerSettings.Item("strDevloc")))
        configList.Add("100013" & delimiter & "00" & loggerSettings.Item("strSerialchk"))
        configList.Add("100259" & delimiter & "00" & loggerSettings.Item("strDst")) '* daylight saving
        configList.Add("101281" & delimiter & Code_Hniz(loggerSettings.Item("strMsisdn1")))
        configList.Add("101282" & delimiter & Code_Hniz(loggerSettings.Item("strMsisdn2")))
        configList.Add("101291" & delimiter & Code_Hniz(loggerSettings.Item("strDevmsisdn")))
        For Each channel In channelSettings
            configList.Add((channel.Key + 1).ToString() & "02305" & delimiter & Code_Hniz(channel.Value.Item("strRawacc")))
            configList.Add((channel.Key + 1).ToString() & "03074" & delimiter & Code_Hniz(channel.Value.Item("strMeterinfo")))
            configList.Add((channel.Key + 1).ToString() & "03073" & delimiter & Code_Hniz(channel.Value.Item("strMeterid")))
            configList.Add((channel.Key + 1).ToString() & "03096" & delimiter & "00" & channel.Value.Item("strChobject"))
            configList.Add((channel.Key + 1).ToString() & "03076" & delimiter & Code_Hniz(channel.Value.Item("strRollover")))
            configList.Add((channel.Key + 1).ToString() & "03075" & delimiter & Code_Hniz(channel.Value.Item("strScalar")))
            configList.Add((channel.Key + 1).ToString() & "03077" & delimiter & Code_Hniz(channel.Value.Item("strLpperiod")))
            configList.Add((channel.Key + 1).ToString() & "03078" & delimiter & "00" & channel.Value.Item("strLpmode"))
            configList.Add((channel.Key + 1).ToString() & "03079" & delimiter & "00" & channel.Value.Item("strLpintext"))
            configList.Add((channel.Key + 1).ToString() & "02818" & delimiter & Code_Hniz(channel.Value.Item("strCaptime"))) 'MP Capture time
            configList.Add((channel.Key + 1).ToString() & "02819" & delimiter & Code_Hniz(channel.Value.Item("strSnaptime"))) 'MP Snap time
            configList.Add((channel.Key + 1).ToString() & "03088" & delimiter & "0000")
            ' Same key arithmetic as WriteSettingFile: Key 1 plus 1809 gives "101809", and Key 2
            ' gives "105905".
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1793).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strStartdate")))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1794).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strStopdate")))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1795).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strSendtime")))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1796).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strInterval")))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1797).ToString("D5") & delimiter & "00" & channel.Value.Item("strActive"))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1808).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strData1")))
            configList.Add("1" & ((channel.Key - 1) * 4096 + 1809).ToString("D5") & delimiter & Code_Hniz(channel.Value.Item("strData2")))
        Next
        configList.Add("[Source]")
        configList.Add("SerNo" & delimiter & loggerSettings.Item("SerNo"))
        configList.Add("DexcellToken" & delimiter & loggerSettings.Item("dexToken"))
        configList.Add("SoftVer" & delimiter & loggerSettings.Item("SoftVer"))
        configList.Add("HardVer" & delimiter & loggerSettings.Item("HardVer"))

        Return configList

    End Function

    ''' <summary>
    ''' Saves everything shown in txtDump next to the settings files, under the same naming pattern
    ''' with a .log extension; File.WriteAllText replaces any file of that name.
    ''' </summary>
    Private Sub WriteLogFile()
        Dim dt As Date = Date.Now
        Dim filename As String = String.Format("{1}X4{0}{2}{0}{3}{0}{4}.log", "_", txtRepo.Text, txtDevDescription.Text, txtDevLocation.Text, dt.ToString("yyyy_MM_dd_HH_mm_ss"))
        File.WriteAllText(filename, txtDump.Text)
    End Sub

    ''' <summary>
    ''' Looks only at the direct children of TabPage1 and matches only a ComboBox with that exact
    ''' name; with no match the loop ends and the function returns Nothing.
    ''' </summary>
    Public Function getControl(ByVal controlName As String) As Control
        Dim i As Integer
        For i = 0 To TabPage1.Controls.Count - 1
            If (TabPage1.Controls(i).Name = controlName) AndAlso TypeOf TabPage1.Controls(i) Is ComboBox Then
                Return TabPage1.Controls(controlName)
            End If
        Next
    End Function
    ''' <summary>
    ''' Depth-first search of the whole control tree under CurrentControl. It returns the first
    ''' control with that name, checking each child before descending into it, or Nothing when
    ''' nothing matches; the Nothing result is what lets the recursive call below fall through to
    ''' the next sibling.
    ''' </summary>
    Private Function FindControl(ByVal ControlName As String, ByVal CurrentControl As Control) As Control
        For Each ctl As Control In CurrentControl.Controls

            If ctl.Name = ControlName Then
                Return ctl
            Else
                ctl = FindControl(ControlName, ctl)

                If ctl IsNot Nothing Then
                    Return ctl
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Sets the default output folder, then repeats the same setup for four channels, whose
    ''' controls are named with a suffix of 1 to 4.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The trailing backslash is required because file names are built by plain concatenation
        ' onto this text.
        txtRepo.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\"

        For i As Integer = 1 To 4
            Dim txtMeterName As Control = FindControl("txtMeterName" & i.ToString, Me)
            Dim txtSerial As Control = FindControl("txtSerial" & i.ToString, Me)
            Dim txtIndexHi As Control = FindControl("txtIndexHi" & i.ToString, Me)
            Dim txtIndexLo As Control = FindControl("txtIndexLo" & i.ToString, Me)
            ' Each named control must exist. A missing one leaves Nothing, and the first member
            ' access on it throws NullReferenceException.
            Dim cmbUnit As ComboBox = FindControl("cmbUnit" & i.ToString, Me)
            Dim lblUnits As Label = FindControl("lblUnits" & i.ToString, Me)
            Dim cmbChObject As ComboBox = FindControl("cmbChObject" & i.ToString, Me)
            Dim cmbLpperiod As ComboBox = FindControl("cmbLpperiod" & i.ToString, Me)
            Dim cmbCaptimeHour As ComboBox = FindControl("cmbCaptimeHour" & i.ToString, Me)
            Dim cmbCaptimeMinute As ComboBox = FindControl("cmbCaptimeMinute" & i.ToString, Me)


            Dim cmbSMSinterval As ComboBox = FindControl("cmbSMSinterval" & i.ToString, Me)
            Dim cmbHour As ComboBox = FindControl("cmbHour" & i.ToString, Me)
            Dim cmbMinute As ComboBox = FindControl("cmbMinute" & i.ToString, Me)
            Dim DateTimePicker As DateTimePicker = FindControl("DateTimePicker" & i.ToString, Me)

            txtIndexHi.Text = String.Empty
            txtIndexLo.Text = String.Empty


            ' The port list is cleared and refilled on each of the four passes, so it ends as one
            ' prompt entry followed by the detected ports.
            ComFlag.Items.Clear()
            ComFlag.Items.Add("Select COM port...")
            Try
                Dim sPort As String() = SerialPort.GetPortNames
                For Each port As String In sPort
                    ComFlag.Items.Add(port)
                Next port
            Catch excpt As Exception
                ' If port enumeration fails, the list falls back to the names COM1 through COM256.
                For port = 1 To 256
                    ComFlag.Items.Add("COM" & port.ToString)
                Next
            End Try
            ' Index 0 is the "Select COM port..." prompt, not a real port.
            ComFlag.SelectedIndex = 0

            cmbUnit.Items.Clear()
            cmbUnit.Items.Add("100") '10^2
            cmbUnit.Items.Add("10")
            cmbUnit.Items.Add("1")
            cmbUnit.Items.Add("0.1")
            cmbUnit.Items.Add("0.01")
            cmbUnit.Items.Add("0.001")
            cmbUnit.Items.Add("0.0001")
            ' Index 2 selects "1" from the seven scale entries.
            cmbUnit.SelectedIndex = 2


            cmbHour.Items.Clear()
            For hour As Integer = 0 To 23
                cmbHour.Items.Add(hour.ToString)
            Next
            ' Index 8 selects "8", since the hour entries run from 0 to 23.
            cmbHour.SelectedIndex = 8
            cmbMinute.Items.Clear()
            For minute As Integer = 0 To 59
                cmbMinute.Items.Add(minute.ToString)
            Next
            cmbChObject.Items.Clear()
            cmbChObject.Items.Add("Gas ft3")
            cmbChObject.Items.Add("Gas m3")
            cmbChObject.Items.Add("Water ft3")
            cmbChObject.Items.Add("Water m3")
            cmbChObject.Items.Add("Electricity kWh")
            cmbChObject.Items.Add("Temperature °C")
            cmbChObject.Items.Add("Water liter")
            ' Index 1 is "Gas m3", which is why the units label is set to "m3" to match.
            cmbChObject.SelectedIndex = 1
            lblUnits.Text = "m3"
            cmbCaptimeHour.Items.Clear()
            For hour As Integer = 0 To 23
                cmbCaptimeHour.Items.Add(hour.ToString)
            Next
            cmbCaptimeHour.SelectedIndex = 8

            ' The list holds 0, 1 and then 5 to 55 in steps of 5, 13 entries in all; index 0
            ' selects "0".
            cmbCaptimeMinute.Items.Clear()
            cmbCaptimeMinute.Items.Add("0")
            cmbCaptimeMinute.Items.Add("1")
            For minute As Integer = 5 To 59 Step 5
                cmbCaptimeMinute.Items.Add(minute.ToString)
            Next
            cmbCaptimeMinute.SelectedIndex = 0

            cmbLpperiod.Items.Clear()
            cmbLpperiod.Items.Add("1")
            cmbLpperiod.Items.Add("5")
            cmbLpperiod.Items.Add("10")
            cmbLpperiod.Items.Add("20")
            cmbLpperiod.Items.Add("30")
            cmbLpperiod.Items.Add("60")
            cmbLpperiod.Items.Add("120")
            ' Index 4 selects "30" from the seven period entries.
            cmbLpperiod.SelectedIndex = 4

            cmbSMSinterval.Items.Clear()
            cmbSMSinterval.Items.Add("daily")
            cmbSMSinterval.Items.Add("weekly")
            cmbSMSinterval.Items.Add("monthly")
            cmbSMSinterval.SelectedIndex = 0

            ' Date.Now is never earlier than Date.Today, so setting MinDate afterwards keeps the
            ' value already set.
            DateTimePicker.Value = Date.Now
            DateTimePicker.MinDate = Date.Today

        Next
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Only raises the TimerExpired flag; this handler does nothing else.
        TimerExpired = True
    End Sub

    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' DataReceived runs on a secondary thread, and ReadExisting appends whatever characters
        ' are currently buffered. The Mono timer also calls this handler with Nothing as e, which
        ' it never reads.
        Buffer &= SerialPort1.ReadExisting()
    End Sub

    ' Mono never raises DataReceived, so there this timer hands received bytes to the handler
    ' above; the Flag routines' waits run it through Application.DoEvents.
    Private WithEvents MonoSerialPoll As New Timer With {.Interval = 10, .Enabled = Type.GetType("Mono.Runtime") IsNot Nothing}

    Private Sub MonoSerialPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles MonoSerialPoll.Tick
        ' IsOpen is checked first because BytesToRead throws on a closed port.
        If SerialPort1.IsOpen AndAlso SerialPort1.BytesToRead > 0 Then SerialPort1_DataReceived(SerialPort1, Nothing)
    End Sub

    Private Sub txtDump_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDump.TextChanged
        ' Moving the caret to the end and scrolling keeps the newest output in view.
        txtDump.SelectionStart = txtDump.Text.Length
        txtDump.ScrollToCaret()
        ' Refresh repaints now instead of waiting for the message loop, so text shows up even
        ' while a long operation holds the UI thread.
        txtDump.Refresh()
    End Sub

    Private Sub btnPath_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPath.Click


        Dim bres As DialogResult = FolderBrowserDialog1.ShowDialog
        ' The folder text is cleared before the result is checked, so a cancelled dialog or an
        ' unwritable folder leaves it empty.
        txtRepo.Text = ""

        If bres = DialogResult.OK Then
            If IsDirectoryWritable(FolderBrowserDialog1.SelectedPath) Then
                Dim path As String = FolderBrowserDialog1.SelectedPath

                If path.Length > 0 Then
                    ' Adds a trailing backslash when it is missing, so "C:\out" becomes "C:\out\"
                    ' and the file names built from it land inside the folder.
                    If Strings.Right(path, 1) = "\" Then txtRepo.Text = path Else txtRepo.Text = path & "\"
                End If
            Else
                MsgBox("Can't write to selected path", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    Public Function IsDirectoryWritable(ByVal dirPath As String) As Boolean
        Try
            ' Probes the folder by creating a randomly named file with a one-byte buffer.
            ' DeleteOnClose removes the file when the Using block disposes it.
            Using fs As FileStream = New FileStream(Path.Combine(dirPath, Path.GetRandomFileName()), FileMode.Create, FileAccess.Write, FileShare.None, 1, FileOptions.DeleteOnClose)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Accepts the path only if the directory exists. Unlike btnPath_Click, it stores the path as
    ''' given, with no trailing backslash added and no write test.
    ''' </summary>
    Public Sub SetRepoDir(ByVal settPath As String)

        If Directory.Exists(settPath) Then
            txtRepo.Text = settPath
        End If
    End Sub

End Class
