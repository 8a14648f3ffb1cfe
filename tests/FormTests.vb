Public Class FormTests

    Friend Shared Function Open() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub MainWindowOpensWithItsDefaults()
        Using form = Open()
            Assert.Equal("Select COM port...", form.ComFlag.Items(0))
            Assert.Equal(0, form.ComFlag.SelectedIndex)
            Assert.Equal("1", form.cmbUnit2.Text)
            Assert.Equal("8", form.cmbHour3.Text)
            Assert.Equal("8", form.cmbCaptimeHour4.Text)
            Assert.Equal("0", form.cmbCaptimeMinute1.Text)
            Assert.Equal("30", form.cmbLpperiod1.Text)
            Assert.Equal("daily", form.cmbSMSinterval1.Text)
            Assert.Equal("Gas m3", form.cmbChObject1.Text)
            Assert.Equal("m3", form.lblUnits4.Text)
            Assert.EndsWith("\", form.txtRepo.Text)
            Assert.Equal(Date.Today, form.DateTimePicker1.Value.Date)
        End Using
    End Sub
End Class
