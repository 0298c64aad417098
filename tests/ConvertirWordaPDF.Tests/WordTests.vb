Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing

Public Class WordTests
    ''' <summary>
    ''' English Metric Units per point (914,400 per inch divided by 72 points), the unit that OOXML
    ''' drawing extents and offsets use.
    ''' </summary>
    Private Const EMU As Long = 12700
    ' muestra.docx: A4 (595.3 x 841.9 pt) with margins of 56.7 pt, so the space inside them is 481.9 x 728.5 pt.

    Private Shared Function Anexa(ByVal horizontal As Tipo_orientacion_horizontal, ByVal vertical As Tipo_orientacion_vertical) As DW.Anchor
        ' Inserts the QR into a fresh copy of the sample at 80 x 60 pt, left 30, top 40, with the
        ' given placement, and returns the resulting anchor; the insertion must report success.
        Dim archivo As String = Copia_muestra()
        Using W_img As New clsWord_imagen
            W_img.Path_archivo_QR_insercion = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos", "qr.png")
            W_img.Path_archivo_origen_word_insercion = archivo
            W_img.Config_imagen_ancho_insercion = 80
            W_img.Config_imagen_alto_insercion = 60
            W_img.Config_imagen_left_insercion = 30
            W_img.Config_imagen_top_insercion = 40
            W_img.Indice_posicion_horizontal_insercion = horizontal
            W_img.Indice_posicion_vertical_insercion = vertical
            Assert.True(W_img.Anexa_imagen_archivo_word(False))
        End Using
        Return Anclaje(archivo)
    End Function

    Private Shared Sub Verifica(ByVal posicion As DocumentFormat.OpenXml.OpenXmlElement, ByVal relativo As String, ByVal esperado As String)
        ' relativeFrom tells whether offsets are measured from the margin or from the page, and
        ' the first child holds either an align keyword or a numeric offset in EMU.
        Assert.Equal(relativo, posicion.GetAttribute("relativeFrom", "").Value)
        Assert.Equal(esperado, posicion.FirstChild.InnerText)
    End Sub

    <Fact>
    Public Sub Anexa_guarda_la_imagen_con_su_tamano_y_lugar()
        ' Fixed and centred placements become align keywords relative to the margin, while the
        ' extent is the size in points times 12700.
        Dim a As DW.Anchor = Anexa(Tipo_orientacion_horizontal.Centrado, Tipo_orientacion_vertical.Centrado)
        Assert.Equal(80 * EMU, a.Extent.Cx.Value)
        Assert.Equal(60 * EMU, a.Extent.Cy.Value)
        Verifica(a.HorizontalPosition, "margin", "center")
        Verifica(a.VerticalPosition, "margin", "center")

        a = Anexa(Tipo_orientacion_horizontal.Alineado_der_fijo, Tipo_orientacion_vertical.Margen_sup_fijo)
        Verifica(a.HorizontalPosition, "margin", "right")
        Verifica(a.VerticalPosition, "margin", "top")

        a = Anexa(Tipo_orientacion_horizontal.Alineado_izq_libre, Tipo_orientacion_vertical.Margen_inf_libre)
        Verifica(a.HorizontalPosition, "margin", CStr(30 * EMU))
        ' Free bottom measures down from the top margin so that the image ends 40 pt above the
        ' bottom margin: 728.5 - 40 - 60 = 628.5 pt, which is 7,981,950 EMU.
        Verifica(a.VerticalPosition, "margin", CStr(CLng((728.5F - 40 - 60) * EMU)))

        a = Anexa(Tipo_orientacion_horizontal.Alineado_der_libre, Tipo_orientacion_vertical.Margen_sup_libre)
        ' Free right works the same way across the page: 481.9 - 30 - 80 = 371.9 pt, about
        ' 4,723,130 EMU, while free left and free top use the raw offsets.
        Verifica(a.HorizontalPosition, "margin", CStr(CLng((481.9F - 30 - 80) * EMU)))
        Verifica(a.VerticalPosition, "margin", CStr(40 * EMU))

        ' Fully free placement switches to offsets relative to the page, with left and top
        ' unchanged.
        a = Anexa(Tipo_orientacion_horizontal.Libre, Tipo_orientacion_vertical.Libre)
        Verifica(a.HorizontalPosition, "page", CStr(30 * EMU))
        Verifica(a.VerticalPosition, "page", CStr(40 * EMU))
    End Sub

    ''' <summary>
    ''' Saves 90 x 70, left 15, top 25 through the dialog, loads them with Carga_configuracion, and
    ''' checks that 15 lands on the horizontal axis and 25 on the vertical one.
    ''' </summary>
    <Fact>
    Public Sub Configuracion_guardada_llega_al_anclaje_sin_cruzar_left_y_top()
        Using frm As New frmConfiguracion, c As New Contestador
            frm.Show()
            ConfiguracionTests.Llenar(frm) ' 90 x 70, left 15, top 25
            frm.optHorizontal_libre.Checked = True
            frm.optVertical_libre.Checked = True
            frm.btnAceptar.PerformClick()
        End Using
        Dim archivo As String = Copia_muestra()
        Using W_img As New clsWord_imagen
            W_img.Path_archivo_QR_insercion = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos", "qr.png")
            W_img.Path_archivo_origen_word_insercion = archivo
            W_img.Carga_configuracion()
            W_img.Anexa_imagen_archivo_word(False)
        End Using
        Dim a As DW.Anchor = Anclaje(archivo)
        Assert.Equal(90 * EMU, a.Extent.Cx.Value)
        Assert.Equal(70 * EMU, a.Extent.Cy.Value)
        Verifica(a.HorizontalPosition, "page", CStr(15 * EMU))
        Verifica(a.VerticalPosition, "page", CStr(25 * EMU))
    End Sub

    <Fact>
    Public Sub Ver_muestra_no_cambia_el_archivo_de_muestra()
        Dim archivo As String = Copia_muestra()
        ' Comparing the raw bytes before and after proves that the preview leaves the chosen file
        ' unchanged.
        Dim antes As Byte() = IO.File.ReadAllBytes(archivo)
        Using frm As New frmConfiguracion, c As New Contestador(archivo)
            frm.Path_directory_codigo = IO.Path.GetTempPath()
            frm.Show()
            ' The link's handler is private, so it is invoked by name with the link's first Link.
            Invocar(frm, "lnkMuestra_seleccionar_LinkClicked", frm.lnkMuestra_seleccionar, New LinkLabelLinkClickedEventArgs(frm.lnkMuestra_seleccionar.Links(0)))
            Assert.Equal("muestra.docx", frm.txtMuestra.Text)
            frm.btnMuestra.PerformClick()
            Assert.Empty(c.Mensajes)
        End Using
        Assert.Equal(antes, IO.File.ReadAllBytes(archivo))
    End Sub

    <Fact>
    Public Sub Anexa_falla_con_un_archivo_que_no_existe()
        Using W_img As New clsWord_imagen
            W_img.Path_archivo_QR_insercion = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos", "qr.png")
            W_img.Path_archivo_origen_word_insercion = IO.Path.Combine(IO.Path.GetTempPath(), "no_existe.docx")
            ' A missing source file surfaces as an exception rather than as a False result.
            Assert.ThrowsAny(Of Exception)(Function() W_img.Anexa_imagen_archivo_word(False))
        End Using
    End Sub
End Class
