' Converts between hexadecimal text, decimal values and packed text formats, and wraps register
' access with read-back checking. Hex text is parsed from its rightmost character by powers of 16.
' Numbers become zero-padded hex through int_to_hex, which PhoneNumber and syncPCtime build on.
' Register_Read and Register_Write call Flag with SerialPort1, the ComFlag text and Timer2.
' Extract_Data then removes the first and last characters of the reply. PhoneNumber encodes a
' number as a length, a type byte and nibble-swapped digits, and decodePhoneNumber reverses that
' encoding.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Function hex_to_int(ByVal t As String)
        Dim a As String
        Dim i As Integer
        Dim mult As Long, broj As Long
        Dim ii As Long
        Dim duzina As Integer
        mult = 1

        duzina = Microsoft.VisualBasic.Len(t)
        ' Only strings of 2 to 4 characters are parsed; any other length returns 0 because broj is
        ' never set. Digits are read from the right with weights 1, 16, 256 and so on, so "1A"
        ' gives 10*1 + 1*16 = 26.
        If duzina <= 4 And duzina >= 2 Then
            For i = 0 To duzina - 1
                a = UCase(Mid(t, duzina - i, 1))

                Select Case a
                    Case "F"
                        ii = 15
                    Case "E"
                        ii = 14
                    Case "D"
                        ii = 13
                    Case "C"
                        ii = 12
                    Case "B"
                        ii = 11
                    Case "A"
                        ii = 10
                    Case "9"
                        ii = 9
                    Case "8"
                        ii = 8
                    Case "7"
                        ii = 7
                    Case "6"
                        ii = 6
                    Case "5"
                        ii = 5
                    Case "4"
                        ii = 4
                    Case "3"
                        ii = 3
                    Case "2"
                        ii = 2
                    Case "1"
                        ii = 1
                    Case "0"
                        ii = 0
                End Select

                broj = broj + ii * mult
                mult = mult * 16
            Next

        End If

        hex_to_int = broj
    End Function
    Public Function hex_to_str(ByVal t As String)
        Dim a As String
        Dim i As Integer
        Dim mult As Long, broj As Long
        Dim ii As Long
        Dim duzina As Integer
        Dim temp As String

        mult = 1

        duzina = Microsoft.VisualBasic.Len(t)
        If duzina <= 4 And duzina >= 2 Then
            For i = 0 To duzina - 1
                a = UCase(Mid(t, duzina - i, 1))

                Select Case a
                    Case "F"
                        ii = 15
                    Case "E"
                        ii = 14
                    Case "D"
                        ii = 13
                    Case "C"
                        ii = 12
                    Case "B"
                        ii = 11
                    Case "A"
                        ii = 10
                    Case "9"
                        ii = 9
                    Case "8"
                        ii = 8
                    Case "7"
                        ii = 7
                    Case "6"
                        ii = 6
                    Case "5"
                        ii = 5
                    Case "4"
                        ii = 4
                    Case "3"
                        ii = 3
                    Case "2"
                        ii = 2
                    Case "1"
                        ii = 1
                    Case "0"
                        ii = 0
                End Select

                broj = broj + ii * mult
                mult = mult * 16
            Next
        End If
        ' The same parse as hex_to_int, but the result is returned as decimal text padded to at
        ' least two digits: "0A" gives "10", while "05" gives "5" and then "05".
        temp = broj
        If Microsoft.VisualBasic.Len(temp) = 1 Then
            temp = "0" & temp
        End If
        hex_to_str = temp
    End Function
    Public Function int_to_hex(ByVal i As Object, ByVal nb_of_sig As Object) As String
        Dim t As String = Hex$(i)
        Dim in_len As Integer = Microsoft.VisualBasic.Len(t)
        ' Left-pads the Hex$ text with zeros up to nb_of_sig digits, reusing i as the loop counter
        ' after its value has been read. Longer text is not cut, so int_to_hex(10, 2) is "0A" and
        ' int_to_hex(300, 2) is "12C".
        For i = (in_len + 1) To nb_of_sig
            t = "0" & t

        Next
        int_to_hex = t
    End Function

    Public Function Extract_Data(ByVal myData As String) As String
        ' Removes the first and last characters. A two-character input gives an empty string, and
        ' so does anything shorter.
        If Microsoft.VisualBasic.Len(myData) > 1 Then
            Extract_Data = Mid(myData, 2, Microsoft.VisualBasic.Len(myData) - 2)
        Else
            Extract_Data = String.Empty
        End If
    End Function

    Public Function Register_Read(ByVal myCh As String, ByVal myReg As String) As String
        ' Passes SerialPort1, the ComFlag text, Timer2, the channel, the register and 5 to
        ' Flag.Flag_Read, then removes the first and last characters of the reply.
        Register_Read = Extract_Data(Flag.Flag_Read(Me.SerialPort1, Me.ComFlag.Text, Me.Timer2, myCh, myReg, 5))
    End Function
    Public Function Register_Write(ByVal myCh As String, ByVal myReg As String, ByVal myData As String) As Boolean
        Dim WriteOk As Boolean = Flag.Flag_Write(Me.SerialPort1, Me.ComFlag.Text, Me.Timer2, myCh, myReg, myData, 5)

        If Not WriteOk Then
            Return False
        ElseIf StrComp(myData, Register_Read(myCh, myReg)) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function decodePhoneNumber(ByVal myStr As String) As String
        Dim i As Integer = 1
        Dim length1 As Byte
        ' The first hex pair is the digit count and the second is the number type. Type 145 (hex
        ' 91) adds a leading "+".
        Dim mystring As String = Mid(myStr, i, 2)
        length1 = hex_to_int(mystring)
        i += 2
        mystring = Mid(myStr, i, 2)
        Dim TON As Byte = hex_to_int(mystring)
        i += 2
        Dim number As String = ""
        If length1 > 0 Then
            ' Each pair holds two digits in swapped order, and stepping by 2 reads one pair for
            ' every two digits, rounding up. For "0591" & "2143F5", the length is 5 and the pairs
            ' give "12", "34", "5F", so the text is "12345F".
            For count = 1 To length1 Step 2
                number &= Mid(myStr, i + 1, 1)
                number &= Mid(myStr, i, 1)
                i += 2
            Next
        End If
        ' The pad digit is removed by cutting the last character whenever an F appears anywhere,
        ' which turns the example into "+12345".
        If (Microsoft.VisualBasic.InStr(number, "F")) Then
            number = Mid(number, 1, number.Length - 1)
        End If
        If TON = 145 Then
            decodePhoneNumber = "+" & number
        Else
            decodePhoneNumber = number
        End If
    End Function

    Public Function PhoneNumber(ByVal myPhone As String) As String
        Dim myResult As String = String.Empty
        Dim phonesig As String
        Dim newlength As Integer
        Dim i As Int32
        Dim number As String = myPhone

        ' F is reserved as the pad digit, so a number containing it gets a message box and an
        ' empty result.
        If Microsoft.VisualBasic.InStr(number, "F") Then
            MsgBox("Remove character <F> from number")
        ElseIf number.Length > 0 Then
            ' A "+" selects type 91 and keeps only the text after the first "+"; otherwise type 81
            ' is used.
            If number.Contains("+") Then
                phonesig = "91"
                i = Microsoft.VisualBasic.InStr(number, "+")
                number = Microsoft.VisualBasic.Right(number, number.Length - i)
            Else
                phonesig = "81"
            End If
            newlength = Microsoft.VisualBasic.Len(number)
            ' An F is appended so that the last pair is complete when the length is odd; the F is
            ' not counted in newlength.
            number = number & "F"
            If newlength < 20 Then
                myResult = int_to_hex(newlength, 2)
                myResult = myResult & phonesig
                ' For "+12345", the header is "05" & "91", and the swapped pairs "21", "43", "F5"
                ' give "05912143F5". decodePhoneNumber turns that back into "+12345".
                For i = 1 To newlength Step 2
                    myResult = myResult & Mid(number, i + 1, 1)
                    myResult = myResult & Mid(number, i, 1)
                Next i
            Else
                MsgBox(myPhone & " too many characters")
            End If
        Else
            ' Empty input is encoded as length zero with type 81.
            myResult = "0081"
        End If

        PhoneNumber = myResult
    End Function

    Public Function Code_Hniz(ByVal Niz As String) As String
        Dim Karakter As Integer, Hex_karakter, Novi_Niz As String
        Dim i As Integer

        Novi_Niz = ""
        ' Each character becomes two hex digits of its Asc code, padded with a leading zero, so
        ' "AB" gives "4142".
        For i = 1 To Microsoft.VisualBasic.Len(Niz)
            'odredi se ASCII vrijednost karaktera i pretvori u HEX
            Karakter = Microsoft.VisualBasic.Asc(Mid(Niz, i, 1))
            Hex_karakter = Microsoft.VisualBasic.Hex(Karakter)
            Hex_karakter = Microsoft.VisualBasic.Right("0" & Hex_karakter, 2)
            'povecaj string
            Novi_Niz = Novi_Niz & Hex_karakter
        Next

        Code_Hniz = Novi_Niz

    End Function

    Public Function Decode_Hniz(ByVal Niz As String) As String
        Dim Novi_Niz, Podniz As String
        Dim i As Integer

        Novi_Niz = ""
        'inkrementira se za 2 jer su svaka dva karaktera u nizu HEX zapis karaktera
        For i = 1 To Microsoft.VisualBasic.Len(Niz) / 2
            'uzeti podniz od 2 znaka
            Podniz = Microsoft.VisualBasic.Left(Niz, 2)
            'odstranjeno
            Niz = Microsoft.VisualBasic.Right(Niz, Microsoft.VisualBasic.Len(Niz) - 2)
            ' Chr receives "&H" followed by the pair as a string, and the VB conversion reads it
            ' as a hex literal, so "41" gives "A". The loop runs Len/2 times and reverses
            ' Code_Hniz.
            Novi_Niz = Novi_Niz & Microsoft.VisualBasic.Chr("&H" & Podniz)
        Next i

        Decode_Hniz = Novi_Niz

    End Function

    Public Function Dec2Hex_X4_Register(ByVal DecValue As Long, ByRef Kanal As String) As String
        Dim HexValue As String

        ' The hundred-thousands part minus one is returned through Kanal as a two-digit channel,
        ' and the remainder as hex. For 212345, Kanal is "01" and 12345 is hex 3039, so the result
        ' is "3039". Right keeps only the last four hex digits.
        Kanal = Format((DecValue \ 100000) - 1, "00")
        DecValue = DecValue Mod (100000)
        HexValue = Microsoft.VisualBasic.Right("0000" & Hex(DecValue), 4)

        Dec2Hex_X4_Register = HexValue
    End Function
    Public Function syncPCtime() As String
        Dim myYear As String
        Dim myMonth As String
        Dim myDay As String
        Dim myHour As String
        Dim myFullyear As Integer
        Dim myMinute As String
        Dim mySecond As String
        Dim FullString As String
        ' Builds twelve characters of two-digit hex fields in this order: years since 2000, month,
        ' day, hour, minute, second. Month 12 becomes "0C" and minute 5 becomes "05". Each field
        ' reads Date.Now separately.
        myFullyear = Date.Now.Year - 2000
        myYear = int_to_hex(myFullyear, 2)
        myMonth = int_to_hex(Date.Now.Month, 2)
        myDay = int_to_hex(Date.Now.Day, 2)
        myHour = int_to_hex(Date.Now.Hour, 2)
        myMinute = int_to_hex(Date.Now.Minute, 2)
        mySecond = int_to_hex(Date.Now.Second, 2)
        FullString = myYear + myMonth + myDay + myHour + myMinute + mySecond
        Return FullString
    End Function
End Class
