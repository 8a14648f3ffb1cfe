#If Not NETCF Then
Option Strict Off
Option Explicit On

Namespace SmsServiceReference
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Sms", [Namespace]:="http://schemas.datacontract.org/2004/07/Entities.DataItems.Gsm"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Sms
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Sms is a data contract whose Name and Namespace must match the service's, or the service
        ''' will not recognise the data. This field keeps members received that the class does not
        ''' declare, so they are written back on the next serialization. It is left out of binary
        ''' serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept data that lacks this field. Members
        ''' missing from a data contract message also keep their defaults: Nothing for arrays and
        ''' strings, 0 for numbers, False for Booleans.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FragmentBytesField() As Byte
        
        ''' <summary>
        ''' FragmentID is a Byte, so it holds 0 to 255. With Option Strict Off an Integer can be
        ''' assigned to it without a cast, and an Integer of 300 throws OverflowException during
        ''' that conversion, before the setter runs, so the field keeps its old value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FragmentIDField As Byte
        
        ''' <summary>
        ''' FragmentLength is a signed 32-bit Integer and is 0 when the member is missing. The class
        ''' does not check it against FragmentBytes, so a received length of 10 with a 4-byte array
        ''' is stored as it is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FragmentLengthField As Integer
        
        ''' <summary>
        ''' The Boolean flags here default to False both on a new instance and when a message leaves
        ''' them out, so False cannot tell an absent member from one sent as False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFinalFragmentField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFromDataHubField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsPduField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsSolicitedField As Boolean
        
        ''' <summary>
        ''' IsValid is only a stored flag; nothing in this class computes it from, or checks it
        ''' against, the other members.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsValidField As Boolean
        
        ''' <summary>
        ''' MessageContent and SenderNumber start as Nothing, so readers of a received Sms have to
        ''' allow for Nothing as well as for empty text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageContentField As String
        
        ''' <summary>
        ''' MessageData and FragmentBytes are separate arrays. The class keeps no relation between
        ''' them, nor between MessageData and MessageContent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageDataField() As Byte
        
        ''' <summary>
        ''' MessageID defaults to 0 when missing, so a 0 received from the service looks the same as
        ''' an omitted member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SenderNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SlotNumberField As Integer
        
        ''' <summary>
        ''' When absent from the data, TimeStamp stays at Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimeStampField As Date
        
        ''' <summary>
        ''' DataContractSerializer creates instances without calling this constructor, so setup
        ''' placed here does not run for objects received from the service.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Sub New()
            ' Only the Object constructor runs, so every field keeps its default until a setter or
            ' the serializer assigns it.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Setting ExtensionData raises no PropertyChanged.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns what the serializer filled in on read. Code that copies an Sms property
                ' by property loses the unknown members unless it copies this one too.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing discards the unknown members, so they are no longer written
                ' back when the object is serialized again.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name argument the element name is the property name, so renaming the property
        ''' changes what is sent and received. Members without an Order are written in ordinal
        ''' alphabetical order, so FragmentBytes comes first in an Sms and TimeStamp last.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FragmentBytes() As Byte()
            Get
                ' Returns the stored array itself, not a copy, so a caller that writes into it
                ' changes this object without any notification.
                Return Me.FragmentBytesField
            End Get
            Set
                ' The comparison is by reference. A new array with the same bytes raises
                ' PropertyChanged, while changing bytes inside the current array raises nothing.
                If (Object.ReferenceEquals(Me.FragmentBytesField, value) <> true) Then
                    ' The field is updated before the event is raised, so handlers that read the
                    ' property through the getter see the new value.
                    Me.FragmentBytesField = value
                    ' The name is passed as a literal and has to change together with the property
                    ' name. Otherwise handlers receive a name that matches no property.
                    Me.RaisePropertyChanged("FragmentBytes")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember leaves EmitDefaultValue at True, so a FragmentID of 0 is still written to the
        ''' message rather than left out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FragmentID() As Byte
            Get
                Return Me.FragmentIDField
            End Get
            Set
                ' The comparison is by value, so assigning the current value raises no event.
                If (Me.FragmentIDField.Equals(value) <> true) Then
                    Me.FragmentIDField = value
                    ' If a handler throws, the exception propagates out of the setter, yet the new
                    ' value has already been stored.
                    Me.RaisePropertyChanged("FragmentID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FragmentLength() As Integer
            Get
                Return Me.FragmentLengthField
            End Get
            Set
                ' Equals on an Integer compares values. Setting 5 when 5 is stored skips both the
                ' assignment and the event, while setting 6 stores it and raises PropertyChanged
                ' with "FragmentLength".
                If (Me.FragmentLengthField.Equals(value) <> true) Then
                    Me.FragmentLengthField = value
                    Me.RaisePropertyChanged("FragmentLength")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsFinalFragment() As Boolean
            Get
                Return Me.IsFinalFragmentField
            End Get
            Set
                ' The event fires once for each actual change, so setting True twice in a row
                ' raises it only the first time.
                If (Me.IsFinalFragmentField.Equals(value) <> true) Then
                    Me.IsFinalFragmentField = value
                    Me.RaisePropertyChanged("IsFinalFragment")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsFromDataHub() As Boolean
            Get
                Return Me.IsFromDataHubField
            End Get
            Set
                If (Me.IsFromDataHubField.Equals(value) <> true) Then
                    Me.IsFromDataHubField = value
                    Me.RaisePropertyChanged("IsFromDataHub")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsPdu is stored exactly as given; nothing here checks it against MessageData or
        ''' MessageContent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsPdu() As Boolean
            Get
                Return Me.IsPduField
            End Get
            Set
                If (Me.IsPduField.Equals(value) <> true) Then
                    Me.IsPduField = value
                    Me.RaisePropertyChanged("IsPdu")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsSolicited() As Boolean
            Get
                Return Me.IsSolicitedField
            End Get
            Set
                If (Me.IsSolicitedField.Equals(value) <> true) Then
                    Me.IsSolicitedField = value
                    Me.RaisePropertyChanged("IsSolicited")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsValid() As Boolean
            Get
                Return Me.IsValidField
            End Get
            Set
                If (Me.IsValidField.Equals(value) <> true) Then
                    Me.IsValidField = value
                    Me.RaisePropertyChanged("IsValid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With EmitDefaultValue at True, a Nothing string is written as a nil element while an
        ''' empty string is written as an empty element, so the receiver can tell the two apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MessageContent() As String
            Get
                Return Me.MessageContentField
            End Get
            Set
                ' Strings are compared by reference too, so equal text held in a different string
                ' instance still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.MessageContentField, value) <> true) Then
                    Me.MessageContentField = value
                    Me.RaisePropertyChanged("MessageContent")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataContractSerializer writes a byte array as base64 text in the message and a Nothing
        ''' array as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MessageData() As Byte()
            Get
                Return Me.MessageDataField
            End Get
            Set
                ' Setting Nothing when the field is already Nothing raises no event. Setting
                ' Nothing over an existing array stores it and raises PropertyChanged with
                ' "MessageData".
                If (Object.ReferenceEquals(Me.MessageDataField, value) <> true) Then
                    Me.MessageDataField = value
                    Me.RaisePropertyChanged("MessageData")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MessageID() As Integer
            Get
                Return Me.MessageIDField
            End Get
            Set
                If (Me.MessageIDField.Equals(value) <> true) Then
                    Me.MessageIDField = value
                    Me.RaisePropertyChanged("MessageID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SenderNumber() As String
            Get
                Return Me.SenderNumberField
            End Get
            Set
                ' SenderNumber is kept as the string it was given; no format or length is checked
                ' on this side.
                If (Object.ReferenceEquals(Me.SenderNumberField, value) <> true) Then
                    Me.SenderNumberField = value
                    Me.RaisePropertyChanged("SenderNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SlotNumber() As Integer
            Get
                Return Me.SlotNumberField
            End Get
            Set
                ' SlotNumber accepts any Integer, negatives included, because no range is enforced
                ' here.
                If (Me.SlotNumberField.Equals(value) <> true) Then
                    Me.SlotNumberField = value
                    Me.RaisePropertyChanged("SlotNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataContractSerializer writes a Date together with its Kind, so a Utc value and a Local
        ''' value showing the same clock time are written differently.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimeStamp() As Date
            Get
                Return Me.TimeStampField
            End Get
            Set
                ' Date.Equals compares ticks only, so a value that differs just in Kind is not
                ' stored and raises no event.
                If (Me.TimeStampField.Equals(value) <> true) Then
                    Me.TimeStampField = value
                    Me.RaisePropertyChanged("TimeStamp")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised synchronously on the thread that ran the setter.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so partial or derived code can raise the event for further properties.
        ''' </summary>
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1411"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Globalization", "CA1304"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1823"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Security", "CA2109"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2223")>  _
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="StoredSmsInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/Entities.DataItems.Gsm"),  _
     System.SerializableAttribute()>  _
    Public Partial Class StoredSmsInfo
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' StoredSmsInfo is what both upload operations return. Its Name and Namespace must match
        ''' the service's contract.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' May be Nothing when the reply omits it, so check before iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StoredMessagesField As System.Collections.Generic.List(Of Integer)
        
        ''' <summary>
        ''' UnknownMessages follows the same rules as StoredMessages. It is Nothing when the reply
        ''' omits it, and it is an empty list when the reply sends an empty collection.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UnknownMessagesField As System.Collections.Generic.List(Of Integer)
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Sub New()
            ' Both lists are left uninitialised, so they are Nothing on an instance built here,
            ' and on a received one they exist only if the reply carries them.
            MyBase.New
        End Sub
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A List(Of Integer) has the same data contract as an Integer array, so the service can
        ''' send either form and this property still reads it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StoredMessages() As System.Collections.Generic.List(Of Integer)
            Get
                ' Returns the live list. A caller that adds to it or removes from it changes this
                ' object and raises no event.
                Return Me.StoredMessagesField
            End Get
            Set
                ' Only replacing the whole list raises PropertyChanged; adding or removing items
                ' does not.
                If (Object.ReferenceEquals(Me.StoredMessagesField, value) <> true) Then
                    ' Setting the same list instance again raises nothing. Setting Nothing over a
                    ' list raises PropertyChanged with "StoredMessages".
                    Me.StoredMessagesField = value
                    Me.RaisePropertyChanged("StoredMessages")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UnknownMessages() As System.Collections.Generic.List(Of Integer)
            Get
                Return Me.UnknownMessagesField
            End Get
            Set
                ' Because the check is by reference, assigning a new list with the same numbers
                ' still raises PropertyChanged with "UnknownMessages".
                If (Object.ReferenceEquals(Me.UnknownMessagesField, value) <> true) Then
                    Me.UnknownMessagesField = value
                    Me.RaisePropertyChanged("UnknownMessages")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run on the thread that set the property, in the order they were attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1411"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Globalization", "CA1304"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1823"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Security", "CA2109"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2223")>  _
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is Me, so a handler shared by several StoredSmsInfo objects can tell them
            ' apart by its sender argument.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ModemInformationArguments", [Namespace]:="http://schemas.datacontract.org/2004/07/Entities.DataItems.Gsm.EventArguments"),  _
     System.SerializableAttribute()>  _
    Public Partial Class ModemInformationArguments
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ModemInformationArguments uses a different contract namespace from Sms and
        ''' StoredSmsInfo, and each must match the service's exactly. All four strings are optional
        ''' and stay Nothing when absent.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Manufacturer, Model, Revision and SerialNumber are independent strings, and this class
        ''' neither checks nor trims any of them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ManufacturerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModelField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RevisionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SerialNumberField As String
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Naming", "CA1726")>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each of the four string setters uses the same reference check and raises PropertyChanged
        ''' with its own property name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Manufacturer() As String
            Get
                Return Me.ManufacturerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ManufacturerField, value) <> true) Then
                    Me.ManufacturerField = value
                    Me.RaisePropertyChanged("Manufacturer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Model() As String
            Get
                Return Me.ModelField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ModelField, value) <> true) Then
                    Me.ModelField = value
                    Me.RaisePropertyChanged("Model")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Revision() As String
            Get
                Return Me.RevisionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RevisionField, value) <> true) Then
                    Me.RevisionField = value
                    Me.RaisePropertyChanged("Revision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SerialNumber() As String
            Get
                Return Me.SerialNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SerialNumberField, value) <> true) Then
                    Me.SerialNumberField = value
                    Me.RaisePropertyChanged("SerialNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only the four property setters raise this event; the constructor and ExtensionData never
        ''' do.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1411"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Globalization", "CA1304"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1823"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Security", "CA2109"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2214"),  _
         Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Usage", "CA2223")>  _
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class SmsServiceClient
        Inherits System.ServiceModel.ClientBase(Of X4Installer.SmsServiceReference.ISmsService)
        Implements X4Installer.SmsServiceReference.ISmsService
        
        ''' <summary>
        ''' SmsServiceClient passes each call through the channel as a synchronous request and
        ''' reply. A service fault arrives as a FaultException. After a communication error the
        ''' channel is Faulted, and the client has to be aborted and created again. This
        ''' parameterless constructor reads the endpoint for this contract from the application
        ''' configuration. It throws when there is none, or more than one.
        ''' </summary>
        Public Sub New()
            ' No connection is made here. The client opens on the first operation call unless Open
            ' is called before that.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName is the name attribute of an endpoint element in the
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' If no endpoint element for this contract has that name, the constructor throws
            ' before any call is made.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' remoteAddress replaces the configured address; the binding and behaviours still come
        ''' from the configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string is turned into an EndpointAddress, so it has to be an absolute URI. A
            ' relative or malformed string makes the constructor throw.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Works like the string overload, but the EndpointAddress can also carry an identity
            ' and headers that a plain string cannot.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and address directly, so no endpoint entry is needed in the
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' The address scheme has to suit the binding's transport. For example, an http address
            ' paired with a binding for another transport fails once a channel is built.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The whole list is serialized into one request, and a Nothing list is sent as a nil
        ''' value, so its outcome depends on the service. StoredMessages and UnknownMessages in the
        ''' result may still be Nothing.
        ''' </summary>
        Public Function UploadSmsList(ByVal smsList As System.Collections.Generic.List(Of X4Installer.SmsServiceReference.Sms)) As X4Installer.SmsServiceReference.StoredSmsInfo Implements X4Installer.SmsServiceReference.ISmsService.UploadSmsList
            ' The channel comes from ClientBase and is reused for later calls on this client, so
            ' calls made after it faults fail as well.
            Return MyBase.Channel.UploadSmsList(smsList)
        End Function
        
        ''' <summary>
        ''' Takes and returns the same types as UploadSmsList. The two differ only in the service
        ''' operation they call, so any difference in behaviour lies on the service side.
        ''' </summary>
        Public Function UploadSmsListFromService(ByVal smsList As System.Collections.Generic.List(Of X4Installer.SmsServiceReference.Sms)) As X4Installer.SmsServiceReference.StoredSmsInfo Implements X4Installer.SmsServiceReference.ISmsService.UploadSmsListFromService
            ' Like every operation here, this blocks the calling thread until the reply arrives or
            ' the binding's send timeout passes, which surfaces as a TimeoutException.
            Return MyBase.Channel.UploadSmsListFromService(smsList)
        End Function
        
        Public Function Version() As String Implements X4Installer.SmsServiceReference.ISmsService.Version
            ' Takes no arguments but is still a full round trip to the service.
            Return MyBase.Channel.Version
        End Function
        
        ''' <summary>
        ''' A Nothing modemInfo is sent as a nil value. A False result is an ordinary reply from the
        ''' service, while failures along the way arrive as exceptions instead.
        ''' </summary>
        Public Function StoreModemInfo(ByVal modemInfo As X4Installer.SmsServiceReference.ModemInformationArguments) As Boolean Implements X4Installer.SmsServiceReference.ISmsService.StoreModemInfo
            Return MyBase.Channel.StoreModemInfo(modemInfo)
        End Function
        
        ''' <summary>
        ''' ManualRun sends no data, so only the service decides its Boolean result. A False return
        ''' and a thrown exception are separate outcomes for the caller.
        ''' </summary>
        Public Function ManualRun() As Boolean Implements X4Installer.SmsServiceReference.ISmsService.ManualRun
            Return MyBase.Channel.ManualRun
        End Function
        
        ''' <summary>
        ''' The strings are sent as elements in list order. An empty list goes out as an empty
        ''' collection and Nothing as a nil value, so the service can tell the two apart.
        ''' </summary>
        Public Function ImportSenderConfig(ByVal configList As System.Collections.Generic.List(Of String)) As Boolean Implements X4Installer.SmsServiceReference.ISmsService.ImportSenderConfig
            Return MyBase.Channel.ImportSenderConfig(configList)
        End Function
    End Class
End Namespace
#End If
