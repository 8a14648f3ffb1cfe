' Declares the client-side service contract for a remote SMS service. Its operations upload SMS
' lists, report the service version, store modem details, trigger a manual run and import sender
' configuration lines. It is compiled only when the NETCF symbol is not defined.
#If Not NETCF Then
Option Strict On
Option Explicit On

Namespace SmsServiceReference
    
    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint in the application configuration
    ''' must use for a client to bind to this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SmsServiceReference.ISmsService")>  _
    Public Interface ISmsService
        
        ''' <summary>
        ''' Each Action and ReplyAction must match the service's own operation definitions, or the
        ''' service cannot dispatch the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/UploadSmsList", ReplyAction:="http://tempuri.org/ISmsService/UploadSmsListResponse")>  _
        Function UploadSmsList(ByVal smsList As System.Collections.Generic.List(Of X4Installer.SmsServiceReference.Sms)) As X4Installer.SmsServiceReference.StoredSmsInfo
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/UploadSmsListFromService", ReplyAction:="http://tempuri.org/ISmsService/UploadSmsListFromServiceResponse")>  _
        Function UploadSmsListFromService(ByVal smsList As System.Collections.Generic.List(Of X4Installer.SmsServiceReference.Sms)) As X4Installer.SmsServiceReference.StoredSmsInfo
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/Version", ReplyAction:="http://tempuri.org/ISmsService/VersionResponse")>  _
        Function Version() As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/StoreModemInfo", ReplyAction:="http://tempuri.org/ISmsService/StoreModemInfoResponse")>  _
        Function StoreModemInfo(ByVal modemInfo As X4Installer.SmsServiceReference.ModemInformationArguments) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/ManualRun", ReplyAction:="http://tempuri.org/ISmsService/ManualRunResponse")>  _
        Function ManualRun() As Boolean
        
        ''' <summary>
        ''' Sends configuration as plain strings and reports success only through the returned
        ''' Boolean.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISmsService/ImportSenderConfig", ReplyAction:="http://tempuri.org/ISmsService/ImportSenderConfigResponse")>  _
        Function ImportSenderConfig(ByVal configList As System.Collections.Generic.List(Of String)) As Boolean
    End Interface
End Namespace
#End If
