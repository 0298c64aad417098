''' <summary>
''' Checks that the main window built by Form_inicio reads the Configuracion and Directorio sections
''' into private fields, which are read here through Privado. With the Configuracion key removed, it
''' falls back to right-fixed, bottom-fixed placement and a top of 100.
''' </summary>
Public Class InicioTests
    <Fact>
    Public Sub Inicio_carga_la_configuracion_del_registro()
        Poner("Configuracion", "Usuario", "usuario_inicio")
        Poner("Configuracion", "Imagen ancho", "123")
        Poner("Directorio", "Origen Word", IO.Path.GetTempPath())
        Dim frm As frmInicio = Form_inicio()
        Assert.Equal("Word - PDF", frm.Text)
        Assert.Equal("usuario_inicio", Privado(frm, "Config_usuario"))
        Assert.Equal(123.0F, Privado(frm, "Config_imagen_ancho"))
        Assert.Equal(IO.Path.GetTempPath(), Privado(frm, "Directorio_origen_archivo_word"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Sin_valores_guardados_toma_los_predefinidos()
        ' The second argument, False, keeps the deletion from throwing when the key is already
        ' absent.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & Nombre_aplicacion_global & "\Configuracion", False)
        Dim frm As frmInicio = Form_inicio()
        Assert.Equal(Tipo_orientacion_horizontal.Alineado_der_fijo, Privado(frm, "Config_imagen_posicion_horizontal"))
        Assert.Equal(Tipo_orientacion_vertical.Margen_inf_fijo, Privado(frm, "Config_imagen_posicion_vertical"))
        Assert.Equal(100.0F, Privado(frm, "Config_imagen_top"))
        frm.Close()
    End Sub
End Class
