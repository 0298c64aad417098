' Stand-in for the certification service (wcfSubida), which can't be had here: a small working
' replacement hosted with System.ServiceModel's ServiceHost on a BasicHttpBinding, with the service's
' own contract, so that the program's generated client talks to it unchanged. Accounts come from
' cuentas.xml beside it; balances and issued numbers live in memory for the run; each received PDF is
' saved as <SecSolicitud>.pdf in its folder of received files.
' Usage: mono wcfSubidaServicio.exe [address] [folder of received files]
Imports System.IO
Imports System.ServiceModel
Imports QRCoder

<ServiceContract(Namespace:="http://tempuri.org/")>
Public Interface IwcfSubida
    <OperationContract()>
    Function Descarga_QR_certificacion(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean

    <OperationContract()>
    Function Recibe_documento_QR_certificado(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean
End Interface

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single)>
Public Class wcfSubida
    Implements IwcfSubida

    Private ReadOnly Cuentas As XElement
    Private ReadOnly Carpeta_recibidos As String
    Private Sec_solicitud As Integer = 0
    ' SecSolicitud dada -> usuario que la pidió
    Private ReadOnly Solicitudes As New Dictionary(Of Integer, String)
    Private ReadOnly PDF_recibidos As New HashSet(Of Integer)

    Public Sub New(ByVal cuentas As XElement, ByVal carpeta_recibidos As String)
        Me.Cuentas = cuentas
        Me.Carpeta_recibidos = carpeta_recibidos
    End Sub

    Public Function Descarga_QR_certificacion(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean Implements IwcfSubida.Descarga_QR_certificacion
        Dim cuenta As XElement = Autentica(Usuario, Password)
        If cuenta Is Nothing Then Return Rechaza(Nothing, "Usuario o contraseña incorrectos", XML_respuesta)
        Dim solicitud As XElement = Lee_solicitud(XML_solicitud, "NuevoQR")
        If solicitud Is Nothing Then Return Rechaza(cuenta, "La solicitud no tiene NuevoQR", XML_respuesta)
        Dim paciente As String = Trim(CStr(solicitud.Element("Paciente")))
        Dim folio As String = Trim(CStr(solicitud.Element("Folio")))
        If paciente = "" OrElse folio = "" Then Return Rechaza(cuenta, "Falta el paciente o el folio", XML_respuesta)
        Dim saldo As Integer = CInt(cuenta.Element("SaldoSAAS"))
        If saldo <= 0 Then Return Rechaza(cuenta, "Saldo insuficiente", XML_respuesta)

        Sec_solicitud += 1
        Solicitudes(Sec_solicitud) = Usuario
        cuenta.SetElementValue("SaldoSAAS", saldo - 1)
        Dim texto As String = "Folio: " & folio & vbLf & "Paciente: " & paciente & vbLf & "Solicitud: " & Sec_solicitud
        Dim png As Byte() = New PngByteQRCode(New QRCodeGenerator().CreateQrCode(texto, QRCodeGenerator.ECCLevel.Q)).GetGraphic(10)
        XML_respuesta = Respuesta(cuenta, True, Nothing, New XElement("SolicitudQR", New XElement("ImagenBase64", Convert.ToBase64String(png)), New XElement("SecSolicitud", Sec_solicitud))).ToString()
        Return True
    End Function

    Public Function Recibe_documento_QR_certificado(ByVal Usuario As String, ByVal Password As String, ByVal XML_solicitud As String, ByRef XML_respuesta As String) As Boolean Implements IwcfSubida.Recibe_documento_QR_certificado
        Dim cuenta As XElement = Autentica(Usuario, Password)
        If cuenta Is Nothing Then Return Rechaza(Nothing, "Usuario o contraseña incorrectos", XML_respuesta)
        Dim solicitud As XElement = Lee_solicitud(XML_solicitud, "NuevoPDF")
        If solicitud Is Nothing Then Return Rechaza(cuenta, "La solicitud no tiene NuevoPDF", XML_respuesta)
        Dim referencia As Integer
        If Not Integer.TryParse(CStr(solicitud.Element("ReferenciaQR")), referencia) OrElse Not Solicitudes.ContainsKey(referencia) OrElse Solicitudes(referencia) <> Usuario Then
            Return Rechaza(cuenta, "La referencia QR no corresponde a una solicitud de este usuario", XML_respuesta)
        End If
        If PDF_recibidos.Contains(referencia) Then Return Rechaza(cuenta, "El PDF de la referencia " & referencia & " ya fue recibido", XML_respuesta)
        Dim pdf As Byte()
        Try
            pdf = Convert.FromBase64String(CStr(solicitud.Element("Base64PDF")))
        Catch ex As Exception
            pdf = New Byte() {}
        End Try
        If pdf.Length < 5 OrElse Text.Encoding.ASCII.GetString(pdf, 0, 5) <> "%PDF-" Then Return Rechaza(cuenta, "El documento no es un PDF", XML_respuesta)

        File.WriteAllBytes(Path.Combine(Carpeta_recibidos, referencia & ".pdf"), pdf)
        PDF_recibidos.Add(referencia)
        XML_respuesta = Respuesta(cuenta, True, Nothing, Nothing).ToString()
        Return True
    End Function

    Private Function Autentica(ByVal usuario As String, ByVal password As String) As XElement
        Return Cuentas.Elements("Cuenta").FirstOrDefault(Function(c) CStr(c.Element("Usuario")) = usuario AndAlso CStr(c.Element("Password")) = password)
    End Function

    ''' <summary>The element under Solicitud with that name, or Nothing when the request is not such XML.</summary>
    Private Shared Function Lee_solicitud(ByVal XML_solicitud As String, ByVal nombre As String) As XElement
        Try
            Dim raiz As XElement = XElement.Parse(XML_solicitud)
            If raiz.Name = "Solicitud" Then Return raiz.Element(nombre)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Shared Function Rechaza(ByVal cuenta As XElement, ByVal motivo As String, ByRef XML_respuesta As String) As Boolean
        XML_respuesta = Respuesta(cuenta, False, motivo, Nothing).ToString()
        Return False
    End Function

    ''' <summary>EmpresaStatus of the account (none when the credentials fail), the extra part, then SolicitudStatus.</summary>
    Private Shared Function Respuesta(ByVal cuenta As XElement, ByVal procesado As Boolean, ByVal motivo As String, ByVal parte As XElement) As XElement
        Dim raiz As New XElement("Respuesta")
        If cuenta IsNot Nothing Then
            raiz.Add(New XElement("EmpresaStatus", cuenta.Element("Nombre"), cuenta.Element("Status"), cuenta.Element("SaldoSAAS"), cuenta.Element("VigenciaSAAS")))
        End If
        raiz.Add(parte)
        Dim estado As New XElement("SolicitudStatus", New XElement("Procesado", If(procesado, 1, 0)))
        If motivo IsNot Nothing Then estado.Add(New XElement("Error", motivo))
        raiz.Add(estado)
        Return raiz
    End Function
End Class

Module Programa
    Sub Main(ByVal args As String())
        Dim direccion As String = If(args.Length > 0, args(0), "http://127.0.0.1:8733/wcf/wcfSubida.svc")
        Dim carpeta As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Recibidos"))
        Directory.CreateDirectory(carpeta)
        Dim servicio As New wcfSubida(XElement.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cuentas.xml")), carpeta)
        Dim binding As New BasicHttpBinding() With {.MaxReceivedMessageSize = 20485760}
        binding.ReaderQuotas.MaxStringContentLength = 20485760
        Using host As New ServiceHost(servicio)
            host.AddServiceEndpoint(GetType(IwcfSubida), binding, direccion)
            host.Open()
            Console.WriteLine("wcfSubida en " & direccion & "; PDF recibidos en " & carpeta)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Using
    End Sub
End Module
