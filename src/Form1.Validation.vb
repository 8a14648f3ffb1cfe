' Checks the installer form's inputs before they are used, showing a warning box and stopping at
' the first field that fails. Device-wide text fields are checked first. Then each channel number
' in the list passed in is checked, and its controls are found by name with that number as a
' suffix. A set of serial numbers is shared across the channel loop so duplicates between channels
' are caught. When a channel fails, its tab is selected before the message so the user sees the
' failing field.
Imports System.Globalization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Validation"

    ''' <summary>
    ''' Returns True only when every check passes. Each element of channArr must convert to an
    ''' Integer channel number, and channels are checked in list order.
    ''' </summary>
    Private Function ValidateInputFields(channArr As ArrayList) As Boolean
        ' Filled as channels are checked, so a serial that repeats on a later channel is reported
        ' on that later channel. The comparison is case-sensitive.
        Dim meterSerialSet As New HashSet(Of String)

        ' check text fields
        If (txtRepo.Text.Length = 0) Then
            MsgBox("Repository path missing!", MsgBoxStyle.Exclamation)
            Return False
        End If
        If (txtDevDescription.Text.Length = 0) Then
            MsgBox("Device description missing!", MsgBoxStyle.Exclamation)
            Return False
        End If
        If (txtDevDescription.Text.Length > 8) Then
            MsgBox("Device description too long (max 8 characters)!", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' dexcell token 
        Dim token As String = txtDexcellToken.Text
        ' The token must be exactly 20 characters, each a letter or digit below code 128, so
        ' accented or other non-ASCII letters are rejected even though Char.IsLetterOrDigit
        ' accepts them.
        If String.IsNullOrWhiteSpace(token) OrElse token.Length <> 20 OrElse Not token.All(Function(c) Char.IsLetterOrDigit(c) AndAlso Asc(c) < 128) Then
            MsgBox("DexCell gateway token error, must be 20 alphanumeric characters!", MsgBoxStyle.Exclamation)
            Return False
        End If

        If (txtDevLocation.Text.Length = 0) Then
            MsgBox("Device location missing!", MsgBoxStyle.Exclamation)
            Return False
        End If
        If (txtDevLocation.Text.Length > 8) Then
            MsgBox("Device location too long (max 8 characters)!", MsgBoxStyle.Exclamation)
            Return False
        End If

        ' The SIM PIN may be left empty or given as exactly four characters; lengths 1 to 3 or
        ' above 4 fail.
        If (txtPIN.Text.Length <> 4) And Not (txtPIN.Text.Length = 0) Then
            MsgBox("Wrong SIM PIN format!", MsgBoxStyle.Exclamation)
            Return False
        End If

        If (txtMSISDN1.Text.Length = 0) Then
            MsgBox("Data center phone number missing!", MsgBoxStyle.Exclamation)
            Return False
        End If

        'loop through all channels and check values
        For Each chann In channArr
            Dim num As Integer
            num = CType(chann, Integer)

            ' Controls are looked up by name plus channel number, so channel 3 uses txtSerial3,
            ' cmbUnit3, TabPage3 and so on. These names must stay in step with the form's control
            ' names.
            Dim txtMeterName As Control = FindControl("txtMeterName" + num.ToString, Me)
            Dim txtMeterSerial As Control = FindControl("txtSerial" + num.ToString, Me)
            Dim txtMeterIndex As Control = FindControl("txtIndexHi" + num.ToString, Me)
            Dim txtMeterIndexLo As Control = FindControl("txtIndexLo" + num.ToString, Me)
            Dim coUnit As ComboBox = DirectCast(FindControl("cmbUnit" + num.ToString, Me), ComboBox)
            Dim coProfileStartHour As ComboBox = DirectCast(FindControl("cmbCaptimeHour" + num.ToString, Me), ComboBox)
            Dim coProfileStartMinute As ComboBox = DirectCast(FindControl("cmbCaptimeMinute" + num.ToString, Me), ComboBox)
            Dim coSmsSendHour As ComboBox = DirectCast(FindControl("cmbHour" + num.ToString, Me), ComboBox)
            Dim coSmsSendMinute As ComboBox = DirectCast(FindControl("cmbMinute" + num.ToString, Me), ComboBox)
            ' check text fields
            If (txtMeterName.Text.Length = 0) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Meter name missing!", num), MsgBoxStyle.Exclamation)
                Return False
            End If
            If (txtMeterName.Text.Length > 8) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Meter name too long (max 8 characters)!", num), MsgBoxStyle.Exclamation)
                Return False
            End If

            If (txtMeterSerial.Text.Length = 0) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Meter serial number missing!", num), MsgBoxStyle.Exclamation)
                Return False
            End If
            If (txtMeterSerial.Text.Length > 16) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Meter serial number too long (max 16 characters)!", num), MsgBoxStyle.Exclamation)
                Return False
            End If
            ' HashSet.Add returns False when the serial is already present.
            If Not meterSerialSet.Add(txtMeterSerial.Text) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Meter serial numbers must be unique!", num), MsgBoxStyle.Exclamation)
                Return False
            End If

            If (txtMeterIndex.Text.Length = 0) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: Index value missing!", num), MsgBoxStyle.Exclamation)
                Return False
            ElseIf Not txtMeterIndex.Text.StartsWith("0") Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                Dim res As Integer = MsgBox(String.Format("Channel {0}: Meter index value doesn't contain any preceding zeroes. Are you sure the value is correct?", num), MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel)
                If (res <> MsgBoxResult.Yes) Then Return False
            End If

            ' 0.01 (4) values
            Dim nfi As New NumberFormatInfo
            ' The unit text is parsed with a fixed dot separator so values like 0.01 read the same
            ' under any regional setting.
            nfi.NumberDecimalSeparator = "."
            Dim indexVal As Decimal = Convert.ToDecimal(coUnit.Text, nfi)
            Dim maxVal As Integer = 999999999
            ' For units of 1 or more, the high index needs at least as many characters as the unit
            ' text, e.g. unit 100 needs three digits. For fractional units, the low index needs as
            ' many characters as the unit has decimals, e.g. 0.01 needs two.
            If (indexVal >= 1) Then
                If (txtMeterIndex.Text.Length >= coUnit.Text.Length) Then
                    'kreni!
                Else
                    channelTabPage.SelectTab("TabPage" + num.ToString)
                    MsgBox(String.Format("Channel {0}: Incorrect index value!", num), MsgBoxStyle.Exclamation)
                    Return False
                End If
            Else
                If (txtMeterIndexLo.Text.Length < ((coUnit.Text.Substring(coUnit.Text.IndexOf(".") + 1)).Length)) Then
                    channelTabPage.SelectTab("TabPage" + num.ToString)
                    MsgBox(String.Format("Channel {0}: Incorrect index value!", num), MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If

            Dim unitIndex As Integer = coUnit.SelectedIndex
            ' Units past the third list entry shift the value by unitIndex - 2 decimal places.
            ' With unitIndex 4 and high index 1234567, the nines string has 9 digits and passes.
            ' With 12345678 it has 10 digits, exceeds 999999999 and fails, as does any shifted
            ' value above UInt32.MaxValue.
            If (unitIndex > 2) Then
                'Logic for TZ devices : If you want lower index decimal you have to sacrifice one or more digit from higher index
                Dim maxDigits As UInt64 = Convert.ToUInt64(New String("9"c, txtMeterIndex.Text.Length + (unitIndex - 2)), 10)
                Dim multByPowerOfTen As UInt64 = Convert.ToUInt64(txtMeterIndex.Text, 10) * (10 ^ (unitIndex - 2))
                If (maxDigits > maxVal) Or (multByPowerOfTen > UInt32.MaxValue) Then
                    channelTabPage.SelectTab("TabPage" + num.ToString)
                    MsgBox(String.Format("Channel {0}: Incorrect index value!", num), MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If

            ' check if profile start time is before sms send time
            Dim profileStart As TimeSpan = New TimeSpan(Convert.ToInt16(coProfileStartHour.Text), Convert.ToInt16(coProfileStartMinute.Text), 0)
            Dim smsSend As TimeSpan = New TimeSpan(Convert.ToInt16(coSmsSendHour.Text), Convert.ToInt16(coSmsSendMinute.Text), 0)
            ' Equal times pass; only an SMS time earlier than the profile start is rejected.
            If (smsSend < profileStart) Then
                channelTabPage.SelectTab("TabPage" + num.ToString)
                MsgBox(String.Format("Channel {0}: SMS send time must be after daily profile start time!", num), MsgBoxStyle.Exclamation)
                Return False
            End If

        Next

        Return True
    End Function
#End Region


End Class
