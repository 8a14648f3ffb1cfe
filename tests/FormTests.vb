Imports System.IO

''' <summary>
''' These tests check the main window without a logger and supply the Open, NewFolder and OpenFilled
''' helpers that ConfigureTests builds on.
''' </summary>
Public Class FormTests

    Friend Shared Function Open() As Form1
        Dim form As New Form1
        form.Show()
        ' DoEvents lets the Shown and Load handlers run, so defaults are in place before callers
        ' inspect the form.
        Application.DoEvents()
        Return form
    End Function

    Friend Shared Function NewFolder() As String
        ' A random name gives each call its own empty folder, so tests never see each other's
        ' files.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Fills the form so that every check in ValidateInputFields passes for channel 1.
    ''' </summary>
    Friend Shared Function OpenFilled() As Form1
        Dim form = Open()
        ' The trailing backslash matches the form's own repository format, which
        ' MainWindowOpensWithItsDefaults expects.
        form.txtRepo.Text = NewFolder() & "\"
        form.txtDevDescription.Text = "Boiler"
        form.txtDexcellToken.Text = "ABCDEFGHIJ0123456789"
        form.txtDevLocation.Text = "Zagreb"
        form.txtPIN.Text = "1234"
        form.txtMSISDN1.Text = "+385911234567"
        form.Channel1.Checked = True
        form.txtMeterName1.Text = "BKG16A"
        form.txtSerial1.Text = "M1001"
        form.txtIndexHi1.Text = "0012345"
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

    <Fact>
    Public Sub SetShowsAWritableFolderAndRefusesAnUnwritableOne()
        Using form = Open()
            Dim folder = NewFolder()
            ' The dialog starts at this path, so clicking OK selects it.
            form.FolderBrowserDialog1.SelectedPath = folder
            Using New Answers("OK")
                form.btnPath.PerformClick()
            End Using
            Assert.Equal(folder & "\", form.txtRepo.Text)

            form.FolderBrowserDialog1.SelectedPath = "/proc"
            ' The first OK closes the folder dialog, and the second closes the refusal message.
            Using answers As New Answers("OK", "OK")
                form.btnPath.PerformClick()
                Assert.Equal("Can't write to selected path", answers.Seen.Last())
            End Using
            Assert.Equal("", form.txtRepo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedFormLoadsBackIntoEveryField()
        Dim job = Path.Combine(NewFolder(), "site.job")
        Dim repo = NewFolder() & "\"
        Dim names As New List(Of String) From {"txtDevDescription", "txtDexcellToken", "txtDevLocation", "txtPIN", "txtDEVMSISDN", "txtMSISDN1", "txtMSISDN2"}
        For channel = 1 To 4
            ' There are seven general fields plus thirteen per channel, or 59 controls in all.
            names.AddRange({"Channel", "txtMeterName", "txtSerial", "txtIndexHi", "txtIndexLo", "cmbUnit", "cmbChObject", "cmbCaptimeHour", "cmbCaptimeMinute", "cmbHour", "cmbMinute", "cmbLpperiod", "cmbSMSinterval"}.Select(Function(n) n & channel))
        Next
        Dim saved As New Dictionary(Of String, String)
        Using form = Open()
            For Each name In names
                Dim control = form.Controls.Find(name, True).Single()
                If TypeOf control Is CheckBox Then
                    ' Channel 2 is left unchecked so that the saved file must carry a False as
                    ' well as True values.
                    DirectCast(control, CheckBox).Checked = name <> "Channel2"
                ElseIf TypeOf control Is ComboBox Then
                    Dim combo = DirectCast(control, ComboBox)
                    ' The channel digit picks a different index per channel, and since it never
                    ' exceeds 4, the index stays below Count. For example, a six-item list gives
                    ' 1, 2, 3 and 4.
                    combo.SelectedIndex = (combo.Items.Count - 1) * (Asc(Right(name, 1)) - 48) \ 5
                Else
                    ' Index fields get "001" to "004". Other fields get the last six characters of
                    ' their name, which makes each value distinct.
                    control.Text = If(name.StartsWith("txtIndex"), "00" & Right(name, 1), Right(name, 6))
                End If
            Next
            form.txtRepo.Text = repo
            For Each name In names
                ' The state is read only after every field is set, because some combo changes
                ' update other fields. One example is cmbCaptimeHour moving cmbHour.
                saved(name) = StateOf(form.Controls.Find(name, True).Single())
            Next
            ' The text after "|" is typed into the dialog's file-name box before Save is clicked.
            Using New Answers("Save|" & job)
                form.btnSaveJob.PerformClick()
            End Using
        End Using

        Using form = Open()
            Using New Answers("Open|" & job)
                form.btnLoadJob.PerformClick()
            End Using
            For Each name In names
                ' Each side is prefixed with the control name, so a failure shows which field
                ' differs.
                Assert.Equal(name & "=" & saved(name), name & "=" & StateOf(form.Controls.Find(name, True).Single()))
            Next
            Assert.Equal(repo, form.txtRepo.Text)

            ' Cancelling the open dialog leads to the "File error!" message, which OK closes.
            Using answers As New Answers("Cancel", "OK")
                form.btnLoadJob.PerformClick()
                Assert.Equal("File error!", answers.Seen.Last())
            End Using
        End Using
    End Sub

    Private Shared Function StateOf(control As Control) As String
        Return If(TypeOf control Is CheckBox, DirectCast(control, CheckBox).Checked.ToString(), control.Text)
    End Function

    <Fact>
    Public Sub EnabledBoxSwitchesItsChannelsGroups()
        Using form = Open()
            form.Channel3.Checked = True
            ' GroupBox2 is not among channel 3's groups and stays disabled.
            Assert.True(form.GroupBox8.Enabled AndAlso form.GroupBox9.Enabled AndAlso form.GroupBox10.Enabled)
            Assert.False(form.GroupBox2.Enabled)
            form.Channel3.Checked = False
            Assert.False(form.GroupBox8.Enabled OrElse form.GroupBox9.Enabled OrElse form.GroupBox10.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MeasurementUnitSetsTheUnitLabel()
        Using form = Open()
            form.cmbChObject2.SelectedItem = "Electricity kWh"
            Assert.Equal("kWh", form.lblUnits2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ProfileStartSetsTheSendTimeOneMinuteLater()
        Using form = Open()
            ' The minute list offers 0, 1 and every fifth minute; the tool tip asks for others to be
            ' entered, as 59 is here.
            form.cmbCaptimeMinute1.Items.Add("59")
            form.cmbCaptimeHour1.SelectedItem = "23"
            form.cmbCaptimeMinute1.SelectedItem = "59"
            ' 23:59 plus one minute wraps to midnight. The fields are not zero-padded, so the
            ' result reads "0:0".
            Assert.Equal("0:0", form.cmbHour1.Text & ":" & form.cmbMinute1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub IndexFieldsKeepDigitsUpToTheirLength()
        Using form = Open()
            Using answers As New Answers("OK", "OK", "OK")
                ' Hi fields accept 9 digits and Lo fields 5. Excess input is cut to that length,
                ' and non-digits are removed. Each correction opens one message, answered in
                ' order.
                form.txtIndexHi1.Text = "0123456789"
                Assert.Equal("012345678", form.txtIndexHi1.Text)
                form.txtIndexLo2.Text = "123456"
                Assert.Equal("12345", form.txtIndexLo2.Text)
                form.txtIndexHi3.Text = "12a3"
                Assert.Equal("123", form.txtIndexHi3.Text)
                Assert.Equal({"Maximum of 9 digits allowed!", "Maximum of 5 digits allowed!", "Digits allowed only!"}, answers.Seen)
            End Using
        End Using
    End Sub
End Class
