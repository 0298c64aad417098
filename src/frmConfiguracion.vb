''' <summary>
''' A settings dialog that edits connection credentials and the size, offset and alignment of a QR
''' image placed into Word documents, storing them through jsHkey under the application's
''' "Configuracion" section. On load, Carga_configuracion fills the controls from stored values.
''' Valida_parametro_configuracion parses the text boxes into the QR_* fields and reads the option
''' buttons into the two position indexes, and both saving (btnAceptar) and previewing (btnMuestra)
''' rely on it running first. Saving writes every value and raises the flag exposed by
''' Flag_configuracion_actualizada. Previewing writes picQR's image as a PNG into the directory
''' given through Path_directory_codigo and passes it to clsWord_imagen together with the chosen
''' Word file.
''' </summary>
Public Class frmConfiguracion

#Region "Propiedades y variables"
    ''' <summary>
    ''' Becomes True only after a successful save in btnAceptar_Click, so a caller reading
    ''' Flag_configuracion_actualizada after the form closes can tell a save from a cancel or a
    ''' plain close.
    ''' </summary>
    Private Flag_registro_actualizado As Boolean = False

    ''' <summary>
    ''' Stays empty until a file is picked in lnkMuestra_seleccionar_LinkClicked, which also enables
    ''' btnMuestra.
    ''' </summary>
    Private Path_archivo_original_word As String = ""
    ''' <summary>
    ''' Used as a bare prefix for the preview file name with no separator added, so a value of
    ''' "C:\QR" would give "C:\QR&lt;guid&gt;.png" beside the folder rather than inside it.
    ''' </summary>
    Private Directory_codigo As String = ""

    ''' <summary>
    ''' These four are filled only as TryParse outputs inside Valida_parametro_configuracion; before
    ''' it runs they hold 0, and after a failed run the ones parsed before the failure keep their
    ''' new values.
    ''' </summary>
    Private QR_ancho As Integer = 0
    Private QR_alto As Integer = 0
    Private QR_left As Integer = 0
    Private QR_top As Integer = 0

    ''' <summary>
    ''' Initial values only; Valida_parametro_configuracion overwrites them from the option buttons,
    ''' and each keeps its old value if no button in its group is checked.
    ''' </summary>
    Private Indice_posicion_horizontal As Tipo_orientacion_horizontal = Tipo_orientacion_horizontal.Centrado
    Private Indice_posicion_vertical As Tipo_orientacion_vertical = Tipo_orientacion_vertical.Centrado

    ''' <summary>
    ''' Write-only; the caller must set it before the preview button is used.
    ''' </summary>
    Public WriteOnly Property Path_directory_codigo As String
        Set(value As String)
            Me.Directory_codigo = value
        End Set
    End Property

    Public ReadOnly Property Flag_configuracion_actualizada As Boolean
        Get
            Return Me.Flag_registro_actualizado
        End Get
    End Property

#End Region

