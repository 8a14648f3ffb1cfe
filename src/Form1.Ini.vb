' Shared helpers that read and write single INI file values through the Windows private-profile
' calls.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Shared Function readINI(ByVal sSection As String, ByVal sKey As String, ByVal sFile As String) As String
        '*****************************************
        '* Return value from INI file            *
        '*****************************************
        Dim Ret As Integer
        Dim sTmp As New System.Text.StringBuilder(500)

        ' An absent key returns the empty default; values longer than the 500-character buffer
        ' come back truncated.
        Ret = GetPrivateProfileString(sSection, sKey, "", sTmp, sTmp.Capacity, sFile)
        Return sTmp.ToString
    End Function

    Public Shared Function writeINI(ByVal sSection As String, ByVal sKey As String, ByVal sFile As String, ByVal sValue As String) As Boolean
        '*****************************************
        '* Set value in INI file                 *
        '*****************************************
        Return WritePrivateProfileString(sSection, sKey, sValue, sFile)
    End Function
End Class
