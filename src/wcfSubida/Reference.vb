' Defines the message shapes and the client proxy for a remote service with two operations, one
' named for downloading a QR certification and one for receiving a QR-certified document. Each
' operation sends a wrapped request carrying user, password, a request XML string and a response
' XML string. It gets back a wrapped response holding a Boolean result and a response XML string.
' IwcfSubidaClient sends these messages over the channel that ClientBase provides, and its
' loose-argument overloads pack arguments into a request, call through the interface, then copy
' the response XML back into the caller's ByRef variable.
Namespace wcfSubida

    ''' <summary>
    ''' Serialized as one body element named by WrapperName, with the four fields as child elements
    ''' in ascending Order. The element names, namespace and Order values define what goes on the
    ''' wire, so renaming a field or changing an Order changes the message sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Descarga_QR_certificacion", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class Descarga_QR_certificacionRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=0)>  _
        Public Usuario As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=1)>  _
        Public Password As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=2)>  _
        Public XML_solicitud As String

        ''' <summary>
        ''' XML_respuesta travels in the request as well as the response, and the ByRef client
        ''' overloads fill it from the caller's current value before each call.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=3)>  _
        Public XML_respuesta As String

        ''' <summary>
        ''' Leaves every field Nothing; the client overloads create the object this way and set the
        ''' fields afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByVal XML_respuesta As String)
            MyBase.New
            Me.Usuario = Usuario
            Me.Password = Password
            Me.XML_solicitud = XML_solicitud
            Me.XML_respuesta = XML_respuesta
        End Sub
    End Class

    ''' <summary>
    ''' The body puts the Boolean result first and the response XML second; the loose-argument
    ''' client overload returns the Boolean and copies XML_respuesta back to the caller.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Descarga_QR_certificacionResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class Descarga_QR_certificacionResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=0)>  _
        Public Descarga_QR_certificacionResult As Boolean

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=1)>  _
        Public XML_respuesta As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Descarga_QR_certificacionResult As Boolean, ByVal XML_respuesta As String)
            MyBase.New
            Me.Descarga_QR_certificacionResult = Descarga_QR_certificacionResult
            Me.XML_respuesta = XML_respuesta
        End Sub
    End Class

    ''' <summary>
    ''' Same four-field layout as Descarga_QR_certificacionRequest, but wrapped under this
    ''' operation's own element name, so the two request types differ on the wire only by
    ''' WrapperName.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Recibe_documento_QR_certificado", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class Recibe_documento_QR_certificadoRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=0)>  _
        Public Usuario As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=1)>  _
        Public Password As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=2)>  _
        Public XML_solicitud As String

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=3)>  _
        Public XML_respuesta As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByVal XML_respuesta As String)
            MyBase.New
            Me.Usuario = Usuario
            Me.Password = Password
            Me.XML_solicitud = XML_solicitud
            Me.XML_respuesta = XML_respuesta
        End Sub
    End Class

    ''' <summary>
    ''' Same two-field layout as Descarga_QR_certificacionResponse, with its own wrapper element and
    ''' result field name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Recibe_documento_QR_certificadoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class Recibe_documento_QR_certificadoResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=0)>  _
        Public Recibe_documento_QR_certificadoResult As Boolean

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", [Order]:=1)>  _
        Public XML_respuesta As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal Recibe_documento_QR_certificadoResult As Boolean, ByVal XML_respuesta As String)
            MyBase.New
            Me.Recibe_documento_QR_certificadoResult = Recibe_documento_QR_certificadoResult
            Me.XML_respuesta = XML_respuesta
        End Sub
    End Class

    ''' <summary>
    ''' Every operation goes through MyBase.Channel, which ClientBase builds from the binding and
    ''' address chosen by the constructor and which holds the connection state shared by all calls
    ''' on one instance.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class IwcfSubidaClient
        Inherits System.ServiceModel.ClientBase(Of Convertir_Word_a_PDF.wcfSubida.IwcfSubida)
        Implements Convertir_Word_a_PDF.wcfSubida.IwcfSubida

        ''' <summary>
        ''' Takes binding and address from the client endpoint in configuration declared for the
        ''' IwcfSubida contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Selects a client endpoint from configuration by its name.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Uses the named configured endpoint but replaces its address with the given string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Needs no configuration at all: binding and address come entirely from the arguments.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Message-level entry point that the loose-argument overload reaches through the
        ''' interface; it hands the request to the channel unchanged and returns the deserialized
        ''' response.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Descarga_QR_certificacion(ByVal request As Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionRequest) As Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionResponse Implements Convertir_Word_a_PDF.wcfSubida.IwcfSubida.Descarga_QR_certificacion
            Return MyBase.Channel.Descarga_QR_certificacion(request)
        End Function

        ''' <summary>
        ''' Example: called with a variable r holding "abc", the request carries "abc" as
        ''' XML_respuesta. After the call, r holds the XML_respuesta the service returned, and the
        ''' function returns Descarga_QR_certificacionResult. If the call throws, r keeps "abc"
        ''' because the copy-back never runs.
        ''' </summary>
        Public Function Descarga_QR_certificacion(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean
            Dim inValue As Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionRequest = New Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionRequest()
            inValue.Usuario = Usuario
            inValue.Password = Password
            inValue.XML_solicitud = XML_solicitud
            inValue.XML_respuesta = XML_respuesta
            ' The cast to IwcfSubida routes the call through the interface implementation that
            ' takes the request object.
            Dim retVal As Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionResponse = CType(Me,Convertir_Word_a_PDF.wcfSubida.IwcfSubida).Descarga_QR_certificacion(inValue)
            XML_respuesta = retVal.XML_respuesta
            Return retVal.Descarga_QR_certificacionResult
        End Function

        ''' <summary>
        ''' Has no loose-argument counterpart, so the caller builds the request itself and reads
        ''' both the Boolean result and XML_respuesta from the completed task's response.
        ''' </summary>
        Public Function Descarga_QR_certificacionAsync(ByVal request As Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionRequest) As System.Threading.Tasks.Task(Of Convertir_Word_a_PDF.wcfSubida.Descarga_QR_certificacionResponse) Implements Convertir_Word_a_PDF.wcfSubida.IwcfSubida.Descarga_QR_certificacionAsync
            Return MyBase.Channel.Descarga_QR_certificacionAsync(request)
        End Function

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Recibe_documento_QR_certificado(ByVal request As Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoRequest) As Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoResponse Implements Convertir_Word_a_PDF.wcfSubida.IwcfSubida.Recibe_documento_QR_certificado
            Return MyBase.Channel.Recibe_documento_QR_certificado(request)
        End Function

        ''' <summary>
        ''' Works like the Descarga_QR_certificacion overload: copies the arguments in, calls
        ''' through the interface, copies XML_respuesta back into the ByRef argument and returns the
        ''' Boolean result.
        ''' </summary>
        Public Function Recibe_documento_QR_certificado(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean
            Dim inValue As Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoRequest = New Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoRequest()
            inValue.Usuario = Usuario
            inValue.Password = Password
            inValue.XML_solicitud = XML_solicitud
            inValue.XML_respuesta = XML_respuesta
            Dim retVal As Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoResponse = CType(Me,Convertir_Word_a_PDF.wcfSubida.IwcfSubida).Recibe_documento_QR_certificado(inValue)
            XML_respuesta = retVal.XML_respuesta
            Return retVal.Recibe_documento_QR_certificadoResult
        End Function

        ''' <summary>
        ''' Returns the channel's task directly; the ByRef copy-back done by the synchronous
        ''' overload does not happen here.
        ''' </summary>
        Public Function Recibe_documento_QR_certificadoAsync(ByVal request As Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoRequest) As System.Threading.Tasks.Task(Of Convertir_Word_a_PDF.wcfSubida.Recibe_documento_QR_certificadoResponse) Implements Convertir_Word_a_PDF.wcfSubida.IwcfSubida.Recibe_documento_QR_certificadoAsync
            Return MyBase.Channel.Recibe_documento_QR_certificadoAsync(request)
        End Function
    End Class
End Namespace
