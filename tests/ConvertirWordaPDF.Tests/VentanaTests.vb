''' <summary>
''' Drives the main window's buttons and menu items and checks what each one leaves on screen or in
''' storage. A Contestador given a copied sample path answers the Word file dialog with that file,
''' and one given nothing answers without a file.
''' </summary>
Public Class VentanaTests
    <Fact>
    Public Sub Seleccionar_archivo_Word_muestra_el_nombre_y_habilita_generar()
        Dim frm As frmInicio = Form_inicio()
        Using c As New Contestador(Copia_muestra())
            frm.btnSeleccionar_archivo_word.PerformClick()
        End Using
        Assert.Equal("muestra.docx", frm.txtArchivo_word.Text)
        Assert.True(frm.btnGenerar_PDF.Enabled)
        ' A dialog closed without a file clears the name and disables Generar again.
        Using c As New Contestador
            frm.btnSeleccionar_archivo_word.PerformClick()
        End Using
        Assert.Equal("", frm.txtArchivo_word.Text)
        Assert.False(frm.btnGenerar_PDF.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Directorio_origen_se_guarda_y_abre_el_dialogo_de_Word_ahi()
        Dim frm As frmInicio = Form_inicio()
        ' The folder chosen from the menu is stored under Directorio, Origen Word, and becomes the
        ' Word dialog's starting folder.
        Dim carpeta As String = Elegir_directorio(frm.mnuArchivo_directorio_word)
        Using c As New Contestador
            frm.btnSeleccionar_archivo_word.PerformClick()
        End Using
        Assert.Equal(carpeta, Leer("Directorio", "Origen Word"))
        Assert.Equal(carpeta, frm.Dialogo_open.InitialDirectory)
        frm.Close()
        ' The stored folder is cleared before the folder is deleted, because InicioTests and later
        ' runs read that key.
        Poner("Directorio", "Origen Word", "")
        IO.Directory.Delete(carpeta, True)
    End Sub

    <Fact>
    Public Sub Limpiar_borra_los_datos_y_permite_elegir_otro_archivo()
        Dim frm As frmInicio = Form_inicio()
        Using c As New Contestador(Copia_muestra())
            frm.btnSeleccionar_archivo_word.PerformClick()
        End Using
        frm.txtSolicitud_nombre.Text = "Juan"
        frm.txtSolicitud_folio.Text = "F-1"
        frm.txtArchivo_PDF.Text = "muestra.pdf"
        ' The button is disabled by hand, so the check below proves that Limpiar enables it again.
        frm.btnSeleccionar_archivo_word.Enabled = False
        frm.btnLimpiar.PerformClick()
        Assert.Equal({"", "", "", ""}, {frm.txtArchivo_word.Text, frm.txtArchivo_PDF.Text, frm.txtSolicitud_nombre.Text, frm.txtSolicitud_folio.Text})
        Assert.True(frm.btnSeleccionar_archivo_word.Enabled)
        Assert.False(frm.btnGenerar_PDF.Enabled)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Salir_cierra_el_programa()
        Dim frm As frmInicio = Form_inicio()
        frm.btnSalir.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub Ejecutar_como_administrador_dice_que_ya_lo_es()
        Dim frm As frmInicio = Form_inicio()
        Using c As New Contestador
            frm.mnuArchivo_ejecutar_permiso_administrador.PerformClick()
            Assert.Equal({"Ya cuenta con permisos de administrador de Windows"}, c.Mensajes)
        End Using
        ' In this case the menu item only reports the permission level, and the window stays open.
        Assert.True(frm.Visible)
        frm.Close()
    End Sub
End Class
