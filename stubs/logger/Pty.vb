Imports System.Runtime.InteropServices

''' <summary>
''' Part of the logger stand-in: a pseudo terminal owned through libc. The stand-in reads and
''' writes its master side and keeps a descriptor of its slave side open, so that the line stays up
''' while the program closes and reopens its port. The slave side is raw (no echo, no line editing).
''' </summary>
Public Class Pty
    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal settings As Byte()) As Integer
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal action As Integer, ByVal settings As Byte()) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal settings As Byte())
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal path As String) As Integer
    Private Declare Function tcflush Lib "libc" (ByVal fd As Integer, ByVal queue As Integer) As Integer

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const TCIFLUSH As Integer = 0

    Private ReadOnly master As Integer
    Private ReadOnly slave As Integer
    Public ReadOnly SlavePath As String

    Public Sub New()
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New InvalidOperationException("No pty to be had")
        SlavePath = Marshal.PtrToStringAnsi(ptsname(master))
        slave = open(SlavePath, O_RDWR Or O_NOCTTY)
        Dim settings(255) As Byte
        tcgetattr(slave, settings)
        cfmakeraw(settings)
        tcsetattr(slave, 0, settings)
    End Sub

    ''' <summary>Waits for the bytes that the program sent and returns them as text.</summary>
    Public Function Receive() As String
        Dim buffer(4095) As Byte
        Dim count = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
        If count <= 0 Then Throw New IO.IOException("The line is down")
        Return Text.Encoding.GetEncoding(28591).GetString(buffer, 0, count)
    End Function

    Public Sub Send(ByVal data As String)
        Dim bytes = Text.Encoding.GetEncoding(28591).GetBytes(data)
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub

    ''' <summary>Makes the slave side reachable under another path, replacing what stood there.</summary>
    Public Sub LinkAs(ByVal path As String)
        IO.File.Delete(path)
        If symlink(SlavePath, path) <> 0 Then Throw New IO.IOException("Can't link " & path)
    End Sub

    ''' <summary>Drops what was sent to the program and not yet read by it.</summary>
    Public Sub Flush()
        tcflush(slave, TCIFLUSH)
    End Sub
End Class
