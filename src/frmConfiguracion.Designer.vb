<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.mcrConexion = New System.Windows.Forms.GroupBox()
        Me.txtConexion_password = New System.Windows.Forms.TextBox()
        Me.lblConexion_password = New System.Windows.Forms.Label()
        Me.txtConexion_usuario = New System.Windows.Forms.TextBox()
        Me.lblConexion_usuario = New System.Windows.Forms.Label()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuArchivo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArchivo_aceptar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArchivo_cancelar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mcrImagen = New System.Windows.Forms.GroupBox()
        Me.txtQR_top = New System.Windows.Forms.TextBox()
        Me.lblQR_top = New System.Windows.Forms.Label()
        Me.txtQR_left = New System.Windows.Forms.TextBox()
        Me.lblQR_left = New System.Windows.Forms.Label()
        Me.txtQR_alto = New System.Windows.Forms.TextBox()
        Me.lblQR_alto = New System.Windows.Forms.Label()
        Me.txtQR_ancho = New System.Windows.Forms.TextBox()
        Me.lblQR_ancho = New System.Windows.Forms.Label()
        Me.mcrPosicion_horizontal = New System.Windows.Forms.GroupBox()
        Me.optHorizontal_der_libre = New System.Windows.Forms.RadioButton()
        Me.optHorizontal_izq_libre = New System.Windows.Forms.RadioButton()
        Me.optHorizontal_libre = New System.Windows.Forms.RadioButton()
        Me.optHorizontal_der_fijo = New System.Windows.Forms.RadioButton()
        Me.optHorizontal_izq_fijo = New System.Windows.Forms.RadioButton()
        Me.optHorizontal_centrado = New System.Windows.Forms.RadioButton()
        Me.mcrPosicion_vertical = New System.Windows.Forms.GroupBox()
        Me.optVertical_inf_libre = New System.Windows.Forms.RadioButton()
        Me.optVertical_sup_libre = New System.Windows.Forms.RadioButton()
        Me.optVertical_libre = New System.Windows.Forms.RadioButton()
        Me.optVertical_inf_fijo = New System.Windows.Forms.RadioButton()
        Me.optVertical_sup_fijo = New System.Windows.Forms.RadioButton()
        Me.optVertical_centrado = New System.Windows.Forms.RadioButton()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnPredefinido = New System.Windows.Forms.Button()
        Me.mcrMuestra = New System.Windows.Forms.GroupBox()
        Me.lnkMuestra_seleccionar = New System.Windows.Forms.LinkLabel()
        Me.txtMuestra = New System.Windows.Forms.TextBox()
        Me.btnMuestra = New System.Windows.Forms.Button()
        Me.Dialogo_open = New System.Windows.Forms.OpenFileDialog()
        Me.picQR = New System.Windows.Forms.PictureBox()
        Me.mcrConexion.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.mcrImagen.SuspendLayout()
        Me.mcrPosicion_horizontal.SuspendLayout()
        Me.mcrPosicion_vertical.SuspendLayout()
        Me.mcrMuestra.SuspendLayout()
        CType(Me.picQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mcrConexion
        '
        Me.mcrConexion.BackColor = System.Drawing.SystemColors.Control
        Me.mcrConexion.Controls.Add(Me.txtConexion_password)
        Me.mcrConexion.Controls.Add(Me.lblConexion_password)
        Me.mcrConexion.Controls.Add(Me.txtConexion_usuario)
        Me.mcrConexion.Controls.Add(Me.lblConexion_usuario)
        Me.mcrConexion.Location = New System.Drawing.Point(20, 40)
        Me.mcrConexion.Margin = New System.Windows.Forms.Padding(2)
        Me.mcrConexion.Name = "mcrConexion"
        Me.mcrConexion.Padding = New System.Windows.Forms.Padding(2)
        Me.mcrConexion.Size = New System.Drawing.Size(258, 85)
        Me.mcrConexion.TabIndex = 0
        Me.mcrConexion.TabStop = False
        Me.mcrConexion.Text = "Datos de Conexión"
        '
        'txtConexion_password
        '
        Me.txtConexion_password.Location = New System.Drawing.Point(90, 48)
        Me.txtConexion_password.Margin = New System.Windows.Forms.Padding(2)
        Me.txtConexion_password.MaxLength = 25
        Me.txtConexion_password.Name = "txtConexion_password"
        Me.txtConexion_password.Size = New System.Drawing.Size(151, 20)
        Me.txtConexion_password.TabIndex = 3
        '
        'lblConexion_password
        '
        Me.lblConexion_password.AutoSize = True
        Me.lblConexion_password.Location = New System.Drawing.Point(13, 50)
        Me.lblConexion_password.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConexion_password.Name = "lblConexion_password"
        Me.lblConexion_password.Size = New System.Drawing.Size(64, 13)
        Me.lblConexion_password.TabIndex = 2
        Me.lblConexion_password.Text = "Contraseña:"
        '
        'txtConexion_usuario
        '
        Me.txtConexion_usuario.Location = New System.Drawing.Point(90, 25)
        Me.txtConexion_usuario.Margin = New System.Windows.Forms.Padding(2)
        Me.txtConexion_usuario.MaxLength = 25
        Me.txtConexion_usuario.Name = "txtConexion_usuario"
        Me.txtConexion_usuario.Size = New System.Drawing.Size(151, 20)
        Me.txtConexion_usuario.TabIndex = 1
        '
        'lblConexion_usuario
        '
        Me.lblConexion_usuario.AutoSize = True
        Me.lblConexion_usuario.Location = New System.Drawing.Point(13, 28)
        Me.lblConexion_usuario.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblConexion_usuario.Name = "lblConexion_usuario"
        Me.lblConexion_usuario.Size = New System.Drawing.Size(46, 13)
        Me.lblConexion_usuario.TabIndex = 0
        Me.lblConexion_usuario.Text = "Usuario:"
        '
        'mnuMain
        '
        Me.mnuMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.mnuMain.Size = New System.Drawing.Size(728, 24)
        Me.mnuMain.TabIndex = 1
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuArchivo
        '
        Me.mnuArchivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArchivo_aceptar, Me.mnuArchivo_cancelar})
        Me.mnuArchivo.Name = "mnuArchivo"
        Me.mnuArchivo.Size = New System.Drawing.Size(60, 20)
        Me.mnuArchivo.Text = "&Archivo"
        '
        'mnuArchivo_aceptar
        '
        Me.mnuArchivo_aceptar.Name = "mnuArchivo_aceptar"
        Me.mnuArchivo_aceptar.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuArchivo_aceptar.Size = New System.Drawing.Size(139, 22)
        Me.mnuArchivo_aceptar.Text = "&Aceptar"
        '
        'mnuArchivo_cancelar
        '
        Me.mnuArchivo_cancelar.Name = "mnuArchivo_cancelar"
        Me.mnuArchivo_cancelar.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuArchivo_cancelar.Size = New System.Drawing.Size(139, 22)
        Me.mnuArchivo_cancelar.Text = "&Cancelar"
        '
        'mcrImagen
        '
        Me.mcrImagen.BackColor = System.Drawing.SystemColors.Control
        Me.mcrImagen.Controls.Add(Me.txtQR_top)
        Me.mcrImagen.Controls.Add(Me.lblQR_top)
        Me.mcrImagen.Controls.Add(Me.txtQR_left)
        Me.mcrImagen.Controls.Add(Me.lblQR_left)
        Me.mcrImagen.Controls.Add(Me.txtQR_alto)
        Me.mcrImagen.Controls.Add(Me.lblQR_alto)
        Me.mcrImagen.Controls.Add(Me.txtQR_ancho)
        Me.mcrImagen.Controls.Add(Me.lblQR_ancho)
        Me.mcrImagen.Location = New System.Drawing.Point(304, 40)
        Me.mcrImagen.Margin = New System.Windows.Forms.Padding(2)
        Me.mcrImagen.Name = "mcrImagen"
        Me.mcrImagen.Padding = New System.Windows.Forms.Padding(2)
        Me.mcrImagen.Size = New System.Drawing.Size(219, 123)
        Me.mcrImagen.TabIndex = 2
        Me.mcrImagen.TabStop = False
        Me.mcrImagen.Text = "Tamaño de la imagen QR"
        '
        'txtQR_top
        '
        Me.txtQR_top.Location = New System.Drawing.Point(118, 92)
        Me.txtQR_top.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQR_top.MaxLength = 4
        Me.txtQR_top.Name = "txtQR_top"
        Me.txtQR_top.Size = New System.Drawing.Size(76, 20)
        Me.txtQR_top.TabIndex = 7
        Me.txtQR_top.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQR_top
        '
        Me.lblQR_top.AutoSize = True
        Me.lblQR_top.Location = New System.Drawing.Point(15, 94)
        Me.lblQR_top.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQR_top.Name = "lblQR_top"
        Me.lblQR_top.Size = New System.Drawing.Size(68, 10)
        Me.lblQR_top.TabIndex = 6
        Me.lblQR_top.Text = "Posición Vertical"
        '
        'txtQR_left
        '
        Me.txtQR_left.Location = New System.Drawing.Point(118, 69)
        Me.txtQR_left.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQR_left.MaxLength = 4
        Me.txtQR_left.Name = "txtQR_left"
        Me.txtQR_left.Size = New System.Drawing.Size(76, 20)
        Me.txtQR_left.TabIndex = 5
        Me.txtQR_left.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQR_left
        '
        Me.lblQR_left.AutoSize = True
        Me.lblQR_left.Location = New System.Drawing.Point(15, 72)
        Me.lblQR_left.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQR_left.Name = "lblQR_left"
        Me.lblQR_left.Size = New System.Drawing.Size(78, 10)
        Me.lblQR_left.TabIndex = 4
        Me.lblQR_left.Text = "Posición Horizontal"
        '
        'txtQR_alto
        '
        Me.txtQR_alto.Location = New System.Drawing.Point(118, 46)
        Me.txtQR_alto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQR_alto.MaxLength = 4
        Me.txtQR_alto.Name = "txtQR_alto"
        Me.txtQR_alto.Size = New System.Drawing.Size(76, 20)
        Me.txtQR_alto.TabIndex = 3
        Me.txtQR_alto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQR_alto
        '
        Me.lblQR_alto.AutoSize = True
        Me.lblQR_alto.Location = New System.Drawing.Point(15, 49)
        Me.lblQR_alto.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQR_alto.Name = "lblQR_alto"
        Me.lblQR_alto.Size = New System.Drawing.Size(25, 13)
        Me.lblQR_alto.TabIndex = 2
        Me.lblQR_alto.Text = "Alto"
        '
        'txtQR_ancho
        '
        Me.txtQR_ancho.Location = New System.Drawing.Point(118, 24)
        Me.txtQR_ancho.Margin = New System.Windows.Forms.Padding(2)
        Me.txtQR_ancho.MaxLength = 4
        Me.txtQR_ancho.Name = "txtQR_ancho"
        Me.txtQR_ancho.Size = New System.Drawing.Size(76, 20)
        Me.txtQR_ancho.TabIndex = 1
        Me.txtQR_ancho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblQR_ancho
        '
        Me.lblQR_ancho.AutoSize = True
        Me.lblQR_ancho.Location = New System.Drawing.Point(15, 26)
        Me.lblQR_ancho.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblQR_ancho.Name = "lblQR_ancho"
        Me.lblQR_ancho.Size = New System.Drawing.Size(38, 13)
        Me.lblQR_ancho.TabIndex = 0
        Me.lblQR_ancho.Text = "Ancho"
        '
        'mcrPosicion_horizontal
        '
        Me.mcrPosicion_horizontal.BackColor = System.Drawing.SystemColors.Control
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_der_libre)
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_izq_libre)
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_libre)
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_der_fijo)
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_izq_fijo)
        Me.mcrPosicion_horizontal.Controls.Add(Me.optHorizontal_centrado)
        Me.mcrPosicion_horizontal.Location = New System.Drawing.Point(20, 180)
        Me.mcrPosicion_horizontal.Margin = New System.Windows.Forms.Padding(2)
        Me.mcrPosicion_horizontal.Name = "mcrPosicion_horizontal"
        Me.mcrPosicion_horizontal.Padding = New System.Windows.Forms.Padding(2)
        Me.mcrPosicion_horizontal.Size = New System.Drawing.Size(219, 158)
        Me.mcrPosicion_horizontal.TabIndex = 3
        Me.mcrPosicion_horizontal.TabStop = False
        Me.mcrPosicion_horizontal.Text = "Posición Horizonal"
        '
        'optHorizontal_der_libre
        '
        Me.optHorizontal_der_libre.AutoSize = True
        Me.optHorizontal_der_libre.Location = New System.Drawing.Point(16, 108)
        Me.optHorizontal_der_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_der_libre.Name = "optHorizontal_der_libre"
        Me.optHorizontal_der_libre.Size = New System.Drawing.Size(150, 17)
        Me.optHorizontal_der_libre.TabIndex = 4
        Me.optHorizontal_der_libre.Text = "Alineado a la derecha libre"
        Me.optHorizontal_der_libre.UseVisualStyleBackColor = True
        '
        'optHorizontal_izq_libre
        '
        Me.optHorizontal_izq_libre.AutoSize = True
        Me.optHorizontal_izq_libre.Location = New System.Drawing.Point(16, 66)
        Me.optHorizontal_izq_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_izq_libre.Name = "optHorizontal_izq_libre"
        Me.optHorizontal_izq_libre.Size = New System.Drawing.Size(153, 17)
        Me.optHorizontal_izq_libre.TabIndex = 2
        Me.optHorizontal_izq_libre.Text = "Alineado a la izquierda libre"
        Me.optHorizontal_izq_libre.UseVisualStyleBackColor = True
        '
        'optHorizontal_libre
        '
        Me.optHorizontal_libre.AutoSize = True
        Me.optHorizontal_libre.Location = New System.Drawing.Point(16, 129)
        Me.optHorizontal_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_libre.Name = "optHorizontal_libre"
        Me.optHorizontal_libre.Size = New System.Drawing.Size(87, 17)
        Me.optHorizontal_libre.TabIndex = 5
        Me.optHorizontal_libre.Text = "Posición libre"
        Me.optHorizontal_libre.UseVisualStyleBackColor = True
        '
        'optHorizontal_der_fijo
        '
        Me.optHorizontal_der_fijo.AutoSize = True
        Me.optHorizontal_der_fijo.Location = New System.Drawing.Point(16, 87)
        Me.optHorizontal_der_fijo.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_der_fijo.Name = "optHorizontal_der_fijo"
        Me.optHorizontal_der_fijo.Size = New System.Drawing.Size(144, 17)
        Me.optHorizontal_der_fijo.TabIndex = 3
        Me.optHorizontal_der_fijo.Text = "Alineado a la derecha fijo"
        Me.optHorizontal_der_fijo.UseVisualStyleBackColor = True
        '
        'optHorizontal_izq_fijo
        '
        Me.optHorizontal_izq_fijo.AutoSize = True
        Me.optHorizontal_izq_fijo.Location = New System.Drawing.Point(16, 45)
        Me.optHorizontal_izq_fijo.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_izq_fijo.Name = "optHorizontal_izq_fijo"
        Me.optHorizontal_izq_fijo.Size = New System.Drawing.Size(147, 17)
        Me.optHorizontal_izq_fijo.TabIndex = 1
        Me.optHorizontal_izq_fijo.Text = "Alineado a la izquierda fijo"
        Me.optHorizontal_izq_fijo.UseVisualStyleBackColor = True
        '
        'optHorizontal_centrado
        '
        Me.optHorizontal_centrado.AutoSize = True
        Me.optHorizontal_centrado.Checked = True
        Me.optHorizontal_centrado.Location = New System.Drawing.Point(16, 24)
        Me.optHorizontal_centrado.Margin = New System.Windows.Forms.Padding(2)
        Me.optHorizontal_centrado.Name = "optHorizontal_centrado"
        Me.optHorizontal_centrado.Size = New System.Drawing.Size(68, 17)
        Me.optHorizontal_centrado.TabIndex = 0
        Me.optHorizontal_centrado.TabStop = True
        Me.optHorizontal_centrado.Text = "Centrado"
        Me.optHorizontal_centrado.UseVisualStyleBackColor = True
        '
        'mcrPosicion_vertical
        '
        Me.mcrPosicion_vertical.BackColor = System.Drawing.SystemColors.Control
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_inf_libre)
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_sup_libre)
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_libre)
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_inf_fijo)
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_sup_fijo)
        Me.mcrPosicion_vertical.Controls.Add(Me.optVertical_centrado)
        Me.mcrPosicion_vertical.Location = New System.Drawing.Point(268, 180)
        Me.mcrPosicion_vertical.Margin = New System.Windows.Forms.Padding(2)
        Me.mcrPosicion_vertical.Name = "mcrPosicion_vertical"
        Me.mcrPosicion_vertical.Padding = New System.Windows.Forms.Padding(2)
        Me.mcrPosicion_vertical.Size = New System.Drawing.Size(219, 158)
        Me.mcrPosicion_vertical.TabIndex = 4
        Me.mcrPosicion_vertical.TabStop = False
        Me.mcrPosicion_vertical.Text = "Posición Vertical"
        '
        'optVertical_inf_libre
        '
        Me.optVertical_inf_libre.AutoSize = True
        Me.optVertical_inf_libre.Location = New System.Drawing.Point(16, 108)
        Me.optVertical_inf_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_inf_libre.Name = "optVertical_inf_libre"
        Me.optVertical_inf_libre.Size = New System.Drawing.Size(160, 17)
        Me.optVertical_inf_libre.TabIndex = 4
        Me.optVertical_inf_libre.Text = "Alineado margen inferior libre"
        Me.optVertical_inf_libre.UseVisualStyleBackColor = True
        '
        'optVertical_sup_libre
        '
        Me.optVertical_sup_libre.AutoSize = True
        Me.optVertical_sup_libre.Location = New System.Drawing.Point(16, 66)
        Me.optVertical_sup_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_sup_libre.Name = "optVertical_sup_libre"
        Me.optVertical_sup_libre.Size = New System.Drawing.Size(166, 17)
        Me.optVertical_sup_libre.TabIndex = 2
        Me.optVertical_sup_libre.Text = "Alineado margen superior libre"
        Me.optVertical_sup_libre.UseVisualStyleBackColor = True
        '
        'optVertical_libre
        '
        Me.optVertical_libre.AutoSize = True
        Me.optVertical_libre.Location = New System.Drawing.Point(16, 129)
        Me.optVertical_libre.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_libre.Name = "optVertical_libre"
        Me.optVertical_libre.Size = New System.Drawing.Size(87, 17)
        Me.optVertical_libre.TabIndex = 5
        Me.optVertical_libre.Text = "Posición libre"
        Me.optVertical_libre.UseVisualStyleBackColor = True
        '
        'optVertical_inf_fijo
        '
        Me.optVertical_inf_fijo.AutoSize = True
        Me.optVertical_inf_fijo.Location = New System.Drawing.Point(16, 87)
        Me.optVertical_inf_fijo.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_inf_fijo.Name = "optVertical_inf_fijo"
        Me.optVertical_inf_fijo.Size = New System.Drawing.Size(154, 17)
        Me.optVertical_inf_fijo.TabIndex = 3
        Me.optVertical_inf_fijo.Text = "Alineado margen inferior fijo"
        Me.optVertical_inf_fijo.UseVisualStyleBackColor = True
        '
        'optVertical_sup_fijo
        '
        Me.optVertical_sup_fijo.AutoSize = True
        Me.optVertical_sup_fijo.Location = New System.Drawing.Point(16, 46)
        Me.optVertical_sup_fijo.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_sup_fijo.Name = "optVertical_sup_fijo"
        Me.optVertical_sup_fijo.Size = New System.Drawing.Size(160, 17)
        Me.optVertical_sup_fijo.TabIndex = 1
        Me.optVertical_sup_fijo.Text = "Alineado margen superior fijo"
        Me.optVertical_sup_fijo.UseVisualStyleBackColor = True
        '
        'optVertical_centrado
        '
        Me.optVertical_centrado.AutoSize = True
        Me.optVertical_centrado.Checked = True
        Me.optVertical_centrado.Location = New System.Drawing.Point(16, 24)
        Me.optVertical_centrado.Margin = New System.Windows.Forms.Padding(2)
        Me.optVertical_centrado.Name = "optVertical_centrado"
        Me.optVertical_centrado.Size = New System.Drawing.Size(68, 17)
        Me.optVertical_centrado.TabIndex = 0
        Me.optVertical_centrado.TabStop = True
        Me.optVertical_centrado.Text = "Centrado"
        Me.optVertical_centrado.UseVisualStyleBackColor = True
        '
        'btnAceptar
        '
        Me.btnAceptar.Location = New System.Drawing.Point(559, 40)
        Me.btnAceptar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(88, 25)
        Me.btnAceptar.TabIndex = 5
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(559, 82)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(88, 25)
        Me.btnCancelar.TabIndex = 6
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnPredefinido
        '
        Me.btnPredefinido.Location = New System.Drawing.Point(559, 125)
        Me.btnPredefinido.Margin = New System.Windows.Forms.Padding(2)
        Me.btnPredefinido.Name = "btnPredefinido"
        Me.btnPredefinido.Size = New System.Drawing.Size(88, 25)
        Me.btnPredefinido.TabIndex = 7
        Me.btnPredefinido.Text = "Predefinido"
        Me.btnPredefinido.UseVisualStyleBackColor = True
        '
        'mcrMuestra
        '
        Me.mcrMuestra.BackColor = System.Drawing.SystemColors.Control
        Me.mcrMuestra.Controls.Add(Me.btnMuestra)
        Me.mcrMuestra.Controls.Add(Me.txtMuestra)
        Me.mcrMuestra.Controls.Add(Me.lnkMuestra_seleccionar)
        Me.mcrMuestra.Location = New System.Drawing.Point(506, 180)
        Me.mcrMuestra.Name = "mcrMuestra"
        Me.mcrMuestra.Size = New System.Drawing.Size(200, 158)
        Me.mcrMuestra.TabIndex = 13
        Me.mcrMuestra.TabStop = False
        Me.mcrMuestra.Text = "Visualizar muestra"
        '
        'lnkMuestra_seleccionar
        '
        Me.lnkMuestra_seleccionar.AutoSize = True
        Me.lnkMuestra_seleccionar.Location = New System.Drawing.Point(16, 24)
        Me.lnkMuestra_seleccionar.Name = "lnkMuestra_seleccionar"
        Me.lnkMuestra_seleccionar.Size = New System.Drawing.Size(101, 13)
        Me.lnkMuestra_seleccionar.TabIndex = 1
        Me.lnkMuestra_seleccionar.TabStop = True
        Me.lnkMuestra_seleccionar.Text = "Seleccionar archivo"
        '
        'txtMuestra
        '
        Me.txtMuestra.Location = New System.Drawing.Point(19, 46)
        Me.txtMuestra.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMuestra.MaxLength = 0
        Me.txtMuestra.Name = "txtMuestra"
        Me.txtMuestra.ReadOnly = True
        Me.txtMuestra.Size = New System.Drawing.Size(166, 20)
        Me.txtMuestra.TabIndex = 2
        '
        'btnMuestra
        '
        Me.btnMuestra.Enabled = False
        Me.btnMuestra.Location = New System.Drawing.Point(53, 87)
        Me.btnMuestra.Margin = New System.Windows.Forms.Padding(2)
        Me.btnMuestra.Name = "btnMuestra"
        Me.btnMuestra.Size = New System.Drawing.Size(88, 25)
        Me.btnMuestra.TabIndex = 6
        Me.btnMuestra.Text = "Ver Muestra"
        Me.btnMuestra.UseVisualStyleBackColor = True
        '
        'Dialogo_open
        '
        Me.Dialogo_open.FileName = "OpenFileDialog1"
        '
        'picQR
        '
        Me.picQR.Image = CType(resources.GetObject("picQR.Image"), System.Drawing.Image)
        Me.picQR.Location = New System.Drawing.Point(651, 36)
        Me.picQR.Margin = New System.Windows.Forms.Padding(2)
        Me.picQR.Name = "picQR"
        Me.picQR.Size = New System.Drawing.Size(84, 72)
        Me.picQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picQR.TabIndex = 14
        Me.picQR.TabStop = False
        Me.picQR.Visible = False
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(728, 359)
        Me.Controls.Add(Me.picQR)
        Me.Controls.Add(Me.mcrMuestra)
        Me.Controls.Add(Me.btnPredefinido)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.mcrPosicion_vertical)
        Me.Controls.Add(Me.mcrPosicion_horizontal)
        Me.Controls.Add(Me.mcrImagen)
        Me.Controls.Add(Me.mcrConexion)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración"
        Me.mcrConexion.ResumeLayout(False)
        Me.mcrConexion.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.mcrImagen.ResumeLayout(False)
        Me.mcrImagen.PerformLayout()
        Me.mcrPosicion_horizontal.ResumeLayout(False)
        Me.mcrPosicion_horizontal.PerformLayout()
        Me.mcrPosicion_vertical.ResumeLayout(False)
        Me.mcrPosicion_vertical.PerformLayout()
        Me.mcrMuestra.ResumeLayout(False)
        Me.mcrMuestra.PerformLayout()
        CType(Me.picQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mcrConexion As GroupBox
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents mnuArchivo As ToolStripMenuItem
    Friend WithEvents mnuArchivo_aceptar As ToolStripMenuItem
    Friend WithEvents mnuArchivo_cancelar As ToolStripMenuItem
    Friend WithEvents txtConexion_password As TextBox
    Friend WithEvents lblConexion_password As Label
    Friend WithEvents txtConexion_usuario As TextBox
    Friend WithEvents lblConexion_usuario As Label
    Friend WithEvents mcrImagen As GroupBox
    Friend WithEvents txtQR_top As TextBox
    Friend WithEvents lblQR_top As Label
    Friend WithEvents txtQR_left As TextBox
    Friend WithEvents lblQR_left As Label
    Friend WithEvents txtQR_alto As TextBox
    Friend WithEvents lblQR_alto As Label
    Friend WithEvents txtQR_ancho As TextBox
    Friend WithEvents lblQR_ancho As Label
    Friend WithEvents mcrPosicion_horizontal As GroupBox
    Friend WithEvents optHorizontal_centrado As RadioButton
    Friend WithEvents optHorizontal_libre As RadioButton
    Friend WithEvents optHorizontal_der_fijo As RadioButton
    Friend WithEvents optHorizontal_izq_fijo As RadioButton
    Friend WithEvents mcrPosicion_vertical As GroupBox
    Friend WithEvents optVertical_libre As RadioButton
    Friend WithEvents optVertical_inf_fijo As RadioButton
    Friend WithEvents optVertical_sup_fijo As RadioButton
    Friend WithEvents optVertical_centrado As RadioButton
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents btnPredefinido As Button
    Friend WithEvents optHorizontal_der_libre As RadioButton
    Friend WithEvents optHorizontal_izq_libre As RadioButton
    Friend WithEvents optVertical_inf_libre As RadioButton
    Friend WithEvents optVertical_sup_libre As RadioButton
    Friend WithEvents mcrMuestra As GroupBox
    Friend WithEvents lnkMuestra_seleccionar As LinkLabel
    Friend WithEvents btnMuestra As Button
    Friend WithEvents txtMuestra As TextBox
    Friend WithEvents Dialogo_open As OpenFileDialog
    Friend WithEvents picQR As PictureBox
End Class
