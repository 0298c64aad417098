''' <summary>
''' Tests the settings dialog frmConfiguracion: Aceptar checks the fields, writes them to the
''' Configuracion section and makes the main window reload them, while a rejected value or Cancelar
''' leaves storage alone. Llenar supplies one valid set of values that the other tests start from
''' before they break or discard one piece. Tests that must prove nothing was saved first store the
''' sentinel user 'previo' with Poner and read it back with Leer at the end.
''' </summary>
Public Class ConfiguracionTests
    ''' <summary>
    ''' The user has surrounding spaces to check trimming, the QR is 90 x 70 at left 15, top 25, and
    ''' placement is free right and free top; WordTests reuses these values, so changing them
    ''' changes its expectations too.
    ''' </summary>
    Friend Shared Sub Llenar(ByVal frm As frmConfiguracion)
        frm.txtConexion_usuario.Text = " laboratorio "
        frm.txtConexion_password.Text = "clave"
        frm.txtQR_ancho.Text = "90"
        frm.txtQR_alto.Text = "70"
        frm.txtQR_left.Text = "15"
        frm.txtQR_top.Text = "25"
        frm.optHorizontal_der_libre.Checked = True
        frm.optVertical_sup_libre.Checked = True
    End Sub

    ''' <summary>
    ''' The dialog is opened from the main window's menu and is filled and accepted inside the
    ''' Contestador's Configurar callback, and no message may appear.
    ''' </summary>
    <Fact>
    Public Sub Aceptar_guarda_todo_y_la_ventana_principal_lo_recarga()
        Dim frm As frmInicio = Form_inicio()
        Using c As New Contestador
            c.Configurar = Sub(conf)
                               Llenar(conf)
                               conf.btnAceptar.PerformClick()
                           End Sub
            frm.mnuConfiguracion_abrir.PerformClick()
            Assert.Empty(c.Mensajes)
        End Using
        ' The spaces that Llenar put around the user name are trimmed before saving.
        Assert.Equal("laboratorio", Leer("Configuracion", "Usuario"))
        Assert.NotEqual("clave", Leer("Configuracion", "Password")) ' stored protected, not in plain text
        ' Option buttons are saved as indices, with free right stored as 4 and free top as 2.
        Assert.Equal({"90", "70", "15", "25", "4", "2"}, {Leer("Configuracion", "Imagen ancho"), Leer("Configuracion", "Imagen alto"), Leer("Configuracion", "Imagen left"), Leer("Configuracion", "Imagen top"), Leer("Configuracion", "Indice posicion horizontal"), Leer("Configuracion", "Indice posicion vertical")})
        ' The main window's private fields hold the plain password again and hold left 15 parsed
        ' to the Single 15.0.
        Assert.Equal("laboratorio", Privado(frm, "Config_usuario"))
        Assert.Equal("clave", Privado(frm, "Config_password"))
        Assert.Equal(15.0F, Privado(frm, "Config_imagen_left"))
        Assert.Equal(Tipo_orientacion_horizontal.Alineado_der_libre, Privado(frm, "Config_imagen_posicion_horizontal"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Aceptar_con_un_valor_invalido_avisa_enfoca_y_no_guarda()
        ' A whitespace-only user counts as missing, 7.5 fails the integer check, and 0 and -5 fail
        ' the greater-than-zero rule.
        Dim casos As New List(Of Tuple(Of Func(Of frmConfiguracion, TextBox), String, String)) From {
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtConexion_usuario, " ", "Falta especificar la clave del usuario"),
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtConexion_password, "", "Falta especificar la contraseña del usuario"),
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtQR_ancho, "", "Falta especificar el ancho de la imagen QR"),
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtQR_alto, "7.5", "La altura de la imagen QR no tiene formato numérico entero"),
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtQR_left, "0", "La posición izquierda de la imagen QR debe ser mayor a cero"),
            Tuple.Create(Of Func(Of frmConfiguracion, TextBox), String, String)(Function(f) f.txtQR_top, "-5", "La posición arriba de la imagen QR debe ser mayor a cero")}
        For Each caso In casos
            ' The sentinel is reset for each case, so a save by any case is caught.
            Poner("Configuracion", "Usuario", "previo")
            Using frm As New frmConfiguracion, c As New Contestador
                frm.Show()
                Llenar(frm)
                caso.Item1(frm).Text = caso.Item2
                frm.btnAceptar.PerformClick()
                ' Single requires the check to stop at exactly one warning.
                Esperar(Function() c.Mensajes.Count > 0)
                Assert.Equal(caso.Item3, c.Mensajes.Single())
                Assert.Same(caso.Item1(frm), frm.ActiveControl)
                Assert.False(frm.Flag_configuracion_actualizada)
            End Using
            Assert.Equal("previo", Leer("Configuracion", "Usuario"))
        Next
    End Sub

    ''' <summary>
    ''' Valid values followed by Cancelar must not be saved.
    ''' </summary>
    <Fact>
    Public Sub Cancelar_no_guarda()
        Poner("Configuracion", "Usuario", "previo")
        Using frm As New frmConfiguracion
            frm.Show()
            Llenar(frm)
            frm.btnCancelar.PerformClick()
            Assert.False(frm.Flag_configuracion_actualizada)
        End Using
        Assert.Equal("previo", Leer("Configuracion", "Usuario"))
    End Sub

    ''' <summary>
    ''' A stored vertical index of 5 selects the free vertical option, and Predefinido restores 80 x
    ''' 80 at 100, 100, centred and fixed to the bottom margin.
    ''' </summary>
    <Fact>
    Public Sub Al_abrir_muestra_lo_guardado_y_Predefinido_repone_los_valores()
        Poner("Configuracion", "Imagen ancho", "55")
        Poner("Configuracion", "Indice posicion horizontal", "4")
        Poner("Configuracion", "Indice posicion vertical", "5")
        Using frm As New frmConfiguracion
            frm.Show()
            Assert.Equal("55", frm.txtQR_ancho.Text)
            Assert.True(frm.optHorizontal_der_libre.Checked)
            Assert.True(frm.optVertical_libre.Checked)
            frm.btnPredefinido.PerformClick()
            Assert.Equal({"80", "80", "100", "100"}, {frm.txtQR_ancho.Text, frm.txtQR_alto.Text, frm.txtQR_left.Text, frm.txtQR_top.Text})
            Assert.True(frm.optHorizontal_centrado.Checked)
            Assert.True(frm.optVertical_inf_fijo.Checked)
        End Using
    End Sub
End Class
