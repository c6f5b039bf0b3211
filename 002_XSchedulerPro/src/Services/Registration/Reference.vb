' A SOAP client for a software registration service. Message classes pair a request or response
' wrapper with a data-contract body class. SoftwareRegistrationSoapClient offers string overloads
' that build those messages. A call flows from a string overload, through the interface-typed
' overload, onto the ClientBase channel, and back as a response whose body holds one string result
' that the overload returns. The interface at the end supplies each operation's SOAP action and
' the configuration name endpoints must use. The client adds no fields of its own, so the only
' state across calls is the channel that ClientBase holds.
Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace Services.Registration
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class GetRegistrationByTrialKeyRequestBody
        
        ''' <summary>
        ''' DataContract members serialize as child elements in the registration namespace, in
        ''' ascending Order, so trialkey (0) is written before softwarename (1). EmitDefaultValue
        ''' false drops a member whose value is Nothing instead of sending it as nil, so a Nothing
        ''' trial key produces a body containing only softwarename.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public trialkey As String
        
        ''' <summary>
        ''' The element name comes from the field name as written, so renaming this field changes
        ''' the XML the service receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public softwarename As String
        
        ''' <summary>
        ''' The client's GetRegistrationByTrialKey string overload uses this constructor and then
        ''' assigns both fields directly.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets both fields in one step, giving the same result as the parameterless constructor
        ''' followed by the two assignments.
        ''' </summary>
        Public Sub New(ByVal trialkey As String, ByVal softwarename As String)
            MyBase.New
            Me.trialkey = trialkey
            Me.softwarename = softwarename
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class GetRegistrationByTrialKeyResponse
        
        ''' <summary>
        ''' With IsWrapped false no wrapper element is added. This member is itself the element
        ''' under the SOAP Body, named GetRegistrationByTrialKeyResponse in the registration
        ''' namespace. The reply must use that name and namespace for this field to be filled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetRegistrationByTrialKeyResponse", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As GetRegistrationByTrialKeyResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As GetRegistrationByTrialKeyResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class GetRegistrationByTrialKeyResponseBody
        
        ''' <summary>
        ''' The service's answer comes as a string rather than a typed value, and interpreting it is
        ''' left to the caller. When the reply omits the element, the field keeps its default of
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetRegistrationByTrialKeyResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetRegistrationByTrialKeyResult As String)
            MyBase.New
            Me.GetRegistrationByTrialKeyResult = GetRegistrationByTrialKeyResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class IsRegisteredRequest
        
        ''' <summary>
        ''' On the request side the element under the SOAP Body is named IsRegistered. The service
        ''' therefore sees the operation name as the outer element, with the trialkey and software
        ''' elements inside it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IsRegistered", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As IsRegisteredRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As IsRegisteredRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class IsRegisteredRequestBody
        
        ''' <summary>
        ''' The same serialization rules apply as for the other bodies: namespace from the data
        ''' contract, order by Order, and Nothing values omitted. Example: trialkey "k1" with
        ''' software Nothing yields an IsRegistered element containing only a trialkey element with
        ''' text k1.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public trialkey As String
        
        ''' <summary>
        ''' Unlike the other bodies, this member is named software rather than softwarename, and
        ''' that name is what goes on the wire. Renaming it to match the others would change the
        ''' element the service receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public software As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal trialkey As String, ByVal software As String)
            MyBase.New
            Me.trialkey = trialkey
            Me.software = software
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class IsRegisteredResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IsRegisteredResponse", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As IsRegisteredResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As IsRegisteredResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class IsRegisteredResponseBody
        
        ''' <summary>
        ''' IsRegistered's string overload returns this string unchanged. Despite the operation name
        ''' it is never converted to Boolean here, so callers compare or parse it themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public IsRegisteredResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal IsRegisteredResult As String)
            MyBase.New
            Me.IsRegisteredResult = IsRegisteredResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class IsActivatedRequest
        
        ''' <summary>
        ''' The element under the SOAP Body is named IsActivated. It carries the same two fields, in
        ''' the same order, as the trial-key lookup request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IsActivated", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As IsActivatedRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As IsActivatedRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class IsActivatedRequestBody
        
        ''' <summary>
        ''' Order 0 places trialkey before softwarename in the serialized body.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public trialkey As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public softwarename As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal trialkey As String, ByVal softwarename As String)
            MyBase.New
            Me.trialkey = trialkey
            Me.softwarename = softwarename
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class IsActivatedResponse
        
        ''' <summary>
        ''' The reply element must be named IsActivatedResponse in the registration namespace for
        ''' Body to be filled; otherwise the string overload has no body to read.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="IsActivatedResponse", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As IsActivatedResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As IsActivatedResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class IsActivatedResponseBody
        
        ''' <summary>
        ''' Like the other results this is a plain string, and it stays Nothing when the reply omits
        ''' the element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public IsActivatedResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal IsActivatedResult As String)
            MyBase.New
            Me.IsActivatedResult = IsActivatedResult
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ActivateSoftwareRequest
        
        ''' <summary>
        ''' This is the ActivateSoftware request element, and its body is the only one here that
        ''' carries three fields.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ActivateSoftware", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As ActivateSoftwareRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ActivateSoftwareRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class ActivateSoftwareRequestBody
        
        ''' <summary>
        ''' Orders 0, 1 and 2 put trialkey, activationkey and softwarename in that sequence. Each is
        ''' omitted when Nothing, so the service may receive any subset of the three.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public trialkey As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public activationkey As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public softwarename As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The constructor arguments follow the same order as the serialized elements.
        ''' </summary>
        Public Sub New(ByVal trialkey As String, ByVal activationkey As String, ByVal softwarename As String)
            MyBase.New
            Me.trialkey = trialkey
            Me.activationkey = activationkey
            Me.softwarename = softwarename
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class ActivateSoftwareResponse
        
        ''' <summary>
        ''' The reply element ActivateSoftwareResponse wraps a single ActivateSoftwareResult string.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ActivateSoftwareResponse", [Namespace]:="http://registration.example/", Order:=0)>  _
        Public Body As ActivateSoftwareResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As ActivateSoftwareResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://registration.example/"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Public Class ActivateSoftwareResponseBody
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public ActivateSoftwareResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal ActivateSoftwareResult As String)
            MyBase.New
            Me.ActivateSoftwareResult = ActivateSoftwareResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class SoftwareRegistrationSoapClient
        Inherits System.ServiceModel.ClientBase(Of XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap)
        Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap
        
        ''' <summary>
        ''' Takes binding and address from the application configuration entry whose contract is
        ''' Services.Registration.SoftwareRegistrationSoap. When no endpoint name is given,
        ''' ClientBase requires exactly one such entry.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the configured endpoint by name, which is needed when configuration lists more
        ''' than one endpoint for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's configured binding but replaces its address with the given
        ''' string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from a binding and address, with no configuration
        ''' lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' This message-level overload is the one that fulfils the interface member.
        ''' EditorBrowsable Advanced keeps it out of default IntelliSense lists, so callers usually
        ''' see the string overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function RegisterProduct(ByVal request As RegisterProductRequest) As RegisterProductResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.RegisterProduct
            ' Channel is the proxy ClientBase creates for the endpoint chosen at construction. The
            ' call is a synchronous round trip, and service faults or communication failures
            ' propagate as exceptions because nothing here catches them.
            Return MyBase.Channel.RegisterProduct(request)
        End Function
        
        ''' <summary>
        ''' Builds a request message and its body, copies the three arguments into the body fields,
        ''' and sends it through the interface method. Only the result string from the reply is
        ''' returned.
        ''' </summary>
        Public Function RegisterProduct(ByVal m_email As String, ByVal m_softwarename As String, ByVal m_apiKey As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.RegisterProductRequest = New XScheduler.Pro.Services.Registration.RegisterProductRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.RegisterProductRequestBody()
            inValue.Body.m_email = m_email
            inValue.Body.m_softwarename = m_softwarename
            inValue.Body.m_apiKey = m_apiKey
            ' Casting Me to the interface selects the message-level overload above, because the
            ' interface declares only that signature.
            Dim retVal As XScheduler.Pro.Services.Registration.RegisterProductResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).RegisterProduct(inValue)
            ' If the reply carried no body, retVal.Body is Nothing and this line throws
            ' NullReferenceException.
            Return retVal.Body.RegisterProductResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function RegisterProductWithoutEmail(ByVal request As RegisterProductWithoutEmailRequest) As RegisterProductWithoutEmailResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.RegisterProductWithoutEmail
            Return MyBase.Channel.RegisterProductWithoutEmail(request)
        End Function
        
        ''' <summary>
        ''' Follows the same pattern as RegisterProduct but without an email field, so only the
        ''' software name and API key are sent.
        ''' </summary>
        Public Function RegisterProductWithoutEmail(ByVal m_softwarename As String, ByVal m_apiKey As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.RegisterProductWithoutEmailRequest = New XScheduler.Pro.Services.Registration.RegisterProductWithoutEmailRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.RegisterProductWithoutEmailRequestBody()
            inValue.Body.m_softwarename = m_softwarename
            inValue.Body.m_apiKey = m_apiKey
            Dim retVal As XScheduler.Pro.Services.Registration.RegisterProductWithoutEmailResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).RegisterProductWithoutEmail(inValue)
            Return retVal.Body.RegisterProductWithoutEmailResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetRegistration(ByVal request As GetRegistrationRequest) As GetRegistrationResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.GetRegistration
            Return MyBase.Channel.GetRegistration(request)
        End Function
        
        ''' <summary>
        ''' Looks up a registration by email address and software name, and returns the result
        ''' string exactly as received.
        ''' </summary>
        Public Function GetRegistration(ByVal emailaddress As String, ByVal softwarename As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.GetRegistrationRequest = New XScheduler.Pro.Services.Registration.GetRegistrationRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.GetRegistrationRequestBody()
            inValue.Body.emailaddress = emailaddress
            inValue.Body.softwarename = softwarename
            Dim retVal As XScheduler.Pro.Services.Registration.GetRegistrationResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).GetRegistration(inValue)
            Return retVal.Body.GetRegistrationResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function GetRegistrationByTrialKey(ByVal request As GetRegistrationByTrialKeyRequest) As GetRegistrationByTrialKeyResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.GetRegistrationByTrialKey
            Return MyBase.Channel.GetRegistrationByTrialKey(request)
        End Function
        
        ''' <summary>
        ''' Trace for trialkey k1 and softwarename s1: the request body holds trialkey=k1 then
        ''' softwarename=s1. After the round trip the method returns
        ''' GetRegistrationByTrialKeyResult, or Nothing when the reply omits that element.
        ''' </summary>
        Public Function GetRegistrationByTrialKey(ByVal trialkey As String, ByVal softwarename As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.GetRegistrationByTrialKeyRequest = New XScheduler.Pro.Services.Registration.GetRegistrationByTrialKeyRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.GetRegistrationByTrialKeyRequestBody()
            inValue.Body.trialkey = trialkey
            inValue.Body.softwarename = softwarename
            Dim retVal As XScheduler.Pro.Services.Registration.GetRegistrationByTrialKeyResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).GetRegistrationByTrialKey(inValue)
            Return retVal.Body.GetRegistrationByTrialKeyResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function IsRegistered(ByVal request As IsRegisteredRequest) As IsRegisteredResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.IsRegistered
            Return MyBase.Channel.IsRegistered(request)
        End Function
        
        ''' <summary>
        ''' The second argument goes into the body field named software, and the returned string is
        ''' not interpreted here.
        ''' </summary>
        Public Function IsRegistered(ByVal trialkey As String, ByVal software As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.IsRegisteredRequest = New XScheduler.Pro.Services.Registration.IsRegisteredRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.IsRegisteredRequestBody()
            inValue.Body.trialkey = trialkey
            inValue.Body.software = software
            Dim retVal As XScheduler.Pro.Services.Registration.IsRegisteredResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).IsRegistered(inValue)
            Return retVal.Body.IsRegisteredResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function IsActivated(ByVal request As IsActivatedRequest) As IsActivatedResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.IsActivated
            Return MyBase.Channel.IsActivated(request)
        End Function
        
        ''' <summary>
        ''' Takes the same two arguments, in the same wire order, as the trial-key lookup, and
        ''' returns IsActivatedResult as received.
        ''' </summary>
        Public Function IsActivated(ByVal trialkey As String, ByVal softwarename As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.IsActivatedRequest = New XScheduler.Pro.Services.Registration.IsActivatedRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.IsActivatedRequestBody()
            inValue.Body.trialkey = trialkey
            inValue.Body.softwarename = softwarename
            Dim retVal As XScheduler.Pro.Services.Registration.IsActivatedResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).IsActivated(inValue)
            Return retVal.Body.IsActivatedResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function ActivateSoftware(ByVal request As ActivateSoftwareRequest) As ActivateSoftwareResponse Implements XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap.ActivateSoftware
            Return MyBase.Channel.ActivateSoftware(request)
        End Function
        
        ''' <summary>
        ''' Sends trial key, activation key and software name in that element order. A Nothing
        ''' argument is simply left out of the request rather than rejected.
        ''' </summary>
        Public Function ActivateSoftware(ByVal trialkey As String, ByVal activationkey As String, ByVal softwarename As String) As String
            Dim inValue As XScheduler.Pro.Services.Registration.ActivateSoftwareRequest = New XScheduler.Pro.Services.Registration.ActivateSoftwareRequest()
            inValue.Body = New XScheduler.Pro.Services.Registration.ActivateSoftwareRequestBody()
            inValue.Body.trialkey = trialkey
            inValue.Body.activationkey = activationkey
            inValue.Body.softwarename = softwarename
            ' The call goes through the interface, so any behavior added to the message-level
            ' ActivateSoftware overload also applies here.
            Dim retVal As XScheduler.Pro.Services.Registration.ActivateSoftwareResponse = CType(Me,XScheduler.Pro.Services.Registration.SoftwareRegistrationSoap).ActivateSoftware(inValue)
            Return retVal.Body.ActivateSoftwareResult
        End Function
    End Class
    
    ''' <summary>
    ''' This is the service contract the client implements. ConfigurationName is the contract value
    ''' configuration endpoints must name, and it omits the XScheduler.Pro prefix used in the fully
    ''' qualified type references above. Its Namespace matches the one on the message and data
    ''' contracts in this file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://registration.example/", ConfigurationName:="Services.Registration.SoftwareRegistrationSoap")>  _
    Public Interface SoftwareRegistrationSoap
        
        ''' <summary>
        ''' Action becomes the SOAP action of the outgoing request and must match what the service
        ''' expects. ReplyAction * accepts a reply carrying any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/RegisterProduct", ReplyAction:="*")>  _
        Function RegisterProduct(ByVal request As RegisterProductRequest) As RegisterProductResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/RegisterProductWithoutEmail", ReplyAction:="*")>  _
        Function RegisterProductWithoutEmail(ByVal request As RegisterProductWithoutEmailRequest) As RegisterProductWithoutEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/GetRegistration", ReplyAction:="*")>  _
        Function GetRegistration(ByVal request As GetRegistrationRequest) As GetRegistrationResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/GetRegistrationByTrialKey", ReplyAction:="*")>  _
        Function GetRegistrationByTrialKey(ByVal request As GetRegistrationByTrialKeyRequest) As GetRegistrationByTrialKeyResponse
        
        ''' <summary>
        ''' Pairs with the IsRegistered message classes, whose body fields are trialkey and
        ''' software.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/IsRegistered", ReplyAction:="*")>  _
        Function IsRegistered(ByVal request As IsRegisteredRequest) As IsRegisteredResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/IsActivated", ReplyAction:="*")>  _
        Function IsActivated(ByVal request As IsActivatedRequest) As IsActivatedResponse
        
        ''' <summary>
        ''' This is the only operation in the contract whose request body carries three fields.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://registration.example/ActivateSoftware", ReplyAction:="*")>  _
        Function ActivateSoftware(ByVal request As ActivateSoftwareRequest) As ActivateSoftwareResponse
    End Interface
    
End Namespace
