''' <summary>Starts the certification service replacement of stubs/ at App.config's endpoint.</summary>
Public Class Servicio
    Implements IDisposable

    ''' <summary>
    ''' A new prueba_ folder under the system temp folder is made for each fixture, so the service
    ''' run by these tests starts with an empty folder for received PDFs.
    ''' </summary>
    Public ReadOnly Carpeta_recibidos As String = Carpeta_nueva(IO.Path.GetTempPath())
    Private ReadOnly Proceso As Process

    Public Sub New()
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wcfSubidaServicio.exe")
        ' Output is redirected so that the constructor can block on the service's first line; the
        ' address given is the same one the service uses when none is passed.
        Proceso = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" http://127.0.0.1:8733/wcf/wcfSubida.svc ""{1}""", exe, Carpeta_recibidos)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' This blocks until the host has opened, so no test calls the service before its endpoint
        ' listens.
        Proceso.StandardOutput.ReadLine() ' it writes one line once it listens
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killing the process is the only way it ends, since the service's Main sleeps forever
        ' after opening the host.
        Proceso.Kill()
    End Sub
End Class

''' <summary>
''' With IClassFixture, xUnit builds one Servicio for all tests of this class and disposes it after
''' the last one, so the service's in-memory balances and request numbers carry over from test to
''' test.
''' </summary>
Public Class CertificacionTests
    Implements IClassFixture(Of Servicio)

    Private ReadOnly Servicio As Servicio

    Public Sub New(ByVal servicio As Servicio)
        Me.Servicio = servicio
    End Sub

    ''' <summary>The main window with the sample account, a name, a folio and a fresh .docx chosen.</summary>
    Private Shared Function Preparar(ByVal archivo As String, Optional ByVal password As String = "muestra2026", Optional ByVal nombre As String = "Juan Perez", Optional ByVal folio As String = "F-001") As frmInicio
        ' These settings are written before Form_inicio creates the window, and every test shares
        ' the same store, so each call sets the account again.
        Poner("Configuracion", "Usuario", "laboratorio")
        Poner("Configuracion", "Password", password)
        Dim frm As frmInicio = Form_inicio()
        frm.txtSolicitud_nombre.Text = nombre
        frm.txtSolicitud_folio.Text = folio
        ' The Contestador types archivo into the file dialog that the button opens, and it is
        ' disposed right away so its timer does not answer later dialogs.
        Using c As New Contestador(archivo)
            frm.btnSeleccionar_archivo_word.PerformClick()
        End Using
        Return frm
    End Function

    ''' <summary>Clicks "Descarga QR y Generar PDF" and returns the first message the run shows.</summary>
    Friend Shared Function Generar(ByVal frm As frmInicio) As String
        Using c As New Contestador
            frm.btnGenerar_PDF.PerformClick()
            ' Esperar pumps the UI's events, so both the window's timers and the Contestador's
            ' timer keep running until a message box has been read.
            Esperar(Function() c.Mensajes.Count > 0)
            Return c.Mensajes(0)
        End Using
    End Function

    <Fact>
    Public Sub Descarga_QR_y_Generar_PDF_certifica_y_sube_el_documento()
        ' An empty destination folder setting puts the PDF beside the Word file, which is where
        ' ChangeExtension looks for it below.
        Poner("Directorio", "Destino PDF", "")
        Dim archivo As String = Copia_muestra()
        Dim frm As frmInicio = Preparar(archivo)
        Assert.Equal("Documento PDF subido correctamente", Generar(frm))
        Assert.Equal("Laboratorio de Muestra S.A.", frm.txtStatus_empresa.Text)
        Assert.Equal("Activo", frm.txtStatus_condicion.Text)
        Assert.Equal("31/12/2027", frm.txtStatus_vigencia.Text)
        ' Only a range can be checked, because the shared service keeps taking one unit of
        ' SaldoSAAS for each QR across the tests of this class.
        Assert.InRange(CInt(frm.txtStatus_saldo.Text), 0, 49)
        Assert.Equal("muestra.pdf", frm.txtArchivo_PDF.Text)
        ' The Single call in Anclaje fails unless the saved .docx holds exactly one wp:anchor,
        ' which is the QR picture.
        Assert.NotNull(Anclaje(archivo))
        Dim pdf As Byte() = IO.File.ReadAllBytes(IO.Path.ChangeExtension(archivo, ".pdf"))
        ' The service names each received PDF after the SecSolicitud it issued, so the window's
        ' private request number leads to the file; equal bytes show that the upload is the PDF
        ' written locally.
        Dim recibido As String = IO.Path.Combine(Servicio.Carpeta_recibidos, Privado(frm, "Sec_solicitud_QR_generada") & ".pdf")
        Assert.Equal(pdf, IO.File.ReadAllBytes(recibido))
        Assert.False(frm.btnGenerar_PDF.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Directorio_destino_se_guarda_y_recibe_el_PDF()
        Dim frm As frmInicio = Form_inicio()
        ' Elegir_directorio expects exactly one message, and the folder must already be stored in
        ' the settings by the time the window closes.
        Dim carpeta As String = Elegir_directorio(frm.mnuArchivo_directorio_PDF)
        frm.Close()
        Assert.Equal(carpeta, Leer("Directorio", "Destino PDF"))
        frm = Preparar(Copia_muestra())
        Assert.Equal("Documento PDF subido correctamente", Generar(frm))
        Assert.True(IO.File.Exists(IO.Path.Combine(carpeta, "muestra.pdf")))
        frm.Close()
        ' This resets the shared setting, so that other tests go back to writing the PDF beside
        ' the Word file.
        Poner("Directorio", "Destino PDF", "")
        IO.Directory.Delete(carpeta, True)
    End Sub

    <Fact>
    Public Sub Password_incorrecta_muestra_el_mensaje_del_servicio_y_no_toca_el_Word()
        Dim archivo As String = Copia_muestra()
        Dim antes As Byte() = IO.File.ReadAllBytes(archivo)
        Dim frm As frmInicio = Preparar(archivo, password:="otra")
        Assert.Equal("Usuario o contraseña incorrectos", Generar(frm))
        ' The test waits for the default cursor before checking that the QR timer stayed off and
        ' that the .docx is byte-for-byte unchanged.
        Esperar(Function() frm.Cursor = Cursors.Default)
        Assert.False(frm.Reloj_anexa_QR_word.Enabled)
        Assert.Equal(antes, IO.File.ReadAllBytes(archivo))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Faltan_datos_se_rechaza_antes_de_pedir_el_QR()
        ' Each row holds a password, a name, a folio and the expected message; a name of one space
        ' is expected to be rejected just like an empty folio.
        Dim casos = {({"", "Juan", "F-1", "Debe especificar los datos de usuario y contraseña desde el menú Configuración"}),
                     ({"muestra2026", " ", "F-1", "Debe especificar el nombre de la empresa, solicitante o contrato"}),
                     ({"muestra2026", "Juan", "", "Debe especificar el número de solicitud, inspección o folio"})}
        For Each caso As String() In casos
            Dim frm As frmInicio = Preparar(Copia_muestra(), caso(0), caso(1), caso(2))
            Assert.Equal(caso(3), Generar(frm))
            Assert.False(frm.Reloj_descarga_QR.Enabled)
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub Tras_una_falla_al_generar_el_PDF_reanuda_con_el_mismo_QR()
        ' This folder does not exist yet, so the PDF step fails after the QR has already been
        ' obtained.
        Dim destino As String = IO.Path.Combine(IO.Path.GetTempPath(), "destino_" & Guid.NewGuid().ToString("N"))
        Poner("Directorio", "Destino PDF", destino)
        Dim frm As frmInicio = Preparar(Copia_muestra())
        Generar(frm) ' the folder is missing: the PDF step fails
        Esperar(Function() frm.Cursor = Cursors.Default)
        ' The request number and balance are noted after the failure; the retry must keep both,
        ' which shows that no second QR was requested.
        Dim sec As Object = Privado(frm, "Sec_solicitud_QR_generada")
        Dim saldo As String = frm.txtStatus_saldo.Text
        Assert.False(IO.File.Exists(IO.Path.Combine(Servicio.Carpeta_recibidos, sec & ".pdf")))
        ' Once the folder exists, the retry can write the PDF and upload it under the same
        ' request.
        IO.Directory.CreateDirectory(destino)
        Assert.Equal("Documento PDF subido correctamente", Generar(frm))
        Assert.Equal(sec, Privado(frm, "Sec_solicitud_QR_generada"))
        Assert.Equal(saldo, frm.txtStatus_saldo.Text)
        Assert.True(IO.File.Exists(IO.Path.Combine(destino, "muestra.pdf")))
        Assert.True(IO.File.Exists(IO.Path.Combine(Servicio.Carpeta_recibidos, sec & ".pdf")))
        frm.Close()
    End Sub
End Class
