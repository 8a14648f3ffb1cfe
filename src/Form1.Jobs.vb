' Saves and restores the form's four-channel job settings as a .job text file, using the Visual
' Basic FileOpen/WriteLine/Input functions. Loading and saving must keep exactly the same field
' order. The file also opens and writes a dump log. It keeps related per-channel controls in step:
' picking a channel object sets that channel's units label, and changing a capture time sets the
' SMS send time to one minute later. Per-channel controls are found by name, with the channel
' digit as the last character, through FindControl.
Imports System.ServiceModel
Imports Microsoft.VisualBasic
Imports System.IO
Imports System


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one record back into the form in the same order btnSaveJob_Click writes it. Each Input
    ''' call assigns straight into a control property, because Visual Basic copies a property passed
    ''' ByRef back after the call.
    ''' </summary>
    Private Sub btnLoadJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadJob.Click
        Dim repoDir As String

        Try
            OpenFileDialog1.Filter = "Job Files (*.job)|*.job"
            OpenFileDialog1.RestoreDirectory = True

            Dim result As DialogResult = OpenFileDialog1.ShowDialog
            ' Cancelling the dialog also lands here, so the user sees the same message as for a
            ' failed selection.
            If result <> Windows.Forms.DialogResult.OK Then
                MsgBox("File error!")
                Exit Sub

            End If
            Dim fn As String = OpenFileDialog1.FileName
            ' FreeFile gives the next unused file number, which every later call in this method
            ' uses as its handle.
            Dim myFile As Integer = FreeFile()

            ' The inner Try handles a failed open by itself and exits before anything is read, so
            ' the outer Catch's FileClose is not reached in that case.
            Try
                FileOpen(myFile, fn, OpenMode.Input)

            Catch
                MsgBox("Cannot open file!")
                Exit Sub
            End Try

            ' A saved job holds one record, so this loop normally runs once; if more records
            ' follow, the last one wins. A file that ends partway through a record makes Input
            ' throw; the outer Catch closes the file and reports it.
            While Not EOF(myFile)

                'new format
                Input(myFile, Channel1.Checked)
                Input(myFile, Channel2.Checked)
                Input(myFile, Channel3.Checked)
                Input(myFile, Channel4.Checked)
               
                Input(myFile, txtDevDescription.Text)
                Input(myFile, txtDexcellToken.Text)
                Input(myFile, txtDevLocation.Text)

                Input(myFile, txtMeterName1.Text)
                Input(myFile, txtMeterName2.Text)
                Input(myFile, txtMeterName3.Text)
                Input(myFile, txtMeterName4.Text)

                Input(myFile, txtSerial1.Text)
                Input(myFile, txtSerial2.Text)
                Input(myFile, txtSerial3.Text)
                Input(myFile, txtSerial4.Text)
                Input(myFile, txtIndexHi1.Text)
                Input(myFile, txtIndexHi2.Text)
                Input(myFile, txtIndexHi3.Text)
                Input(myFile, txtIndexHi4.Text)
                Input(myFile, txtIndexLo1.Text)
                Input(myFile, txtIndexLo2.Text)
                Input(myFile, txtIndexLo3.Text)
                Input(myFile, txtIndexLo4.Text)

                Input(myFile, cmbUnit1.Text)
                Input(myFile, cmbUnit2.Text)
                Input(myFile, cmbUnit3.Text)
                Input(myFile, cmbUnit4.Text)

                Input(myFile, cmbChObject1.Text)
                Input(myFile, cmbChObject2.Text)
                Input(myFile, cmbChObject3.Text)
                Input(myFile, cmbChObject4.Text)

                Input(myFile, cmbCaptimeHour1.Text)
                Input(myFile, cmbCaptimeHour2.Text)
                Input(myFile, cmbCaptimeHour3.Text)
                Input(myFile, cmbCaptimeHour4.Text)

                Input(myFile, cmbCaptimeMinute1.Text)
                Input(myFile, cmbCaptimeMinute2.Text)
                Input(myFile, cmbCaptimeMinute3.Text)
                Input(myFile, cmbCaptimeMinute4.Text)

                Input(myFile, txtPIN.Text)

                Input(myFile, txtDEVMSISDN.Text)
                Input(myFile, txtMSISDN1.Text)
                Input(myFile, txtMSISDN2.Text)

                Input(myFile, cmbHour1.Text)
                Input(myFile, cmbHour2.Text)
                Input(myFile, cmbHour3.Text)
                Input(myFile, cmbHour4.Text)

                Input(myFile, cmbMinute1.Text)
                Input(myFile, cmbMinute2.Text)
                Input(myFile, cmbMinute3.Text)
                Input(myFile, cmbMinute4.Text)

                Input(myFile, cmbLpperiod1.Text)
                Input(myFile, cmbLpperiod2.Text)
                Input(myFile, cmbLpperiod3.Text)
                Input(myFile, cmbLpperiod4.Text)

                Input(myFile, cmbSMSinterval1.Text)
                Input(myFile, cmbSMSinterval2.Text)
                Input(myFile, cmbSMSinterval3.Text)
                Input(myFile, cmbSMSinterval4.Text)

                ' This last field is the repository folder saved from txtRepo, so it is passed to
                ' SetRepoDir rather than read into a control. An empty file skips the loop and
                ' leaves repoDir as Nothing.
                Input(myFile, repoDir)


            End While

            ' The file is closed before SetRepoDir runs, so the handle is released whatever that
            ' call does.
            FileClose(myFile)

            SetRepoDir(repoDir)

        Catch ex As Exception
            ' FileClose with no argument closes every file opened through these file functions,
            ' not just myFile. A half-read file is therefore never left open.
            FileClose()
            MsgBox("File error!")
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current form state as one record, one field per line. WriteLine puts strings in
    ''' quotes and Booleans as #TRUE# or #FALSE#, which is the form Input expects when loading.
    ''' </summary>
    Private Sub btnSaveJob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveJob.Click

        SaveFileDialog1.Filter = "All Files (*.*)|*.*|Job Files (*.job)|*.job"
        ' FilterIndex is 1-based, so 2 preselects the "Job Files (*.job)" entry.
        SaveFileDialog1.FilterIndex = 2
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fn As String = SaveFileDialog1.FileName
            ' The target folder is checked before FileOpen. The opens and writes below are not
            ' inside a Try, so an exception raised there leaves this handler.
            If IsDirectoryWritable(IO.Path.GetDirectoryName(fn)) = False Then
                MsgBox("Can't write to selected path", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim myFile As Integer = FreeFile()

            ' Output mode creates the file, or empties it if it already exists, so saving over an
            ' existing job replaces its whole contents.
            FileOpen(myFile, fn, OpenMode.Output, OpenAccess.Default)


            'new format
            WriteLine(myFile, Channel1.Checked)
            WriteLine(myFile, Channel2.Checked)
            WriteLine(myFile, Channel3.Checked)
            WriteLine(myFile, Channel4.Checked)

            WriteLine(myFile, txtDevDescription.Text)
            WriteLine(myFile, txtDexcellToken.Text)
            WriteLine(myFile, txtDevLocation.Text)

            WriteLine(myFile, txtMeterName1.Text)
            WriteLine(myFile, txtMeterName2.Text)
            WriteLine(myFile, txtMeterName3.Text)
            WriteLine(myFile, txtMeterName4.Text)

            WriteLine(myFile, txtSerial1.Text)
            WriteLine(myFile, txtSerial2.Text)
            WriteLine(myFile, txtSerial3.Text)
            WriteLine(myFile, txtSerial4.Text)
            WriteLine(myFile, txtIndexHi1.Text)
            WriteLine(myFile, txtIndexHi2.Text)
            WriteLine(myFile, txtIndexHi3.Text)
            WriteLine(myFile, txtIndexHi4.Text)
            WriteLine(myFile, txtIndexLo1.Text)
            WriteLine(myFile, txtIndexLo2.Text)
            WriteLine(myFile, txtIndexLo3.Text)
            WriteLine(myFile, txtIndexLo4.Text)

            WriteLine(myFile, cmbUnit1.Text)
            WriteLine(myFile, cmbUnit2.Text)
            WriteLine(myFile, cmbUnit3.Text)
            WriteLine(myFile, cmbUnit4.Text)

            WriteLine(myFile, cmbChObject1.Text)
            WriteLine(myFile, cmbChObject2.Text)
            WriteLine(myFile, cmbChObject3.Text)
            WriteLine(myFile, cmbChObject4.Text)

            WriteLine(myFile, cmbCaptimeHour1.Text)
            WriteLine(myFile, cmbCaptimeHour2.Text)
            WriteLine(myFile, cmbCaptimeHour3.Text)
            WriteLine(myFile, cmbCaptimeHour4.Text)

            WriteLine(myFile, cmbCaptimeMinute1.Text)
            WriteLine(myFile, cmbCaptimeMinute2.Text)
            WriteLine(myFile, cmbCaptimeMinute3.Text)
            WriteLine(myFile, cmbCaptimeMinute4.Text)

            WriteLine(myFile, txtPIN.Text)

            WriteLine(myFile, txtDEVMSISDN.Text)
            WriteLine(myFile, txtMSISDN1.Text)
            WriteLine(myFile, txtMSISDN2.Text)

            WriteLine(myFile, cmbHour1.Text)
            WriteLine(myFile, cmbHour2.Text)
            WriteLine(myFile, cmbHour3.Text)
            WriteLine(myFile, cmbHour4.Text)

            WriteLine(myFile, cmbMinute1.Text)
            WriteLine(myFile, cmbMinute2.Text)
            WriteLine(myFile, cmbMinute3.Text)
            WriteLine(myFile, cmbMinute4.Text)

            WriteLine(myFile, cmbLpperiod1.Text)
            WriteLine(myFile, cmbLpperiod2.Text)
            WriteLine(myFile, cmbLpperiod3.Text)
            WriteLine(myFile, cmbLpperiod4.Text)

            WriteLine(myFile, cmbSMSinterval1.Text)
            WriteLine(myFile, cmbSMSinterval2.Text)
            WriteLine(myFile, cmbSMSinterval3.Text)
            WriteLine(myFile, cmbSMSinterval4.Text)

            ' Must stay the last field, because the loader reads it last into repoDir.
            WriteLine(myFile, txtRepo.Text)


            FileClose(myFile)

        End If
    End Sub

    ''' <summary>
    ''' Opens "&lt;myFile&gt;.log" for writing and returns its file number, for example "site1"
    ''' becomes "site1.log". It returns 0 when the file cannot be opened, so callers must check for
    ''' 0 before using the result. An existing log of that name is overwritten.
    ''' </summary>
    Function initLog(ByVal myFile As String) As Integer
        Dim logFile As String
        Dim file As Integer

        Try
            logFile = myFile & ".log"
            file = FreeFile()
            FileOpen(file, logFile, OpenMode.Output)
            initLog = file
        Catch
            initLog = 0
        End Try
    End Function

    ''' <summary>
    ''' Writes a timestamp line and then the whole txtDump text to a file number obtained from
    ''' initLog, then closes it. The number can be used for only one call. Callers must not pass the
    ''' 0 that initLog returns on failure.
    ''' </summary>
    Sub saveLog(ByRef f As Integer)
        WriteLine(f, Now.ToString)
        WriteLine(f, txtDump.Text)
        FileClose(f)
    End Sub

    Private Sub cmbChObject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbChObject1.SelectedIndexChanged, cmbChObject2.SelectedIndexChanged, cmbChObject3.SelectedIndexChanged, cmbChObject4.SelectedIndexChanged

        ' The sender tells which of the four channel combos changed, so one handler serves all of
        ' them.
        Dim cmb = DirectCast(sender, ComboBox)
        ' The channel digit is taken from the combo name: "cmbChObject3" gives "3", which targets
        ' lblUnits3.
        Dim units = DirectCast(FindControl("lblUnits" & Strings.Right(cmb.Name, 1), Me), Label)
        ' The units are the second space-separated word of the chosen item; "A B" gives "B". Item
        ' text with no space makes index 1 out of range and throws.
        units.Text = cmb.Text.Split(" "c)(1)


    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Dim s As String
        s = DateTimePicker1.Value.Day
    End Sub

    ''' <summary>
    ''' Sets channel chId's SMS send time to its capture time plus one minute. For example, 10:59
    ''' becomes hour 11, minute 0.
    ''' </summary>
    Private Sub updateSMSsendtime(ByVal chId As String)
        Dim captimeHour As ComboBox = DirectCast(FindControl("cmbCaptimeHour" & chId, Me), ComboBox)
        Dim captimeMinute As ComboBox = DirectCast(FindControl("cmbCaptimeMinute" & chId, Me), ComboBox)

        Dim sendHour As ComboBox = DirectCast(FindControl("cmbHour" & chId, Me), ComboBox)
        Dim sendMinute As ComboBox = DirectCast(FindControl("cmbMinute" & chId, Me), ComboBox)

        Dim t As TimeSpan
        ' Val turns empty or non-numeric text into 0 and reads only a leading number, so "12x"
        ' becomes 12. A blank combo therefore counts as hour or minute 0.
        t = New TimeSpan(CInt(Val(captimeHour.Text)), CInt(Val(captimeMinute.Text)), 0)
        With t
            ' Adding to a TimeSpan can go past one day: 23:59 plus one minute is 1.00:00.
            t = .Add(TimeSpan.FromMinutes(1))

        End With

        ' Hours and Minutes are components, not totals, so the day part drops out and 23:59 wraps
        ' to 0 and 0. The values are written without zero padding, for example "5" rather than
        ' "05".
        sendHour.Text = t.Hours.ToString
        sendMinute.Text = t.Minutes.ToString
    End Sub

    ''' <summary>
    ''' One handler covers both the hour and the minute combo of all four channels, so changing
    ''' either part recomputes that channel's send time.
    ''' </summary>
    Private Sub cmbCaptime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCaptimeHour1.SelectedIndexChanged, _
      cmbCaptimeMinute1.SelectedIndexChanged, _
      cmbCaptimeHour2.SelectedIndexChanged, _
      cmbCaptimeMinute2.SelectedIndexChanged, _
      cmbCaptimeHour3.SelectedIndexChanged, _
      cmbCaptimeMinute3.SelectedIndexChanged, _
      cmbCaptimeHour4.SelectedIndexChanged, _
      cmbCaptimeMinute4.SelectedIndexChanged


        Dim chId As String

        Dim cmb = DirectCast(sender, ComboBox)

        ' This relies on each channel number being a single trailing digit, 1 to 4, shared by the
        ' capture combos and the send-time combos of the same channel.
        chId = Strings.Right(cmb.Name, 1)
        updateSMSsendtime(chId)


    End Sub


End Class
