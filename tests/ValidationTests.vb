''' <summary>
''' CONFIGURE checks the form before it talks to any device: each refusal shows its one message
''' and leaves the status empty.
''' </summary>
Public Class ValidationTests

    ''' <summary>
    ''' Each case starts from a fully valid form, changes one thing, and expects exactly one message
    ''' box and no status text, which shows the device was never contacted.
    ''' </summary>
    Private Shared Sub AssertRefused(change As Action(Of Form1), message As String, Optional answer As String = "OK")
        Using form = FormTests.OpenFilled(), answers As New Answers(answer)
            change(form)
            form.btnInstall.PerformClick()
            Assert.Equal({message}, answers.Seen)
            Assert.Equal("", form.txtDump.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConfigureNeedsAChannel()
        AssertRefused(Sub(f) f.Channel1.Checked = False, "No channel has been selected for setup! Please select at least one channel first.")
    End Sub

    <Fact>
    Public Sub ConfigureRefusesBadLoggerFields()
        AssertRefused(Sub(f) f.txtRepo.Text = "", "Repository path missing!")
        AssertRefused(Sub(f) f.txtDevDescription.Text = "", "Device description missing!")
        ' "Boiler123" is nine characters, one past the limit.
        AssertRefused(Sub(f) f.txtDevDescription.Text = "Boiler123", "Device description too long (max 8 characters)!")
        AssertRefused(Sub(f) f.txtDexcellToken.Text = "ABCDEFGHIJ012345678", "DexCell gateway token error, must be 20 alphanumeric characters!")
        ' This token has the right length of 20, but a non-ASCII letter still makes it fail.
        AssertRefused(Sub(f) f.txtDexcellToken.Text = "ABCDEFGHIJ012345678Ž", "DexCell gateway token error, must be 20 alphanumeric characters!")
        AssertRefused(Sub(f) f.txtDevLocation.Text = "", "Device location missing!")
        AssertRefused(Sub(f) f.txtDevLocation.Text = "Zagreb123", "Device location too long (max 8 characters)!")
        AssertRefused(Sub(f) f.txtPIN.Text = "12345", "Wrong SIM PIN format!")
        AssertRefused(Sub(f) f.txtMSISDN1.Text = "", "Data center phone number missing!")
    End Sub

    <Fact>
    Public Sub ConfigureRefusesBadChannelFields()
        ' An empty PIN asks for confirmation first, and answering "No" stops the configuration.
        AssertRefused(Sub(f) f.txtPIN.Text = "", "All device settings will be reset! Continue?", "No")
        AssertRefused(Sub(f) f.txtMeterName1.Text = "", "Channel 1: Meter name missing!")
        AssertRefused(Sub(f) f.txtMeterName1.Text = "BKG16A123", "Channel 1: Meter name too long (max 8 characters)!")
        AssertRefused(Sub(f) f.txtSerial1.Text = "", "Channel 1: Meter serial number missing!")
        ' This serial is 17 characters long.
        AssertRefused(Sub(f) f.txtSerial1.Text = "M1234567890123456", "Channel 1: Meter serial number too long (max 16 characters)!")
        ' Channel 3 reuses serial M1001, so the uniqueness check across checked channels refuses
        ' it.
        AssertRefused(Sub(f)
                          f.Channel3.Checked = True
                          f.txtMeterName3.Text = "G4"
                          f.txtSerial3.Text = "M1001"
                          f.txtIndexHi3.Text = "01"
                      End Sub, "Channel 3: Meter serial numbers must be unique!")
        AssertRefused(Sub(f) f.txtIndexHi1.Text = "", "Channel 1: Index value missing!")
        ' An index without leading zeros asks for confirmation, and "No" stops there.
        AssertRefused(Sub(f) f.txtIndexHi1.Text = "12345", "Channel 1: Meter index value doesn't contain any preceding zeroes. Are you sure the value is correct?", "No")
        ' Whether an index is accepted depends on the chosen unit: a unit of 100 rejects "01", and
        ' a unit of 0.01 rejects a one-digit fraction or a nine-digit whole part.
        AssertRefused(Sub(f)
                          f.cmbUnit1.SelectedItem = "100"
                          f.txtIndexHi1.Text = "01"
                      End Sub, "Channel 1: Incorrect index value!")
        AssertRefused(Sub(f)
                          f.cmbUnit1.SelectedItem = "0.01"
                          f.txtIndexLo1.Text = "5"
                      End Sub, "Channel 1: Incorrect index value!")
        AssertRefused(Sub(f)
                          f.cmbUnit1.SelectedItem = "0.01"
                          f.txtIndexHi1.Text = "012345678"
                          f.txtIndexLo1.Text = "50"
                      End Sub, "Channel 1: Incorrect index value!")
        ' Hour 7 comes before the daily profile start that the filled form sets.
        AssertRefused(Sub(f) f.cmbHour1.SelectedItem = "7", "Channel 1: SMS send time must be after daily profile start time!")
    End Sub
End Class
