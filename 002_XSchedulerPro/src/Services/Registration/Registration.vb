' Defines the message and data contracts that WCF uses to exchange registration calls with a
' remote SOAP service. Each operation has a request class and a response class, and each holds a
' single Body member that carries a data-contract body class. Because the message contracts are
' unwrapped, the body's element name alone forms the SOAP body. The body classes expose plain
' public fields, and their names, order and namespace fix the XML that is sent. A caller builds a
' body, wraps it in the matching request message and reads the outcome as one string from the
' response body's result field.
Option Strict Off
Option Explicit On

Namespace Services.Registration

    ''' <summary>
    ''' IsWrapped:=False adds no wrapper element around the members, so the RegisterProduct element
    ''' named on Body becomes the direct child of the SOAP body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegisterProductRequest

        ''' <summary>
        ''' Name sets the element to RegisterProduct in the service namespace. Order 0 matters only
        ''' because this is the one body member. Changing Name or the namespace changes the XML the
        ''' service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="RegisterProduct")>  _
        Public Body As RegisterProductRequestBody

        ''' <summary>
        ''' Leaves Body as Nothing, so it must be set before the message is used.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Stores the given body in Body. Passing Nothing gives the same state as the parameterless
        ''' form.
        ''' </summary>
        Public Sub New(ByVal Body As RegisterProductRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    ''' <summary>
    ''' The data contract uses the same namespace as the message member, so the body's child
    ''' elements share that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class RegisterProductRequestBody

        ''' <summary>
        ''' No Name is given, so the element is named after the field itself, m_email, and renaming
        ''' the field changes the wire format. EmitDefaultValue:=False leaves the element out
        ''' entirely when the field is Nothing. Order:=0 sends it first, ahead of m_softwarename (1)
        ''' and m_apiKey (2).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public m_email As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public m_softwarename As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public m_apiKey As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The parameters follow the same sequence as the data member Order values, so positional
        ''' calls line up with the XML order.
        ''' </summary>
        Public Sub New(ByVal m_email As String, ByVal m_softwarename As String, ByVal m_apiKey As String)
            MyBase.New
            Me.m_email = m_email
            Me.m_softwarename = m_softwarename
            Me.m_apiKey = m_apiKey
        End Sub
    End Class

    ''' <summary>
    ''' This is the unwrapped response counterpart, so the service's RegisterProductResponse element
    ''' is read straight into Body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegisterProductResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="RegisterProductResponse")>  _
        Public Body As RegisterProductResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As RegisterProductResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class RegisterProductResponseBody

        ''' <summary>
        ''' The outcome arrives as a single string. If the service leaves this element out, the
        ''' field stays Nothing after deserialization, so callers can see Nothing as well as text.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public RegisterProductResult As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal RegisterProductResult As String)
            MyBase.New
            Me.RegisterProductResult = RegisterProductResult
        End Sub
    End Class

    ''' <summary>
    ''' Has the same shape as RegisterProductRequest, but for the operation that registers without
    ''' an email address. Only the element name and the body type differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegisterProductWithoutEmailRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="RegisterProductWithoutEmail")>  _
        Public Body As RegisterProductWithoutEmailRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As RegisterProductWithoutEmailRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class RegisterProductWithoutEmailRequestBody

        ''' <summary>
        ''' Without the email field the orders shift down, so m_softwarename is 0 and m_apiKey is 1.
        ''' This matches this operation's own layout rather than RegisterProduct's.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public m_softwarename As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public m_apiKey As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' The arguments are taken in Order 0 then Order 1, the same sequence as the XML.
        ''' </summary>
        Public Sub New(ByVal m_softwarename As String, ByVal m_apiKey As String)
            MyBase.New
            Me.m_softwarename = m_softwarename
            Me.m_apiKey = m_apiKey
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class RegisterProductWithoutEmailResponse

        ''' <summary>
        ''' Read from the RegisterProductWithoutEmailResponse element in the service namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="RegisterProductWithoutEmailResponse")>  _
        Public Body As RegisterProductWithoutEmailResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As RegisterProductWithoutEmailResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class RegisterProductWithoutEmailResponseBody

        ''' <summary>
        ''' A single string result, which stays Nothing when the element is absent from the
        ''' response.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public RegisterProductWithoutEmailResult As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal RegisterProductWithoutEmailResult As String)
            MyBase.New
            Me.RegisterProductWithoutEmailResult = RegisterProductWithoutEmailResult
        End Sub
    End Class

    ''' <summary>
    ''' Request for the lookup operation. Its body names the fields without the m_ prefix, so these
    ''' bodies cannot stand in for the register bodies at the XML level.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetRegistrationRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="GetRegistration")>  _
        Public Body As GetRegistrationRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As GetRegistrationRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class GetRegistrationRequestBody

        ''' <summary>
        ''' The element name is emailaddress, taken from the field name, and Order 0 sends it before
        ''' softwarename. Either field is left out when it is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public emailaddress As String

        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public softwarename As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Takes the email first, then the software name, in the same order as the XML.
        ''' </summary>
        Public Sub New(ByVal emailaddress As String, ByVal softwarename As String)
            MyBase.New
            Me.emailaddress = emailaddress
            Me.softwarename = softwarename
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetRegistrationResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="GetRegistrationResponse")>  _
        Public Body As GetRegistrationResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As GetRegistrationResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://services.example/")>  _
    Public Class GetRegistrationResponseBody

        ''' <summary>
        ''' The whole answer comes back as one string, and this class does no parsing of its
        ''' content. The field is Nothing when the element is missing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public GetRegistrationResult As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal GetRegistrationResult As String)
            MyBase.New
            Me.GetRegistrationResult = GetRegistrationResult
        End Sub
    End Class

    ''' <summary>
    ''' Request message for looking up a registration by trial key. Like the others it is unwrapped,
    ''' with GetRegistrationByTrialKey as the body element name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class GetRegistrationByTrialKeyRequest

        ''' <summary>
        ''' Order 0 on the only body member. The Name must stay GetRegistrationByTrialKey for the
        ''' element to match the operation.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://services.example/", Order:=0, Name:="GetRegistrationByTrialKey")>  _
        Public Body As GetRegistrationByTrialKeyRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Body As GetRegistrationByTrialKeyRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class

End Namespace
