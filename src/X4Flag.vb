''' <summary>
''' Holds the settings for one meter connection as plain properties: a serial port, a timer, a
''' speed, a channel and a field. Register is the only property with logic. Its Get joins channel
''' and field. Its Set accepts only a six-character value and splits it into a two-character channel
''' and a four-character field, so "010810" gives channel "01" and field "0810", while any other
''' length leaves both unchanged. A four-character field matches the myAddr argument that Flag_Read
''' and Flag_Write split as two characters, a dot and two characters.
''' </summary>
Public Class X4Flag

    Private mSerialPort As System.IO.Ports.SerialPort
    Private mTimer As Timer
    Private mintSpeed As Integer
    Private mstrChannel As String
    Private mstrField As String
    Private mintErrorCode As Integer
    Private mstrError As String

    Sub New()

    End Sub

    Public Property SerialPort() As System.IO.Ports.SerialPort
        Get
            Return mSerialPort
        End Get
        Set(ByVal value As System.IO.Ports.SerialPort)
            mSerialPort = value
        End Set
    End Property

    Public Property Timer() As Timer
        Get
            Return mTimer
        End Get
        Set(ByVal value As Timer)
            mTimer = value
        End Set
    End Property

    Public Property Speed() As Integer
        Get
            Return mintSpeed
        End Get
        Set(ByVal value As Integer)
            mintSpeed = value
        End Set
    End Property

    Public Property Channel() As String
        Get
            Return mstrChannel
        End Get
        Set(ByVal value As String)
            mstrChannel = value
        End Set
    End Property

    Public Property Field() As String
        Get
            Return mstrField
        End Get
        Set(ByVal value As String)
            mstrField = value
        End Set
    End Property

    Public Property Register() As String
        Get
            Return mstrChannel & mstrField
        End Get
        Set(ByVal value As String)
            If value.Length = 6 Then
                mstrChannel = Microsoft.VisualBasic.Left(value, 2)
                mstrField = Microsoft.VisualBasic.Right(value, 4)
            End If
        End Set
    End Property


End Class
