Namespace SydevioSms
    
    ''' <summary>
    ''' RPC/encoded SOAP contract using XmlSerializer. Each Action must match the operation name the
    ''' service expects. ReplyAction "*" accepts any reply action. SupportFaults lets SOAP faults
    ''' arrive as FaultException.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.ServiceModel.ServiceContractAttribute(Namespace:="urn:smsserver", ConfigurationName:="SydevioSms.smsserverPortType")>  _
    Public Interface smsserverPortType
        
        ''' <summary>
        ''' The operation name goes out as the Action, and the reply is read into SendSMSResponse,
        ''' whose single return string is all the service gives back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="SendSMS", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded, SupportFaults:=true)>  _
        Function SendSMS(ByVal request As SydevioSms.SendSMSRequest) As SydevioSms.SendSMSResponse
        
        ''' <summary>
        ''' GetCredit carries only the credential fields, so it can be called without composing a
        ''' message. Its reply is one string like the other operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="GetCredit", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded, SupportFaults:=true)>  _
        Function GetCredit(ByVal request As SydevioSms.GetCreditRequest) As SydevioSms.GetCreditResponse
        
        ''' <summary>
        ''' GetStatus is the only operation whose request carries an array, unique_ids, beside the
        ''' scalar batchid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="GetStatus", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded, SupportFaults:=true)>  _
        Function GetStatus(ByVal request As SydevioSms.GetStatusRequest) As SydevioSms.GetStatusResponse
    End Interface
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="SendSMS", WrapperNamespace:="188.0.240.110")>  _
    Public Class SendSMSRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public fromNum As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=1)>  _
        Public toNum As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=2)>  _
        Public messageContent As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=3)>  _
        Public messageType As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=4)>  _
        Public user As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=5)>  _
        Public pass As String
        
        '''<remarks/>
        Public Sub New()
            ' The string overload of SendSMS in the client uses this constructor and then sets
            ' each field itself, so both ways of building a request end with the same six values.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal fromNum As String, ByVal toNum As String, ByVal messageContent As String, ByVal messageType As String, ByVal user As String, ByVal pass As String)
            ' The body member Order values fix the wire order as fromNum, toNum, messageContent,
            ' messageType, user, pass. Renumbering them changes the message the service receives.
            MyBase.New
            ' Each argument is stored as given. None is checked or trimmed here, so a Nothing
            ' argument reaches the serializer as Nothing.
            Me.fromNum = fromNum
            Me.toNum = toNum
            Me.messageContent = messageContent
            Me.messageType = messageType
            Me.user = user
            Me.pass = pass
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="SendSMSResponse", WrapperNamespace:="188.0.240.110")>  _
    Public Class SendSMSResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public [return] As String
        
        '''<remarks/>
        Public Sub New()
            ' With this constructor the return field stays Nothing until it is assigned.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As String)
            ' Me is needed on the next line because the parameter has the same name as the field
            ' and would otherwise hide it.
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="GetCredit", WrapperNamespace:="188.0.240.110")>  _
    Public Class GetCreditRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public user As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=1)>  _
        Public pass As String
        
        '''<remarks/>
        Public Sub New()
            ' Used by the string overload of GetCredit, which then fills user and pass.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal user As String, ByVal pass As String)
            ' The body Order values put user before pass in the message.
            MyBase.New
            Me.user = user
            Me.pass = pass
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="GetCreditResponse", WrapperNamespace:="188.0.240.110")>  _
    Public Class GetCreditResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public [return] As String
        
        '''<remarks/>
        Public Sub New()
            ' The return field stays Nothing until it is assigned.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As String)
            ' Me selects the field over the parameter of the same name.
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="GetStatus", WrapperNamespace:="188.0.240.110")>  _
    Public Class GetStatusRequest
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public user As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=1)>  _
        Public pass As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=2)>  _
        Public batchid As String
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=3)>  _
        Public unique_ids() As String
        
        '''<remarks/>
        Public Sub New()
            ' Used by the string overload of GetStatus, which then assigns all four fields.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal user As String, ByVal pass As String, ByVal batchid As String, ByVal unique_ids() As String)
            ' Wire order is user, pass, batchid, unique_ids, as set by the Order values.
            MyBase.New
            ' The unique_ids array is stored by reference, not copied, so changes the caller makes
            ' to it before the call is sent show in the message.
            Me.user = user
            Me.pass = pass
            Me.batchid = batchid
            Me.unique_ids = unique_ids
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=true, WrapperName:="GetStatusResponse", WrapperNamespace:="188.0.240.110")>  _
    Public Class GetStatusResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="", Order:=0)>  _
        Public [return] As String
        
        '''<remarks/>
        Public Sub New()
            ' The return field stays Nothing until it is assigned.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal [return] As String)
            ' Me selects the field over the parameter of the same name.
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class smsserverPortTypeClient
        Inherits System.ServiceModel.ClientBase(Of SydevioSms.smsserverPortType)
        Implements SydevioSms.smsserverPortType
        
        ''' <summary>
        ''' Every constructor only forwards to ClientBase. The channel is created from the chosen
        ''' endpoint and opened when a call first needs it.
        ''' </summary>
        Public Sub New()
            ' Reads the endpoint from configuration by the contract name
            ' SydevioSms.smsserverPortType. It throws if configuration has no such endpoint or more
            ' than one.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' A named endpoint picks one element from configuration, which is needed when more than
        ''' one endpoint is configured for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string address replaces the configured address. The binding and behaviors still come
        ''' from the named endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' An EndpointAddress can carry identity and headers as well as the URI, which a plain
        ''' string cannot.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Useful where no configuration file is present, because nothing is looked up by name.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Takes the binding and address in code, without reading configuration.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' EditorBrowsable Advanced hides this message-contract form from the editor's member
        ''' lists, so the string overloads are the ones callers usually see.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SendSMS(ByVal request As SydevioSms.SendSMSRequest) As SydevioSms.SendSMSResponse Implements SydevioSms.smsserverPortType.SendSMS
            ' A failed call throws. Faults surface as FaultException, and transport failures
            ' surface as communication or timeout exceptions.
            Return MyBase.Channel.SendSMS(request)
        End Function
        
        ''' <summary>
        ''' Builds the request from the six arguments and returns only the response's return string.
        ''' The user name and password travel as body fields on every call.
        ''' </summary>
        Public Function SendSMS(ByVal fromNum As String, ByVal toNum As String, ByVal messageContent As String, ByVal messageType As String, ByVal user As String, ByVal pass As String) As String
            ' The request is built field by field with the parameterless constructor instead of
            ' the six-argument one. Both give the same message.
            Dim inValue As SydevioSms.SendSMSRequest = New SydevioSms.SendSMSRequest()
            inValue.fromNum = fromNum
            inValue.toNum = toNum
            inValue.messageContent = messageContent
            inValue.messageType = messageType
            ' The credentials are copied into the body on each call. The client keeps no user or
            ' password between calls.
            inValue.user = user
            inValue.pass = pass
            ' Calls through the interface so that the request/response member runs, not this
            ' overload.
            Dim retVal As SydevioSms.SendSMSResponse = CType(Me,SydevioSms.smsserverPortType).SendSMS(inValue)
            ' Brackets are needed because Return is a keyword.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Message-contract form of GetCredit. A failed call throws from here in the same way as
        ''' SendSMS.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetCredit(ByVal request As SydevioSms.GetCreditRequest) As SydevioSms.GetCreditResponse Implements SydevioSms.smsserverPortType.GetCredit
            ' Channel is the contract proxy that ClientBase builds. Calling it sends the request
            ' and waits for the reply.
            Return MyBase.Channel.GetCredit(request)
        End Function
        
        ''' <summary>
        ''' Sends only user and pass and returns the credit reply as a string.
        ''' </summary>
        Public Function GetCredit(ByVal user As String, ByVal pass As String) As String
            ' Only the two credential fields are set. No other field exists on this request.
            Dim inValue As SydevioSms.GetCreditRequest = New SydevioSms.GetCreditRequest()
            inValue.user = user
            inValue.pass = pass
            ' The call goes through the interface so that the message-contract GetCredit runs
            ' rather than this overload.
            Dim retVal As SydevioSms.GetCreditResponse = CType(Me,SydevioSms.smsserverPortType).GetCredit(inValue)
            ' The credit comes back as the raw return text. Any conversion to a number is left to
            ' the caller.
            Return retVal.[return]
        End Function
        
        ''' <summary>
        ''' Message-contract form of GetStatus, hidden from member lists like the other two.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetStatus(ByVal request As SydevioSms.GetStatusRequest) As SydevioSms.GetStatusResponse Implements SydevioSms.smsserverPortType.GetStatus
            ' The array in the request goes to the channel as it is, so an empty or Nothing
            ' unique_ids is sent that way.
            Return MyBase.Channel.GetStatus(request)
        End Function
        
        ''' <summary>
        ''' Passes batchid and unique_ids to the service as they are given and returns the status
        ''' reply as a string.
        ''' </summary>
        Public Function GetStatus(ByVal user As String, ByVal pass As String, ByVal batchid As String, ByVal unique_ids() As String) As String
            ' All four fields are assigned here, in the same order as their body Order values.
            Dim inValue As SydevioSms.GetStatusRequest = New SydevioSms.GetStatusRequest()
            inValue.user = user
            inValue.pass = pass
            inValue.batchid = batchid
            inValue.unique_ids = unique_ids
            ' Casting Me to the contract interface selects the message-contract member. Calling
            ' GetStatus on Me with a request object would also reach it, but the cast makes the
            ' choice plain.
            Dim retVal As SydevioSms.GetStatusResponse = CType(Me,SydevioSms.smsserverPortType).GetStatus(inValue)
            ' Only the return string is passed back. The response object itself is dropped.
            Return retVal.[return]
        End Function
    End Class
End Namespace
