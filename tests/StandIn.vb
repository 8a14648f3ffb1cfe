Imports System.IO

''' <summary>
''' Runs one of the stand-ins in stubs/ (a console program under Mono) for the length of a test
''' and keeps what it prints.
''' </summary>
Friend Class StandIn
    Implements IDisposable

    Public Const LOGGER As String = "stubs/logger/bin/Debug/net48/LoggerStandIn.exe"
    Public Const SERVICE As String = "stubs/smsservice/bin/Debug/net48/SmsServiceStandIn.exe"
    Public Const PORT As String = "/dev/ttyUSB1"

    Public Shared ReadOnly Root As String = FindRoot(AppDomain.CurrentDomain.BaseDirectory)
    Private ReadOnly program As Process
    Private ReadOnly printed As New Text.StringBuilder

    Public Sub New(ByVal exe As String, ParamArray args As String())
        program = New Process With {.StartInfo = New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(Root, exe)}.Concat(args))) With {.UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler program.OutputDataReceived, Sub(sender, e)
                                                    SyncLock printed
                                                        printed.AppendLine(e.Data)
                                                    End SyncLock
                                                End Sub
        program.Start()
        program.BeginOutputReadLine()
        ' It prints its first line once it is ready.
        Dim deadline = Date.Now.AddSeconds(20)
        Do While Output = "" AndAlso Date.Now < deadline
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    Public ReadOnly Property Output As String
        Get
            SyncLock printed
                Return printed.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>Sends the process a signal ("STOP" makes it stop answering, "CONT" goes on).</summary>
    Public Sub Signal(ByVal name As String)
        Process.Start("kill", "-" & name & " " & program.Id).WaitForExit()
    End Sub

    Private Shared Function FindRoot(ByVal folder As String) As String
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        Loop
        Return folder
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        program.Kill()
        program.WaitForExit()
    End Sub
End Class
