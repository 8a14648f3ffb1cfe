Imports System.Reflection

''' <summary>
''' GSM TEST against the logger stand-in, and the rules of the Flag link that it rests on.
''' </summary>
Public Class LinkTests

    ''' <summary>btnGSM stays hidden as the designer leaves it; this raises its Click as a click does.</summary>
    Private Shared Sub ClickHidden(ByVal button As Button)
        ' Going through the protected OnClick raises Click even while the button is hidden;
        ' Button.PerformClick would do nothing in that state.
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub GsmTestReportsTheSimNumberAndSignal()
        Using logger As New StandIn(StandIn.LOGGER, StandIn.PORT), form = FormTests.Open(), answers As New Answers("OK", "No")
            form.ComFlag.SelectedItem = StandIn.PORT
            ClickHidden(form.btnGSM)
            Assert.Contains("GSM test done!", form.txtDump.Text)
            ' Seen records every message box in order, so this checks the exact SIM report text
            ' and that the repeat prompt is the last thing shown.
            Assert.Equal({"SIM phone number: +385911234567" & vbCrLf & "Signal strength: -73 dBm EXCELLENT" & vbCrLf, "Done! Test another SIM?" & vbCrLf & "Replace SIM and click Yes"}, answers.Seen)
            ' However the test ends, all four buttons must be enabled again afterwards.
            Assert.True(form.btnInstall.Enabled AndAlso form.btnLoadJob.Enabled AndAlso form.btnSaveJob.Enabled AndAlso form.btnGSM.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GsmTestWithoutAPortEndsWithTheButtonsEnabled()
        Using form = FormTests.Open(), answers As New Answers("No")
            ClickHidden(form.btnGSM)
            ' With no port selected, the dump holds only the connect hint and no SIM report is
            ' shown, yet the repeat prompt still appears.
            Assert.Equal("Connect COM...", form.txtDump.Text)
            Assert.Equal({"Done! Test another SIM?" & vbCrLf & "Replace SIM and click Yes"}, answers.Seen)
            Assert.True(form.btnInstall.Enabled AndAlso form.btnLoadJob.Enabled AndAlso form.btnSaveJob.Enabled AndAlso form.btnGSM.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FramesEndWithEtxAndTheirCheckCharacter()
        ' This pins the check character of a fixed request frame.
        Assert.Equal("q", Flag.BCC(Flag.SOH & "B0" & Flag.ETX))
        Dim reply = Flag.STX & "(42)" & Flag.ETX
        reply &= Flag.BCC(reply)
        ' TestETX accepts a reply only when it ends in ETX followed by its check character, so one
        ' trailing extra character makes it fail.
        Assert.True(Flag.TestETX(reply))
        Assert.False(Flag.TestETX(reply & "x"))
        ' 6 is the one-based position of ETX (STX, four payload characters, then ETX), and 0 means
        ' the string has no ETX at all.
        Assert.Equal(6, Flag.FindETX(reply & "x"))
        Assert.Equal(0, Flag.FindETX("(42)"))
    End Sub

    <Fact>
    Public Sub PhoneNumbersEncodeAsSwappedDigitPairs()
        Using form As New Form1, answers As New Answers("OK")
            ' The result is the digit count in hex (0C = 12), then 91 for a number with a leading
            ' +, then the digits in swapped pairs: 38 59 11 23 45 67 become 83 95 11 32 54 76.
            Assert.Equal("0C91839511325476", form.PhoneNumber("+385911234567"))
            Assert.Equal("+385911234567", form.decodePhoneNumber("0C91839511325476"))
            ' Without a + the type is 81, and an odd digit count pads the last pair with F, so
            ' 12345 becomes 21 43 F5.
            Assert.Equal("05812143F5", form.PhoneNumber("12345"))
            Assert.Equal("12345", form.decodePhoneNumber("05812143F5"))
            ' F is reserved for padding, so a number containing it is refused with a message and
            ' an empty result.
            Assert.Equal("", form.PhoneNumber("12F"))
            Assert.Equal({"Remove character <F> from number"}, answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub HexConversionsAndTheClockFormat()
        Using form As New Form1
            ' 1A3 is read as 1×256 + 10×16 + 3 = 419.
            Assert.Equal(419, form.hex_to_int("1A3"))
            Assert.Equal(0, form.hex_to_int("A"))
            Assert.Equal("05", form.int_to_hex(5, 2))
            ' The width is only a minimum: 300 needs three digits, so it is not cut to two.
            Assert.Equal("12C", form.int_to_hex(300, 2))
            ' Each character becomes its code as two hex digits: A=41, B=42, tab=09.
            Assert.Equal("414209", form.Code_Hniz("AB" & vbTab))
            Dim clock = form.syncPCtime()
            Dim part = Function(index As Integer) Convert.ToInt32(clock.Substring(index * 2, 2), 16)
            Assert.Equal(12, clock.Length)
            ' The clock is six two-digit hex fields (year since 2000, month, day, hour, minute,
            ' second) and must lie within a few seconds of now.
            Assert.InRange((New Date(2000 + part(0), part(1), part(2), part(3), part(4), part(5)) - Date.Now).TotalSeconds, -5, 1)
        End Using
    End Sub

    <Fact>
    Public Sub ReadIsSentAgainAfterANak()
        Dim line As New Pty()
        Dim requests As New List(Of String)
        ' The device side answers the first request with NAK and only the second one with a framed
        ' payload.
        Dim device As New Threading.Thread(Sub()
                                               requests.Add(line.Receive())
                                               line.Send(Flag.NAK)
                                               requests.Add(line.Receive())
                                               line.Send(Flag.STX & "(42)" & Flag.ETX & Flag.BCC(Flag.STX & "(42)" & Flag.ETX))
                                           End Sub)
        device.Start()
        Using form As New Form1
            Assert.Equal("(42)", Flag.Flag_Read(form.SerialPort1, line.SlavePath, form.Timer2, "00", "0007", "5"))
        End Using
        Assert.Equal(2, requests.Count)
        ' After a NAK, the request is resent unchanged.
        Assert.Equal(requests(0), requests(1))
    End Sub
End Class
