Imports System.IO

''' <summary>
''' CONFIGURE end to end against the logger and SMS service stand-ins.
''' </summary>
Public Class ConfigureTests

    ''' <summary>
    ''' Every CONFIGURE run in these tests opens this confirmation first, so each Answers queue
    ''' starts with "Yes" for it.
    ''' </summary>
    Private Const RESET_PROMPT As String = "All device settings will be reset! Continue?"

    ''' <summary>Fills every field of the form for channels 1 and 3 and picks the stand-in's port.</summary>
    Private Shared Function OpenForChannels1And3() As Form1
        ' OpenFilled already passes validation for channel 1; this adds the second number, the
        ' device number, channel 3 and the port.
        Dim form = FormTests.OpenFilled()
        ' SelectedItem only takes an entry the list holds, so this depends on the port list
        ' showing the path the logger is linked under.
        form.ComFlag.SelectedItem = StandIn.PORT
        form.txtMSISDN2.Text = "+38598765432"
        form.txtDEVMSISDN.Text = "+385911234567"
        form.txtIndexLo1.Text = "5"
        form.Channel3.Checked = True
        form.txtMeterName3.Text = "G4"
        form.txtSerial3.Text = "M3003"
        form.cmbUnit3.SelectedItem = "0.01"
        ' With unit 0.01 the low digits are appended, so 01234 and 56 give 123456, which is 1E240
        ' hex.
        form.txtIndexHi3.Text = "01234"
        form.txtIndexLo3.Text = "56"
        form.cmbChObject3.SelectedItem = "Water m3"
        Return form
    End Function

    ''' <summary>
    ''' ConfigTs is dropped so that two setting files can be compared on everything else, line for
    ''' line and in order.
    ''' </summary>
    Private Shared Function Ini(ByVal lines As IEnumerable(Of String)) As List(Of String)
        Return lines.Where(Function(line) Not line.StartsWith("ConfigTs=")).ToList()
    End Function

    <Fact>
    Public Sub ConfigureWritesTheLoggerTheSettingFileTheLogAndTheService()
        Dim stored = FormTests.NewFolder()
        ' Only the reset prompt gets a queued answer. Any later window would get its first button,
        ' and the check below shows none opened.
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), service As New StandIn(StandIn.SERVICE, stored), form = OpenForChannels1And3(), answers As New Answers("Yes")
            ' The assertions follow the click directly, so the whole run, including the modal
            ' prompt the Answers timer clicks, completes inside PerformClick.
            form.btnInstall.PerformClick()

            Assert.Equal({RESET_PROMPT}, answers.Seen)
            Assert.Contains("Reset device...  OK", form.txtDump.Text)
            Assert.Contains("DEVICE CHANNEL 3 CONFIGURED SUCCESSFULY!", form.txtDump.Text)
            Assert.Contains("Import successfull!", form.txtDump.Text)
            Assert.EndsWith("DEVICE CONFIGURED SUCCESSFULY!" & vbNewLine & "-------------------------------" & vbNewLine, form.txtDump.Text)
            Assert.Equal(form.pBar.Maximum, form.pBar.Value)

            ' OpenFilled ends txtRepo with a backslash, which is trimmed before the folder is
            ' searched.
            Dim repo = form.txtRepo.Text.TrimEnd("\"c)
            Dim msf = Directory.GetFiles(repo, "X4_Boiler_Zagreb_*.msf").Single()
            Assert.Matches("X4_Boiler_Zagreb_\d{4}(_\d\d){5}\.msf$", msf)
            ' The log holds the status as it stood when the files were written.
            Dim log = File.ReadAllText(Path.ChangeExtension(msf, ".log"))
            ' xUnit takes the expected start first, so the form's final text must begin with the
            ' whole log.
            Assert.StartsWith(log, form.txtDump.Text)
            Assert.EndsWith("Generating MSF File" & vbNewLine & "-------------------------------" & vbNewLine, log)
            Dim lines = File.ReadAllLines(msf)
            Dim keys = lines.Select(Function(line) line.Split("="c)(0)).ToList()
            Assert.Equal({"[Main]", "Version", "Type", "ConfigTs", "TimeZone", "[Settings]"}, keys.Take(6))
            Assert.Equal({"[Source]", "SerNo", "DexcellToken", "SoftVer", "HardVer"}, keys.Skip(keys.Count - 5))
            ' SerNo, SoftVer and HardVer are the logger's reset values of registers 00.00.07,
            ' 00.02.02 and 00.00.80. DexcellToken comes from the form.
            Assert.Equal({"SerNo=40001234", "DexcellToken=ABCDEFGHIJ0123456789", "SoftVer=1.22.03", "HardVer=0003"}, lines.Skip(lines.Length - 4))
            Assert.Contains("202305", keys)
            Assert.Contains("402305", keys)
            Assert.Contains("101793", keys)
            Assert.Contains("109985", keys)
            ' Channel 1 writes 202305, channel 2 writes 302305 and channel 3 writes 402305.
            ' Channel 2 is left unchecked, so its key must be absent.
            Assert.DoesNotContain("302305", keys)
            Assert.DoesNotContain("105889", keys)
            ' The service names its copy after SerNo, 40001234.
            Assert.Equal(Ini(lines), Ini(File.ReadAllLines(Path.Combine(stored, "40001234.msf"))))
        End Using
    End Sub

    <Fact>
    Public Sub NetworkErrorStatusFailsTheGsmTest()
        ' After GSM on, the first three status reads give 01, 02 and 03, and every later read
        ' gives 65, because the index is clamped to the last entry. The 06 status is never
        ' reached.
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT, "00.05.0F=01,02,03,65"), form = OpenForChannels1And3(), answers As New Answers("Yes", "OK")
            form.btnInstall.PerformClick()
            Assert.Equal({RESET_PROMPT, "Error!"}, answers.Seen)
            Assert.Contains(" ERROR AT" & vbCrLf & " ERROR" & vbCrLf & "Shut down GSM", form.txtDump.Text)
            Assert.DoesNotContain("dBm", form.txtDump.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SimWithoutItsOwnNumberGetsTheNumberFromTheField()
        ' An empty value removes register 00.05.0B, so the logger answers a read of it with NAK.
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT, "00.05.0B="), service As New StandIn(StandIn.SERVICE, FormTests.NewFolder()), form = OpenForChannels1And3(), answers As New Answers("Yes")
            form.btnInstall.PerformClick()
            Assert.Equal({RESET_PROMPT}, answers.Seen)
            ' The string written equals the register's default, so the value taken from the field
            ' matches what an unchanged logger would hold.
            Assert.Contains("SIM phone number: writing 0C91839511325476" & vbCrLf & "GSM test done!", form.txtDump.Text)
            Assert.Contains("Import successfull!", form.txtDump.Text)
            Dim settings = File.ReadAllLines(Directory.GetFiles(form.txtRepo.Text.TrimEnd("\"c), "*.msf").Single())
            ' Values in the setting file are stored through Code_Hniz, so the expectation is
            ' passed through it too.
            Assert.Contains("101291=" & form.Code_Hniz("0C91839511325476"), settings)
        End Using
    End Sub

    <Fact>
    Public Sub RefusedImportStillWritesTheSettingFileAndTheLog()
        ' The folder is never created. The service's write then throws DirectoryNotFoundException,
        ' an IOException, so the service answers False.
        Dim missing = Path.Combine(FormTests.NewFolder(), "missing")
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), service As New StandIn(StandIn.SERVICE, missing), form = OpenForChannels1And3(), answers As New Answers("Yes")
            form.btnInstall.PerformClick()
            Assert.Contains("Error importing configuration to NortaVio server, please retry or send configuration file manually", form.txtDump.Text)
            Dim repo = form.txtRepo.Text.TrimEnd("\"c)
            ' A refused import leaves exactly one setting file and one log in the repository.
            Assert.Single(Directory.GetFiles(repo, "*.msf"))
            Assert.Single(Directory.GetFiles(repo, "*.log"))
        End Using
    End Sub

    <Fact>
    Public Sub LoggerThatStopsAnsweringEndsInAnErrorAndABreak()
        ' Like the Answers timer, the watcher is a Forms timer on the form's thread, so it ticks
        ' only while the run pumps messages.
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), form = OpenForChannels1And3(), answers As New Answers("Yes", "OK"), watcher As New Timer With {.Interval = 1}
            ' Whether the memory size read is answered or not, the next read is not.
            AddHandler watcher.Tick, Sub()
                                         If form.txtDump.Text.Contains("Memory size: ") Then
                                             ' The watcher is stopped before signalling so that
                                             ' STOP is sent only once.
                                             watcher.Stop()
                                             logger.Signal("STOP")
                                         End If
                                     End Sub
            watcher.Start()
            form.btnInstall.PerformClick()
            ' This resumes the logger after the failed run has returned.
            logger.Signal("CONT")

            Assert.Equal({RESET_PROMPT, "Error!"}, answers.Seen)
            Assert.EndsWith(" ERROR" & vbNewLine, form.txtDump.Text)
            ' A run that fails before the setting file is generated leaves the repository empty.
            Assert.Empty(Directory.GetFiles(form.txtRepo.Text.TrimEnd("\"c)))
            ' After the failure, every button that a run disables must be enabled again.
            Assert.True(form.btnInstall.Enabled AndAlso form.btnLoadJob.Enabled AndAlso form.btnSaveJob.Enabled AndAlso form.btnGSM.Enabled)
            ' The stand-in reads what was sent while it stood still: the second break is the last frame.
            Dim deadline = Date.Now.AddSeconds(10)
            ' The check character after ETX is 'B' XOR '0' XOR ETX, which is 42 XOR 30 XOR 03 hex,
            ' or 71 hex, giving 'q'.
            Do Until logger.Output.TrimEnd().EndsWith("<-- <1>B0<3>q") OrElse Date.Now > deadline
                Threading.Thread.Sleep(50)
            Loop
            ' The wait ends silently on timeout, so this assertion reports the actual output.
            Assert.EndsWith("<-- <1>B0<3>q", logger.Output.TrimEnd())
        End Using
    End Sub

    <Fact>
    Public Sub LoggersOwnChecksStopBeforeTheReset()
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), form = OpenForChannels1And3()
            ' This value is the logger's serial number (register 00.00.07), which the program must
            ' refuse.
            form.txtSerial1.Text = "40001234"
            Using answers As New Answers("Yes", "OK", "OK")
                form.btnInstall.PerformClick()
                Assert.Equal({RESET_PROMPT, "Meter serial number must not be equal to the serial number of the logger!", "Error!"}, answers.Seen)
            End Using
            form.txtSerial1.Text = "M1001"

            ' No reset is reached in these runs, so direct writes persist between them. Voltage
            ' register 00.02.09 is set from its default 04 to 03.
            Flag.Flag_Write(form.SerialPort1, StandIn.PORT, form.Timer2, "00", "0209", "03", "5")
            Using New Answers("Yes", "OK")
                form.btnInstall.PerformClick()
            End Using
            Assert.Contains("Voltage: 3V" & vbNewLine & "Voltage is too low! ERROR", form.txtDump.Text)

            Flag.Flag_Write(form.SerialPort1, StandIn.PORT, form.Timer2, "00", "0209", "04", "5")
            ' 01F5 hex is 501, shown as 50.1°C. The default 00EB, which is 235, reads as 23.5°C.
            Flag.Flag_Write(form.SerialPort1, StandIn.PORT, form.Timer2, "00", "0207", "01F5", "5")
            Using New Answers("Yes", "OK")
                form.btnInstall.PerformClick()
            End Using
            Assert.EndsWith("Temperature: 50.1°C ERROR" & vbNewLine, form.txtDump.Text)
            ' No E2 frame with macro 44 ever arrived, so every check failed before the reset.
            Assert.DoesNotContain("(44)", logger.Output)
        End Using
    End Sub

    <Fact>
    Public Sub UnitSetsCounterRolloverAndScalar()
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), service As New StandIn(StandIn.SERVICE, FormTests.NewFolder()), form = OpenForChannels1And3(), answers As New Answers("Yes")
            form.txtIndexLo1.Text = ""
            form.Channel2.Checked = True
            form.txtMeterName2.Text = "E1"
            form.txtSerial2.Text = "M2002"
            form.cmbUnit2.SelectedItem = "100"
            form.txtIndexHi2.Text = "0123456"
            form.btnInstall.PerformClick()

            Dim settings = File.ReadAllLines(Directory.GetFiles(form.txtRepo.Text.TrimEnd("\"c), "*.msf").Single())
            ' m3: the index as it is; liters ("100"): a hundredth of it, its digits dropped, scalar -100; 0.01: the low digits added, scalar 100.
            Dim expected = {"202305=00003039", "203076=0098967F", "203075=0001",
                            "302305=000004D2", "303076=0001869F", "303075=FF9C",
                            "402305=0001E240", "403076=0098967F", "403075=0064"}
            ' The worked values are as follows. 12345 is 3039 hex. 0123456 divided by 100 is 1234,
            ' which is 4D2 hex, and its rollover is 99999 (1869F) rather than 9999999 (98967F). A
            ' scalar of -100 is FF9C as a 16-bit two's complement. 123456 is 1E240.
            For Each setting In expected
                Dim pair = setting.Split("="c)
                ' Contains on the line array matches a whole line, so both key and encoded value
                ' must agree.
                Assert.Contains(pair(0) & "=" & form.Code_Hniz(pair(1)), settings)
            Next
        End Using
    End Sub
End Class
