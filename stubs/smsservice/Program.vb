' Stand-in for the SMS web service (a server that isn't here). It hosts ImportSenderConfig, the one
' operation the program calls, under the contract's names and actions at the address that
' src/App.config names (or the second argument), over basicHttpBinding. A list that is a setting
' file's content is stored as <SerNo>.msf in the folder given as the first argument.
Imports System.IO
Imports System.ServiceModel

<ServiceContract(Name:="ISmsService", [Namespace]:="http://tempuri.org/")>
Public Interface ISmsService
    <OperationContract(Action:="http://tempuri.org/ISmsService/ImportSenderConfig", ReplyAction:="http://tempuri.org/ISmsService/ImportSenderConfigResponse")>
    Function ImportSenderConfig(ByVal configList As List(Of String)) As Boolean
End Interface

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class SmsService
    Implements ISmsService

    Private ReadOnly folder As String

    Public Sub New(ByVal folder As String)
        Me.folder = folder
    End Sub

    ''' <summary>
    ''' Takes a list with the sections [Main], [Settings] and [Source] and a SerNo in [Source], and
    ''' answers True once it is stored. Anything else, or a list that can't be stored, is False.
    ''' </summary>
    Public Function ImportSenderConfig(ByVal configList As List(Of String)) As Boolean Implements ISmsService.ImportSenderConfig
        If configList Is Nothing OrElse Not {"[Main]", "[Settings]", "[Source]"}.All(AddressOf configList.Contains) Then Return False
        Dim serNo = configList.Skip(configList.IndexOf("[Source]") + 1).TakeWhile(Function(line) Not line.StartsWith("[")).
            Where(Function(line) line.StartsWith("SerNo=")).Select(Function(line) line.Substring(6)).FirstOrDefault()
        If String.IsNullOrEmpty(serNo) Then Return False
        Dim file = Path.Combine(folder, serNo & ".msf")
        Try
            IO.File.WriteAllLines(file, configList)
        Catch ex As IOException
            Console.WriteLine("Not stored: " & ex.Message)
            Return False
        End Try
        Console.WriteLine("Stored " & file & ":" & vbLf & String.Join(vbLf, configList))
        Return True
    End Function
End Class

Module Program
    Sub Main(ByVal args As String())
        Dim address = If(args.Length > 1, args(1), "http://localhost:8735/SmsService")
        Using host As New ServiceHost(New SmsService(args(0)), New Uri(address))
            host.AddServiceEndpoint(GetType(ISmsService), New BasicHttpBinding(), "")
            host.Open()
            Console.WriteLine("SMS service stand-in at " & address & ", storing in " & args(0))
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