#Region "Eventos controles"
    Private Sub frmConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Carga_configuracion()
    End Sub

    ''' <summary>
    ''' Credentials are checked before the QR values, so an empty user or password stops the save
    ''' without parsing anything else.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        If txtConexion_usuario.Text.Trim() = "" Then
            MsgBox("Falta especificar la clave del usuario", MsgBoxStyle.Exclamation, "Aceptar")
            txtConexion_usuario.Focus()
            Exit Sub
        End If
        If txtConexion_password.Text.Trim() = "" Then
            MsgBox("Falta especificar la contraseña del usuario", MsgBoxStyle.Exclamation, "Aceptar")
            txtConexion_password.Focus()
            Exit Sub
        End If
        ' Validation both checks the input and fills the QR_* fields and position indexes, so the
        ' values written below are the parsed ones, not the raw text.
        If Valida_parametro_configuracion() Then
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Usuario", txtConexion_usuario.Text.Trim())
            ' Stored through Protege_password; Carga_configuracion reverses it with
            ' Desprotege_password, so the two must stay paired.
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Password", Protege_password(txtConexion_password.Text.Trim()))
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen ancho", Me.QR_ancho)
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen alto", Me.QR_alto)
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen left", Me.QR_left)
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen top", Me.QR_top)
            ' The enums are stored as bytes, and Carga_configuracion reads them back with CByte.
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion horizontal", CByte(Me.Indice_posicion_horizontal))
            jsHkey.PonerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion vertical", CByte(Me.Indice_posicion_vertical))
            ' Set before Close so the flag is already True when the caller regains control.
            Me.Flag_registro_actualizado = True
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnMuestra_Click(sender As Object, e As EventArgs) Handles btnMuestra.Click
        If Valida_parametro_configuracion() Then
            ' The GUID with its hyphens removed is 32 hexadecimal characters, so each preview
            ' writes a new file name, for example Directory_codigo & "3f2a…9c" & ".png".
            Dim path_archivo_QR As String = Me.Directory_codigo & Guid.NewGuid().ToString().Replace("-", "") & ".png"
            Try
                ' Copies picQR's image into a new Bitmap before saving; any exception from here
                ' down, including write failures, is shown in a message box rather than
                ' propagated.
                Using bmp As Bitmap = New Bitmap(picQR.Image)
                    bmp.Save(path_archivo_QR, System.Drawing.Imaging.ImageFormat.Png)
                End Using
                Using clsWord As New clsWord_imagen
                    clsWord.Path_archivo_QR_insercion = path_archivo_QR
                    clsWord.Path_archivo_origen_word_insercion = Me.Path_archivo_original_word
                    ' CShort overflows above 32767, for example a width of 40000, and the
                    ' resulting exception is reported by the Catch below, since validation only
                    ' checks that values are above zero.
                    clsWord.Config_imagen_alto_insercion = CShort(Me.QR_alto)
                    clsWord.Config_imagen_ancho_insercion = CShort(Me.QR_ancho)
                    clsWord.Config_imagen_left_insercion = CShort(Me.QR_left)
                    clsWord.Config_imagen_top_insercion = CShort(Me.QR_top)
                    clsWord.Indice_posicion_horizontal_insercion = CByte(Me.Indice_posicion_horizontal)
                    clsWord.Indice_posicion_vertical_insercion = CByte(Me.Indice_posicion_vertical)
                    clsWord.Anexa_imagen_archivo_word(True)
                End Using
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Muestra visualizar")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Fills the same fallback values that Carga_configuracion uses when nothing is stored: 80 by
    ''' 80 at 100,100, centred horizontally and at a fixed bottom margin; integers become text
    ''' through implicit conversion.
    ''' </summary>
    Private Sub btnPredefinido_Click(sender As Object, e As EventArgs) Handles btnPredefinido.Click
        txtQR_ancho.Text = 80
        txtQR_alto.Text = 80
        txtQR_left.Text = 100
        txtQR_top.Text = 100
        optHorizontal_centrado.Checked = True
        optVertical_inf_fijo.Checked = True
    End Sub

    ''' <summary>
    ''' Reads each setting with a default, so a first run shows 80, 80, 100, 100 with horizontal
    ''' Centrado and vertical Margen_inf_fijo.
    ''' </summary>
    Private Sub Carga_configuracion()
        txtConexion_usuario.Text = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Usuario", "")
        txtConexion_password.Text = Desprotege_password(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Password", ""))
        txtQR_ancho.Text = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen ancho", "80")
        txtQR_alto.Text = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen alto", "80")
        txtQR_left.Text = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen left", "100")
        txtQR_top.Text = jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen top", "100")
        ' The stored byte comes back as text and CByte converts it; a non-numeric value throws,
        ' and a number matching no enum member hits no Case below, leaving the designer's default
        ' option checked.
        Dim Indice_horizontal As Tipo_orientacion_horizontal = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion horizontal", CByte(Tipo_orientacion_horizontal.Centrado)))
        Dim Indice_vertical As Tipo_orientacion_vertical = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion vertical", CByte(Tipo_orientacion_vertical.Margen_inf_fijo)))
        Select Case Indice_horizontal
            Case Tipo_orientacion_horizontal.Alineado_der_fijo
                optHorizontal_der_fijo.Checked = True
            Case Tipo_orientacion_horizontal.Alineado_der_libre
                optHorizontal_der_libre.Checked = True
            Case Tipo_orientacion_horizontal.Alineado_izq_fijo
                optHorizontal_izq_fijo.Checked = True
            Case Tipo_orientacion_horizontal.Alineado_izq_libre
                optHorizontal_izq_libre.Checked = True
            Case Tipo_orientacion_horizontal.Centrado
                optHorizontal_centrado.Checked = True
            Case Tipo_orientacion_horizontal.Libre
                optHorizontal_libre.Checked = True
        End Select
        Select Case Indice_vertical
            Case Tipo_orientacion_vertical.Centrado
                optVertical_centrado.Checked = True
            Case Tipo_orientacion_vertical.Libre
                optVertical_libre.Checked = True
            Case Tipo_orientacion_vertical.Margen_inf_fijo
                optVertical_inf_fijo.Checked = True
            Case Tipo_orientacion_vertical.Margen_inf_libre
                optVertical_inf_libre.Checked = True
            Case Tipo_orientacion_vertical.Margen_sup_fijo
                optVertical_sup_fijo.Checked = True
            Case Tipo_orientacion_vertical.Margen_sup_libre
                optVertical_sup_libre.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' FileName is cleared so an earlier pick is not preselected; the filter accepts both .docx and
    ''' .doc, and the dialog opens in the user's Documents folder.
    ''' </summary>
    Private Sub lnkMuestra_seleccionar_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkMuestra_seleccionar.LinkClicked
        Dialogo_open.FileName = ""
        Dialogo_open.Filter = "Microsoft Word|*.docx;*.doc"
        Dialogo_open.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        If Dialogo_open.ShowDialog() = DialogResult.OK Then
            Me.Path_archivo_original_word = Dialogo_open.FileName
            txtMuestra.Text = IO.Path.GetFileName(Dialogo_open.FileName)
            btnMuestra.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The menu entry reuses the button handler, so saving runs the same checks from either
    ''' control.
    ''' </summary>
    Private Sub mnuArchivo_aceptar_Click(sender As Object, e As EventArgs) Handles mnuArchivo_aceptar.Click
        Call btnAceptar_Click(btnAceptar, New EventArgs)
    End Sub

    Private Sub mnuArchivo_cancelar_Click(sender As Object, e As EventArgs) Handles mnuArchivo_cancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks width, height, left and top in that order, each for empty text, integer format and a
    ''' value above zero, so 0 is rejected for the offsets as well. The first failure shows a
    ''' message, focuses its box and returns False, leaving later fields unparsed.
    ''' </summary>
    Private Function Valida_parametro_configuracion() As Boolean
        If txtQR_ancho.Text.Trim() = "" Then
            MsgBox("Falta especificar el ancho de la imagen QR", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_ancho.Focus()
            Return False
        End If
        If Not Integer.TryParse(txtQR_ancho.Text, Me.QR_ancho) Then
            MsgBox("El ancho de la imagen QR no tiene formato numérico entero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_ancho.Focus()
            Return False
        End If
        If Me.QR_ancho <= 0 Then
            MsgBox("El ancho de la imagen QR debe ser mayor a cero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_ancho.Focus()
            Return False
        End If
        If txtQR_alto.Text.Trim() = "" Then
            MsgBox("Falta especificar la altura de la imagen QR", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_alto.Focus()
            Return False
        End If
        If Not Integer.TryParse(txtQR_alto.Text, Me.QR_alto) Then
            MsgBox("La altura de la imagen QR no tiene formato numérico entero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_alto.Focus()
            Return False
        End If
        If Me.QR_alto <= 0 Then
            MsgBox("La altura de la imagen QR debe ser mayor a cero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_alto.Focus()
            Return False
        End If
        If txtQR_left.Text.Trim() = "" Then
            MsgBox("Falta especificar la posición izquierda de la imagen QR", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_left.Focus()
            Return False
        End If
        If Not Integer.TryParse(txtQR_left.Text, Me.QR_left) Then
            MsgBox("La posición izquierda de la imagen QR no tiene formato numérico entero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_left.Focus()
            Return False
        End If
        If Me.QR_left <= 0 Then
            MsgBox("La posición izquierda de la imagen QR debe ser mayor a cero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_left.Focus()
            Return False
        End If
        If txtQR_top.Text.Trim() = "" Then
            MsgBox("Falta especificar la posición arriba de la imagen QR", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_top.Focus()
            Return False
        End If
        If Not Integer.TryParse(txtQR_top.Text, Me.QR_top) Then
            MsgBox("La posición arriba de la imagen QR no tiene formato numérico entero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_top.Focus()
            Return False
        End If
        If Me.QR_top <= 0 Then
            MsgBox("La posición arriba de la imagen QR debe ser mayor a cero", MsgBoxStyle.Exclamation, "Aceptar")
            txtQR_top.Focus()
            Return False
        End If
        ' Only the first checked button in each chain counts, and if none is checked the field
        ' keeps its previous value.
        If optHorizontal_centrado.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Centrado
        ElseIf optHorizontal_der_fijo.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Alineado_der_fijo
        ElseIf optHorizontal_der_libre.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Alineado_der_libre
        ElseIf optHorizontal_izq_fijo.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Alineado_izq_fijo
        ElseIf optHorizontal_izq_libre.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Alineado_izq_libre
        ElseIf optHorizontal_libre.Checked Then
            Me.Indice_posicion_horizontal = Tipo_orientacion_horizontal.Libre
        End If
        If optVertical_centrado.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Centrado
        ElseIf optVertical_inf_fijo.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Margen_inf_fijo
        ElseIf optVertical_inf_libre.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Margen_inf_libre
        ElseIf optVertical_sup_fijo.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Margen_sup_fijo
        ElseIf optVertical_sup_libre.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Margen_sup_libre
        ElseIf optVertical_libre.Checked Then
            Me.Indice_posicion_vertical = Tipo_orientacion_vertical.Libre
        End If
        Return True
    End Function

#End Region


End Class
