' Drives a Windows Forms workflow that stamps a server-issued QR image into a chosen Word file,
' exports that file to PDF and uploads the PDF back to the same WCF service. At load, settings and
' folders come from the registry through jsHkey, and Elimina_grafico_previo fixes the Codigo
' folder where downloaded QR images are written. Pressing Generar PDF starts a chain of one-shot
' timers: download QR, insert it into the Word file, export PDF, upload PDF. Each tick disables
' its own timer and enables the next only on success. Shared fields carry the QR image, the
' request number and the PDF between steps, and two proceed flags let a later click resume at the
' step that failed.
Imports jsHkey_registry_F40
Imports Word = Microsoft.Office.Interop.Word

Public Class frmInicio
    ' Inicio DECLARACION DE VARIABLES PRIVADAS
    Private Config_usuario As String = ""
    Private Config_password As String = ""
    ''' <summary>
    ''' Image size and offset settings read from the registry, falling back to 80, 80, 100 and 100
    ''' when no value is stored.
    ''' </summary>
    Private Config_imagen_ancho As Single = 0
    Private Config_imagen_alto As Single = 0
    Private Config_imagen_left As Single = 0
    Private Config_imagen_top As Single = 0
    Private Config_imagen_posicion_horizontal As Tipo_orientacion_horizontal
    Private Config_imagen_posicion_vertical As Tipo_orientacion_vertical

    ''' <summary>
    ''' Directory_codigo is Directory_exe followed by Codigo\ and is where QR images are saved as
    ''' PNG files and cleared at startup.
    ''' </summary>
    Private Directory_exe As String = ""
    Private Directory_codigo As String = ""
    ''' <summary>
    ''' Empty when unset: the Word folder only seeds the open dialog, and an empty PDF folder makes
    ''' the PDF land beside the Word file.
    ''' </summary>
    Private Directorio_origen_archivo_word As String = ""
    Private Directorio_destino_archivo_PDF As String = ""

    Private Path_archivo_origen_word As String = ""
    Private Path_archivo_destino_PDF As String = ""

    ''' <summary>
    ''' Payloads passed between steps: the QR image from the download response and the exported PDF
    ''' to send. A non-empty QR string tells btnGenerar_PDF_Click that the download already
    ''' happened.
    ''' </summary>
    Private Codigo_QR_descargado_base64 As String = ""
    Private Documento_PDF_upload_base64 As String = ""
    ''' <summary>
    ''' Request number returned as SecSolicitud with the QR and sent back as ReferenciaQR, so the
    ''' uploaded PDF refers to that QR; zero until a download response supplies it.
    ''' </summary>
    Private Sec_solicitud_QR_generada As Integer = 0

    ''' <summary>
    ''' Filled from the Error or FallaConexion element and shown when a service call returns False.
    ''' </summary>
    Private Mensaje_error_respuesta_extraccion_XML As String = ""

    Private Flag_permiso_administrador_windows As Boolean = False
    Private Flag_software_etapa_depuracion As Boolean = False
    ''' <summary>
    ''' Both become True when a Word file is chosen and drop to False as the insertion and the
    ''' export succeed, so a repeated click on Generar PDF resumes at the first step not yet done.
    ''' </summary>
    Private Flag_proceder_anexar_QR_documento_word As Boolean = False
    Private Flag_proceder_generar_documento_PDF As Boolean = False
    ''' <summary>
    ''' True only when the last parsed response had Procesado equal to 1.
    ''' </summary>
    Private Flag_procesado_respuesta_extraccion_XML As Boolean = False
    ' Fin DECLARACION DE VARIABLES PRIVADAS

    Private Sub frmInicio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set first so that every later ObtenerSetting and PonerSetting call works against the
        ' current user's hive.
        jsHkey.Indice_tipo_hkey_hive = clsHkey_registro.Tipo_hkey_hive_registro_windows.CurrentUser
        Establece_nivel_usuario()
        ' Must run before any QR is saved, because it sets Directory_codigo and reads the debug
        ' flag that chooses how the service client is built.
        Elimina_grafico_previo() ' Siempre actualiza los gráficos QR
        Carga_parametro_configuracion()
    End Sub
    ' Inicio PERMISOS ADMINISTRADOR
    Private Sub Establece_nivel_usuario()
        ' On versions before Vista the user is treated as administrator; otherwise
        ' IsCurrentUserAdmin decides. The flag gates the folder and configuration menus.
        If IsWindowsVistaOrHigher() Then
            Flag_permiso_administrador_windows = IsCurrentUserAdmin()
        Else
            Flag_permiso_administrador_windows = True
        End If
    End Sub
    ' Fin PERMISOS ADMINISTRADOR
    ' Inicio CARGA PARAMETROS DE CONFIGURACION
    Private Sub Carga_parametro_configuracion()
        ' Each read passes its fallback as the last argument, and the returned value is converted
        ' to the field's type on assignment.
        Config_usuario = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Usuario", "")
        ' The stored password passes through Desprotege_password before it is kept for the service
        ' calls.
        Config_password = Desprotege_password(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Password", ""))
        Config_imagen_ancho = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen ancho", "80")
        Config_imagen_alto = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen alto", "80")
        Config_imagen_left = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen left", "100")
        Config_imagen_top = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen top", "100")
        Config_imagen_posicion_horizontal = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion horizontal", Tipo_orientacion_horizontal.Alineado_der_fijo)
        Config_imagen_posicion_vertical = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion vertical", Tipo_orientacion_vertical.Margen_inf_fijo)
        Directorio_origen_archivo_word = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Directorio", "Origen Word", "")
        Directorio_destino_archivo_PDF = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Directorio", "Destino PDF", "")
    End Sub
    ' Fin CARGA PARAMETROS DE CONFIGURACION
    ' INICIO SOLICITUDES
    Private Function Crea_XML_solicitud(ByVal Flag_solicita_QR As Boolean) As String
        ' The function returns this empty default if any step below throws, because the catch is
        ' empty.
        Crea_XML_solicitud = ""

        Try
            ' With Flag_solicita_QR True the body is Solicitud/NuevoQR holding Paciente and Folio
            ' from the text boxes; otherwise it is Solicitud/NuevoPDF holding ReferenciaQR and
            ' Base64PDF from the shared fields, so the PDF form is only meaningful after
            ' Reloj_generar_PDF_Tick has filled Documento_PDF_upload_base64.
            Using memoryStream As New IO.MemoryStream
                Using xmlWriter As New Xml.XmlTextWriter(memoryStream, System.Text.Encoding.UTF8)
                    xmlWriter.Formatting = Xml.Formatting.Indented
                    xmlWriter.Indentation = 2
                    xmlWriter.WriteStartDocument()
                    '
                    xmlWriter.WriteStartElement("Solicitud")
                    If Flag_solicita_QR Then
                        xmlWriter.WriteStartElement("NuevoQR")
                        ' INICIO PARÁMETROS
                        xmlWriter.WriteStartElement("Paciente")
                        xmlWriter.WriteValue(txtSolicitud_nombre.Text.Trim)
                        xmlWriter.WriteEndElement()

                        xmlWriter.WriteStartElement("Folio")
                        xmlWriter.WriteValue(txtSolicitud_folio.Text.Trim)
                        xmlWriter.WriteEndElement()
                        ' FIN PARÁMETROS
                        xmlWriter.WriteEndElement()
                    Else
                        xmlWriter.WriteStartElement("NuevoPDF")
                        ' INICIO PARÁMETROS
                        xmlWriter.WriteStartElement("ReferenciaQR")
                        ' Written as a number: for example, a SecSolicitud of 1532 becomes
                        ' <ReferenciaQR>1532</ReferenciaQR>.
                        xmlWriter.WriteValue(Sec_solicitud_QR_generada)
                        xmlWriter.WriteEndElement()

                        xmlWriter.WriteStartElement("Base64PDF")
                        xmlWriter.WriteValue(Documento_PDF_upload_base64)
                        xmlWriter.WriteEndElement()
                        ' FIN PARÁMETROS
                        xmlWriter.WriteEndElement()
                    End If
                    xmlWriter.WriteEndElement()
                    '
                    xmlWriter.WriteEndDocument()
                    ' Flush pushes the writer's buffered output into the stream, and the position
                    ' is then rewound because writing left it at the end; without both steps the
                    ' read would return nothing or only part of the document.
                    xmlWriter.Flush()

                    Using sr As New IO.StreamReader(memoryStream)
                        memoryStream.Seek(0, IO.SeekOrigin.Begin)
                        Crea_XML_solicitud = sr.ReadToEnd
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try

    End Function
    ' FIN SOLICITUDES
    ' INICIO EXTRAER MENSAJE RESPUESTA
    Private Sub Extraer_mensaje_respuesta_XML(ByVal XML_respuesta As String)
        ' Results are reset first, so a response lacking SolicitudStatus reads as not processed
        ' with no message instead of keeping the previous call's values.
        Flag_procesado_respuesta_extraccion_XML = False
        Mensaje_error_respuesta_extraccion_XML = ""
        '
        Try
            Dim xmlDoc As New Xml.XmlDocument
            '
            xmlDoc.LoadXml(XML_respuesta)
            '
            For Each nodeRaiz As Xml.XmlNode In xmlDoc.ChildNodes
                ' Only a root element named Respuesta is read; the XML declaration and any other
                ' top-level node are passed over, and unknown child elements are ignored.
                If nodeRaiz.Name = "Respuesta" Then
                    For Each nodes As Xml.XmlNode In nodeRaiz.ChildNodes
                        Select Case (nodes.Name)
                            Case "EmpresaStatus"
                                For Each node As Xml.XmlNode In nodes.ChildNodes
                                    Select Case (node.Name)
                                        Case "Nombre"
                                            txtStatus_empresa.Text = node.InnerText
                                        Case "Status"
                                            txtStatus_condicion.Text = node.InnerText
                                        Case "SaldoSAAS"
                                            txtStatus_saldo.Text = node.InnerText
                                        ' Both names fill the same box, so if both appear, the one
                                        ' later in the document is what stays shown.
                                        Case "VigenciaSAAS", "VigenciaPlan"
                                            txtStatus_vigencia.Text = node.InnerText
                                    End Select
                                Next
                            Case "SolicitudQR"
                                For Each node As Xml.XmlNode In nodes.ChildNodes
                                    Select Case (node.Name)
                                        Case "ImagenBase64"
                                            Codigo_QR_descargado_base64 = node.InnerText
                                        Case "SecSolicitud"
                                            ' Non-numeric text throws here and lands in the catch
                                            ' below; fields already set by earlier elements keep
                                            ' their new values.
                                            Sec_solicitud_QR_generada = Integer.Parse(node.InnerText)
                                    End Select
                                Next
                            Case "SolicitudStatus"
                                For Each node As Xml.XmlNode In nodes.ChildNodes
                                    Select Case (node.Name)
                                        Case "Procesado"
                                            ' Only the exact text 1 counts; any other value, or a
                                            ' missing element, leaves the response marked as not
                                            ' processed.
                                            If node.InnerText = "1" Then
                                                Flag_procesado_respuesta_extraccion_XML = True
                                            End If
                                        Case "Error"
                                            Mensaje_error_respuesta_extraccion_XML = node.InnerText
                                    End Select
                                Next
                            ' A connection failure reported inside the response is taken from the
                            ' whole element's text into the same message used for Error.
                            Case "FallaConexion"
                                Mensaje_error_respuesta_extraccion_XML = nodes.InnerText
                        End Select
                    Next
                End If
            Next nodeRaiz
        Catch ex As Exception
            ' An empty or malformed response fails in LoadXml and is reported here, with the
            ' results left at their reset values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Extraer mensaje respuesta XML")
        End Try
    End Sub
    ' FIN EXTRAER MENSAJE RESPUESTA
    ' INICIO OPCIONES DIRECTORIO
    Private Sub mnuArchivo_directorio_word_Click(sender As Object, e As EventArgs) Handles mnuArchivo_directorio_word.Click
        ' Changing folders is limited to administrator sessions, like the configuration menu.
        If Flag_permiso_administrador_windows = False Then
            MsgBox("Debe ejecutar este programa con permisos de administrador de windows", vbInformation, "Directorio Origen")
            Exit Sub
        End If
        Dialogo_directorio.SelectedPath = ""
        Dialogo_directorio.RootFolder = Environment.SpecialFolder.MyDocuments
        If (Dialogo_directorio.ShowDialog() = DialogResult.OK) Then
            ' The choice is stored in the field for this session and persisted at once, so
            ' Carga_parametro_configuracion finds it at the next start.
            Directorio_origen_archivo_word = Dialogo_directorio.SelectedPath
            Call jsHkey.PonerSetting(Nombre_aplicacion_global, "Directorio", "Origen Word", Directorio_origen_archivo_word)
            MsgBox("Directorio registrado", vbInformation, "Word")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Word folder option, but for the folder of exported PDFs, which
    ''' Reloj_anexa_QR_word_Tick reads when it builds the PDF path.
    ''' </summary>
    Private Sub mnuArchivo_directorio_PDF_Click(sender As Object, e As EventArgs) Handles mnuArchivo_directorio_PDF.Click
        If Flag_permiso_administrador_windows = False Then
            MsgBox("Debe ejecutar este programa con permisos de administrador de windows", vbInformation, "Directorio Destino")
            Exit Sub
        End If
        Dialogo_directorio.SelectedPath = ""
        Dialogo_directorio.RootFolder = Environment.SpecialFolder.MyDocuments
        If (Dialogo_directorio.ShowDialog() = DialogResult.OK) Then
            Directorio_destino_archivo_PDF = Dialogo_directorio.SelectedPath
            Call jsHkey.PonerSetting(Nombre_aplicacion_global, "Directorio", "Destino PDF", Directorio_destino_archivo_PDF)
            MsgBox("Directorio registrado", vbInformation, "PDF")
        End If
    End Sub
    ' FIN OPCIONES DIRECTORIO
    ' INICIO SELECCIONAR ARCHIVO WORD
    Private Sub btnSeleccionar_archivo_word_Click(sender As Object, e As EventArgs) Handles btnSeleccionar_archivo_word.Click
        Dialogo_open.FileName = ""
        ' Only .docx and .doc files are offered.
        Dialogo_open.Filter = "Microsoft Word|*.docx;*.doc"
        If Directorio_origen_archivo_word <> "" Then
            Dialogo_open.InitialDirectory = Directorio_origen_archivo_word
        Else
            Dialogo_open.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End If
        ' State is reset before the dialog opens, so even a cancelled choice leaves Generar PDF
        ' disabled and no QR or PDF from an earlier file pending.
        btnGenerar_PDF.Enabled = False
        txtArchivo_word.Text = ""
        txtArchivo_PDF.Text = ""
        Codigo_QR_descargado_base64 = ""
        Documento_PDF_upload_base64 = ""
        Sec_solicitud_QR_generada = 0
        ' A newly chosen file always restarts the chain at QR insertion followed by export.
        Flag_proceder_anexar_QR_documento_word = True
        Flag_proceder_generar_documento_PDF = True
        If Dialogo_open.ShowDialog() = DialogResult.OK Then
            Path_archivo_origen_word = Dialogo_open.FileName
            txtArchivo_word.Text = IO.Path.GetFileName(Dialogo_open.FileName)
            btnGenerar_PDF.Enabled = True
        End If
    End Sub
    ' FIN SELECCIONAR ARCHIVO WORD
    ' INICIO EJECUTAR PROCESOS
    Private Sub btnGenerar_PDF_Click(sender As Object, e As EventArgs) Handles btnGenerar_PDF.Click
        ' A QR already in memory means an earlier run stopped after the download, so the chain
        ' resumes at insertion, export or upload according to the proceed flags without asking the
        ' service for a new QR.
        If Codigo_QR_descargado_base64 <> "" Then
            Cursor = Cursors.WaitCursor
            If Flag_proceder_anexar_QR_documento_word Then
                Reloj_anexa_QR_word.Enabled = True
            Else
                If Flag_proceder_generar_documento_PDF Then
                    Reloj_generar_PDF.Enabled = True
                Else
                    Reloj_upload_PDF.Enabled = True
                End If
            End If
        Else
            ' A new download needs credentials and both request fields, since Crea_XML_solicitud
            ' sends the trimmed text box values as Paciente and Folio.
            If Config_usuario = "" Or Config_password = "" Then
                MsgBox("Debe especificar los datos de usuario y contraseña desde el menú Configuración", vbExclamation, "Generar PDF")
                Exit Sub
            End If
            If txtSolicitud_nombre.Text.Trim = "" Then
                MsgBox("Debe especificar el nombre de la empresa, solicitante o contrato", vbExclamation, "Generar PDF")
                txtSolicitud_nombre.Focus()
                Exit Sub
            End If
            If txtSolicitud_folio.Text.Trim = "" Then
                MsgBox("Debe especificar el número de solicitud, inspección o folio", vbExclamation, "Generar PDF")
                txtSolicitud_folio.Focus()
                Exit Sub
            End If
            ' INICIO PROCESO
            Cursor = Cursors.WaitCursor
            ' The download runs on the timer's next tick, after this handler has returned; the
            ' wait cursor stays until a step fails or the upload finishes.
            Reloj_descarga_QR.Enabled = True
            ' FIN PROCESO
        End If
    End Sub
    ' FIN EJECUTAR PROCESOS
    ' INICIO LIMPIAR
    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        ' Resets the visible controls only; the shared payload fields and proceed flags are reset
        ' when a Word file is next selected.
        btnSeleccionar_archivo_word.Enabled = True
        btnGenerar_PDF.Enabled = False
        picDescargado.Visible = False
        txtArchivo_word.Text = ""
        txtArchivo_PDF.Text = ""
        txtSolicitud_folio.Text = ""
        txtSolicitud_nombre.Text = ""
    End Sub
    ' FIN LIMPIAR
    ' INICIO OPCION SALIR
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub mnuArchivo_salir_Click(sender As Object, e As EventArgs) Handles mnuArchivo_salir.Click
        Me.Close()
    End Sub
    ' FIN OPCION SALIR
    ' INICIO PREPARACION AMBIENTE DE TRABAJO
    Private Sub Elimina_grafico_previo()
        ' En el directorio donde está el ejecutable
        Flag_software_etapa_depuracion = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Flag etapa depuracion", False)
        Directory_exe = Application.StartupPath
        '
        If Flag_software_etapa_depuracion Then
            Dim idx_bin As Int16
            idx_bin = Directory_exe.ToUpper.IndexOf("\BIN")
            If Not (idx_bin = -1) Then
                Directory_exe = Directory_exe.Substring(0, idx_bin + 1)
            End If
        Else
            ' Outside debug mode a trailing backslash is added when missing, so the Codigo\ suffix
            ' joins into a valid path.
            If Directory_exe.Substring(Directory_exe.Length - 1, 1) <> "\" Then
                Directory_exe &= "\"
            End If
        End If
        '
        Directory_codigo = Directory_exe & "Codigo\"
        '
        Try
            ' Deletes the PNGs left by earlier runs; a missing Codigo folder or an undeletable
            ' file stops the deletion through the empty catch.
            Dim listImagePNG As String() = IO.Directory.GetFiles(Directory_codigo, "*.png")
            '
            For i As Integer = 0 To listImagePNG.Length - 1 Step 1
                Call IO.File.Delete(listImagePNG(i))
            Next i
        Catch ex As Exception
        End Try
    End Sub
    ' FIN PREPARACION AMBIENTE DE TRABAJO
    ' INICIO SELECCION EJECUTA CON PERMISO ADMINISTADOR
    Private Sub mnuArchivo_ejecutar_permiso_administrador_Click(sender As Object, e As EventArgs) Handles mnuArchivo_ejecutar_permiso_administrador.Click
        ' An elevated session has nothing to relaunch.
        If Flag_permiso_administrador_windows Then
            MsgBox("Ya cuenta con permisos de administrador de Windows", vbInformation, "Administrador")
            Exit Sub
        End If
        ' This form closes right after the call.
        Ejecutar_misma_aplicacion_con_permisos_administrador()
        Me.Close()
    End Sub
    ' FIN SELECCION EJECUTA CON PERMISO ADMINISTADOR
    ' INICIO OPCION CONFIGURACIÓN
    Private Sub mnuConfiguracion_abrir_Click(sender As Object, e As EventArgs) Handles mnuConfiguracion_abrir.Click
        If Flag_permiso_administrador_windows = False Then
            MsgBox("Debe ejecutar este programa con permisos de administrador de windows", vbInformation, "Configuración")
            Exit Sub
        End If
        ' The form receives the Codigo folder path before it is shown; settings are reread only if
        ' it reports a change, and Using disposes the form afterwards.
        Using Frm_conf As frmConfiguracion = New frmConfiguracion()
            Frm_conf.Path_directory_codigo = Directory_codigo
            Frm_conf.ShowDialog()
            If Frm_conf.Flag_configuracion_actualizada Then
                Carga_parametro_configuracion()
            End If
        End Using
    End Sub
    ' FIN OPCION CONFIGURACIÓN
    ' INICIO DESCARGA QR
    Private Sub Reloj_descarga_QR_Tick(sender As Object, e As EventArgs) Handles Reloj_descarga_QR.Tick
        ' Disabling first makes the timer a one-shot step, so the download runs once per enabling.
        Reloj_descarga_QR.Enabled = False
        '
        Dim Flag_no_exito As Boolean = False
        Dim Flag_bien_descargado_QR As Boolean = False
        '
        Dim XML_solicitud As String = Crea_XML_solicitud(True)
        Dim XML_respuesta As String = ""
        '
        Try
            ' Debug mode uses the client's default configured endpoint; otherwise the binding and
            ' HTTPS address are built here.
            If Flag_software_etapa_depuracion Then
                Using wcf As New wcfSubida.IwcfSubidaClient
                    Flag_bien_descargado_QR = wcf.Descarga_QR_certificacion(Config_usuario, Config_password, XML_solicitud, XML_respuesta)
                End Using
            Else
                Dim SSL_binding As ServiceModel.WSHttpBinding
                Dim SSL_EndPointAddress As ServiceModel.EndpointAddress
                ' create the binding
                SSL_binding = New ServiceModel.WSHttpBinding
                ' set binding timeout to five minutes
                SSL_binding.SendTimeout = New TimeSpan(0, 5, 0)
                ' All four timeouts are set to five minutes.
                SSL_binding.OpenTimeout = New TimeSpan(0, 5, 0)
                SSL_binding.CloseTimeout = New TimeSpan(0, 5, 0)
                SSL_binding.ReceiveTimeout = New TimeSpan(0, 5, 0)
                ' maximum viable send is 20 megs! (converts to * 8 (160 megabits)
                SSL_binding.MaxReceivedMessageSize = 20485760
                SSL_binding.ReaderQuotas.MaxStringContentLength = 20485760
                ' DEFINE SECURE HTTP SERIALIZATION --- THIS IS CRITICAL!
                SSL_binding.Security.Mode = ServiceModel.SecurityMode.Transport
                ' Transport security with no client credential, so the service knows the user only
                ' from the user and password arguments.
                SSL_binding.Security.Transport.ClientCredentialType = ServiceModel.HttpClientCredentialType.None

                ' Hostname that corresponds to used SSL cert
                SSL_EndPointAddress = New ServiceModel.EndpointAddress("https://www.brisaRix.example/wcf/wcfSubida.svc")
                Using wcf As New wcfSubida.IwcfSubidaClient(SSL_binding, SSL_EndPointAddress)
                    Flag_bien_descargado_QR = wcf.Descarga_QR_certificacion(Config_usuario, Config_password, XML_solicitud, XML_respuesta)
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Descarga QR certificado")
            Flag_no_exito = True
        End Try
        '
        If Flag_no_exito = False Then
            ' A call that returned without throwing is parsed even when it returned False, so the
            ' service's error text can be shown.
            Call Extraer_mensaje_respuesta_XML(XML_respuesta)
            If Flag_bien_descargado_QR Then
                ' A True return counts as success only if the response also says Procesado 1;
                ' otherwise the chain stops without a message.
                Flag_no_exito = (Flag_procesado_respuesta_extraccion_XML = False)
            Else
                MsgBox(Mensaje_error_respuesta_extraccion_XML, MsgBoxStyle.Exclamation, "Descarga QR certificado")
                Flag_no_exito = True
            End If
        End If
        If Flag_no_exito Then
            Cursor = Cursors.Default
        Else
            ' Choosing another file is blocked once a QR exists, so the QR goes into the file it
            ' was requested for.
            btnSeleccionar_archivo_word.Enabled = False
            Reloj_anexa_QR_word.Enabled = True
        End If
    End Sub
    ' FIN DESCARGA QR
    ' INICIO ANEXA IMAGEN WORD
    Private Sub Reloj_anexa_QR_word_Tick(sender As Object, e As EventArgs) Handles Reloj_anexa_QR_word.Tick
        Reloj_anexa_QR_word.Enabled = False
        '
        Dim Path_archivo_QR As String = Directory_codigo & Guid.NewGuid.ToString.Replace("-", "") & ".png"
        Dim Nombre_archivo_word As String = IO.Path.GetFileNameWithoutExtension(Path_archivo_origen_word)
        '
        If Directorio_destino_archivo_PDF <> "" Then
            Path_archivo_destino_PDF = IO.Path.Combine(Directorio_destino_archivo_PDF, Nombre_archivo_word & ".pdf")
        Else
            Path_archivo_destino_PDF = IO.Path.Combine(IO.Path.GetDirectoryName(Path_archivo_origen_word), Nombre_archivo_word & ".pdf")
        End If
        '
        Dim Flag_bien_anexado As Boolean
        Flag_bien_anexado = False
        Try
            ' Invalid Base64 or image data throws and is reported by the catch below, which leaves
            ' the chain stopped.
            Dim bytes() As Byte = Convert.FromBase64String(Codigo_QR_descargado_base64)
            Using ms As New IO.MemoryStream(bytes), img As Image = Image.FromStream(ms)
                ' The picture box gets a copy, because an image from FromStream needs its stream
                ' open and the Using closes it.
                picDescargado.Image = New Bitmap(img)
                ' The PNG written here is the file handed to clsWord_imagen for insertion.
                picDescargado.Image.Save(Path_archivo_QR, System.Drawing.Imaging.ImageFormat.Png)
            End Using
            '
            Using W_img As New clsWord_imagen
                W_img.Path_archivo_QR_insercion = Path_archivo_QR
                W_img.Path_archivo_origen_word_insercion = Path_archivo_origen_word
                W_img.Carga_configuracion()
                Flag_bien_anexado = W_img.Anexa_imagen_archivo_word(False)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Anexa imagen QR")
        End Try
        '
        If Flag_bien_anexado Then
            picDescargado.Visible = True
            ' Marking insertion done means that a retry after a later failure goes straight to the
            ' export.
            Flag_proceder_anexar_QR_documento_word = False
            Reloj_generar_PDF.Enabled = True
        Else
            Cursor = Cursors.Default
        End If
    End Sub
    ' FIN ANEXA IMAGEN WORD
    ' INICIO GENERAR PDF WORD
    Private Sub Reloj_generar_PDF_Tick(sender As Object, e As EventArgs) Handles Reloj_generar_PDF.Tick
        Reloj_generar_PDF.Enabled = False
        '
        Dim Flag_exito As Boolean = False
        ' INICIO GENERA PDF
        Try
            Dim objApp As New Word.Application
            Dim objdoc As Word.Document

            objApp.Visible = False
            Try
                ' A missing source raises a message naming the file as shown in the text box.
                If Not System.IO.File.Exists(Path_archivo_origen_word) Then
                    Throw (New System.Exception(txtArchivo_word.Text & " archivo no existe."))
                End If
                ' Opened by full path, exported to the PDF path chosen in the insertion step, then
                ' closed without saving.
                objdoc = objApp.Documents.Open(FileName:=(New System.IO.FileInfo(Path_archivo_origen_word)).FullName)
                objdoc.ExportAsFixedFormat(OutputFileName:=Path_archivo_destino_PDF, ExportFormat:=Word.WdExportFormat.wdExportFormatPDF)
                objdoc.Close(SaveChanges:=False)
            Finally
                ' Word quits after a failed open or export too, so no hidden Word stays behind.
                objApp.Quit(SaveChanges:=False)
            End Try
            ' The PDF is read back whole and kept as Base64 for the NuevoPDF request; only after
            ' that is the export marked done.
            Documento_PDF_upload_base64 = Convert.ToBase64String(IO.File.ReadAllBytes(Path_archivo_destino_PDF))
            Flag_proceder_generar_documento_PDF = False
            Flag_exito = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Generar PDF")
        End Try
        ' FIN GENERA PDF
        If Flag_exito Then
            ' The upload only starts once the Base64 PDF exists, because Crea_XML_solicitud(False)
            ' reads it.
            Reloj_upload_PDF.Enabled = True
        Else
            Cursor = Cursors.Default
        End If
    End Sub
    ' FIN GENERAR PDF WORD
    ' INICIO ENVIAR PDF
    Private Sub Reloj_upload_PDF_Tick(sender As Object, e As EventArgs) Handles Reloj_upload_PDF.Tick
        Reloj_upload_PDF.Enabled = False
        '
        Dim XML_solicitud As String = Crea_XML_solicitud(False)
        Dim XML_respuesta As String = ""
        Dim Flag_no_exito As Boolean = False
        Dim Flag_bien_recibido As Boolean = False
        '
        Try
            ' Connection setup matches the download step; only the operation called differs.
            If Flag_software_etapa_depuracion Then
                Using wcf As New wcfSubida.IwcfSubidaClient
                    Flag_bien_recibido = wcf.Recibe_documento_QR_certificado(Config_usuario, Config_password, XML_solicitud, XML_respuesta)
                End Using
            Else
                Dim SSL_binding As ServiceModel.WSHttpBinding
                Dim SSL_EndPointAddress As ServiceModel.EndpointAddress
                ' create the binding
                SSL_binding = New ServiceModel.WSHttpBinding
                ' set binding timeout to five minutes
                SSL_binding.SendTimeout = New TimeSpan(0, 5, 0)
                SSL_binding.OpenTimeout = New TimeSpan(0, 5, 0)
                SSL_binding.CloseTimeout = New TimeSpan(0, 5, 0)
                SSL_binding.ReceiveTimeout = New TimeSpan(0, 5, 0)
                ' maximum viable send is 20 megs! (converts to * 8 (160 megabits)
                SSL_binding.MaxReceivedMessageSize = 20485760
                SSL_binding.ReaderQuotas.MaxStringContentLength = 20485760
                ' DEFINE SECURE HTTP SERIALIZATION --- THIS IS CRITICAL!
                SSL_binding.Security.Mode = ServiceModel.SecurityMode.Transport
                SSL_binding.Security.Transport.ClientCredentialType = ServiceModel.HttpClientCredentialType.None

                ' Hostname that corresponds to used SSL cert
                SSL_EndPointAddress = New ServiceModel.EndpointAddress("https://www.brisaRix.example/wcf/wcfSubida.svc")
                Using wcf As New wcfSubida.IwcfSubidaClient(SSL_binding, SSL_EndPointAddress)
                    Flag_bien_recibido = wcf.Recibe_documento_QR_certificado(Config_usuario, Config_password, XML_solicitud, XML_respuesta)
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Upload PDF")
            Flag_no_exito = True
        End Try
        '
        If Flag_no_exito = False Then
            Call Extraer_mensaje_respuesta_XML(XML_respuesta)
            If Flag_bien_recibido Then
                ' As with the download, a True return also needs Procesado 1 in the response.
                Flag_no_exito = (Flag_procesado_respuesta_extraccion_XML = False)
            Else
                MsgBox(Mensaje_error_respuesta_extraccion_XML, MsgBoxStyle.Exclamation, "Upload PDF")
                Flag_no_exito = True
            End If
        End If
        '
        Cursor = Cursors.Default
        If Flag_no_exito = False Then
            ' Clearing the payloads and disabling the button ends the cycle; a new run starts with
            ' a new Word file selection.
            Codigo_QR_descargado_base64 = ""
            Documento_PDF_upload_base64 = ""
            btnGenerar_PDF.Enabled = False
            txtArchivo_PDF.Text = IO.Path.GetFileName(Path_archivo_destino_PDF)
            MsgBox("Documento PDF subido correctamente", vbInformation, "Updad PDF")
        End If
    End Sub
    ' FIN ENVIAR PDF
End Class
