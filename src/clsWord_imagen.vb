' Places a picture into an existing Word document as a floating shape, using a size and position
' read from stored settings or set by the caller. Carga_configuracion fills the size, offset and
' alignment fields from settings, and the write-only properties can set the same fields and the
' two file paths. Anexa_imagen_archivo_word then reads all of them in one pass. Nothing in the
' class fills the two paths, so they must be set before that call. No Word object outlives a call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Word = Microsoft.Office.Interop.Word

Public Class clsWord_imagen
    Implements IDisposable

    'Variables locales.
    Private Path_grafico_QR As String = ""
    ''' <summary>
    ''' Resolved to a full path with FileInfo before Word opens it, so a relative path is taken from
    ''' the process's current directory.
    ''' </summary>
    Private Path_archivo_origen_word As String = ""

    'Configuracion
    Private Config_imagen_ancho As Int16 = 0
    Private Config_imagen_alto As Int16 = 0
    ''' <summary>
    ''' Top and left matter only in the libre and Libre cases, as a distance in points from the
    ''' chosen margin or, for Libre, from the page edge.
    ''' </summary>
    Private Config_imagen_top As Int16 = 0
    Private Config_imagen_left As Int16 = 0

    ''' <summary>
    ''' Until Carga_configuracion runs, both alignments are Centrado; that method's own default for
    ''' vertical is Margen_inf_fijo instead.
    ''' </summary>
    Private Indice_posicion_horizontal As Tipo_orientacion_horizontal = Tipo_orientacion_horizontal.Centrado
    Private Indice_posicion_vertical As Tipo_orientacion_vertical = Tipo_orientacion_vertical.Centrado

#Region "Propiedades"
    Public WriteOnly Property Path_archivo_QR_insercion() As String
        Set(value As String)
            Path_grafico_QR = value
        End Set
    End Property

    Public WriteOnly Property Path_archivo_origen_word_insercion() As String
        Set(value As String)
            Path_archivo_origen_word = value
        End Set
    End Property

    Public WriteOnly Property Config_imagen_ancho_insercion() As Int16
        Set(value As Int16)
            Config_imagen_ancho = value
        End Set
    End Property

    Public WriteOnly Property Config_imagen_alto_insercion() As Int16
        Set(value As Int16)
            Config_imagen_alto = value
        End Set
    End Property

    Public WriteOnly Property Config_imagen_top_insercion() As Int16
        Set(value As Int16)
            Config_imagen_top = value
        End Set
    End Property

    Public WriteOnly Property Config_imagen_left_insercion() As Int16
        Set(value As Int16)
            Config_imagen_left = value
        End Set
    End Property

    ''' <summary>
    ''' Option Strict Off lets any Byte into the enum field unchecked, so a value beyond Libre is
    ''' kept and later falls to the Case Else offset from the margin.
    ''' </summary>
    Public WriteOnly Property Indice_posicion_horizontal_insercion() As Byte
        Set(value As Byte)
            Indice_posicion_horizontal = value
        End Set
    End Property

    Public WriteOnly Property Indice_posicion_vertical_insercion() As Byte
        Set(value As Byte)
            Indice_posicion_vertical = value
        End Set
    End Property
#End Region

#Region "Metodos publicos."

    ''' <summary>
    ''' Each setting comes back as a string, or the given default when absent, and goes through
    ''' CShort or CByte, so non-numeric text throws InvalidCastException and an out-of-range number
    ''' throws OverflowException, with the fields read before it already changed.
    ''' </summary>
    Public Sub Carga_configuracion()
        'Lee la configuración de la imagen, la parte del código QR.
        Config_imagen_ancho = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen ancho", "80"))
        Config_imagen_alto = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen alto", "80"))
        Config_imagen_top = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen top", "100"))
        Config_imagen_left = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen left", "100"))

        ' The stored index is the enum's numeric value, e.g. "3" for horizontal means
        ' Alineado_der_fijo.
        Indice_posicion_horizontal = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion horizontal", CStr(Tipo_orientacion_horizontal.Centrado)))
        Indice_posicion_vertical = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion vertical", CStr(Tipo_orientacion_vertical.Margen_inf_fijo)))
    End Sub

    ''' <summary>
    ''' Opens the Word file in a new, hidden Word and adds the QR picture as a floating shape, sized and
    ''' placed by the configuration, in points. A "libre" offset is counted in from its own margin, and
    ''' Libre from the page's edges. False saves the file in place and quits Word; True shows the
    ''' document in Word without saving it, so the sample file on disk stays unchanged.
    ''' </summary>
    Public Function Anexa_imagen_archivo_word(ByVal Flag_muestra As Boolean) As Boolean
        ' A new Word instance on each call; it is quit after saving or on failure, but left
        ' running and visible in sample mode.
        Dim objApp As New Word.Application
        objApp.Visible = False
        Try
            Dim objdoc As Word.Document = objApp.Documents.Open(FileName:=(New IO.FileInfo(Path_archivo_origen_word)).FullName)
            ' Only the libre right and bottom cases use the usable width and height.
            Dim Ancho_util As Single = objdoc.PageSetup.PageWidth - objdoc.PageSetup.LeftMargin - objdoc.PageSetup.RightMargin
            Dim Alto_util As Single = objdoc.PageSetup.PageHeight - objdoc.PageSetup.TopMargin - objdoc.PageSetup.BottomMargin
            Dim objShape As Word.Shape = objdoc.Shapes.AddPicture(FileName:=Path_grafico_QR)
            ' With the ratio locked, setting Height would rescale the width set just before;
            ' unlocked, both configured values apply as given.
            objShape.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoFalse
            objShape.Width = Config_imagen_ancho
            objShape.Height = Config_imagen_alto
            ' Only Libre measures from the page edge; every other case, fixed alignments and
            ' Centrado included, is placed relative to the margins.
            If Indice_posicion_horizontal = Tipo_orientacion_horizontal.Libre Then
                objShape.RelativeHorizontalPosition = Word.WdRelativeHorizontalPosition.wdRelativeHorizontalPositionPage
            Else
                objShape.RelativeHorizontalPosition = Word.WdRelativeHorizontalPosition.wdRelativeHorizontalPositionMargin
            End If
            If Indice_posicion_vertical = Tipo_orientacion_vertical.Libre Then
                objShape.RelativeVerticalPosition = Word.WdRelativeVerticalPosition.wdRelativeVerticalPositionPage
            Else
                objShape.RelativeVerticalPosition = Word.WdRelativeVerticalPosition.wdRelativeVerticalPositionMargin
            End If
            Select Case Indice_posicion_horizontal
                Case Tipo_orientacion_horizontal.Centrado
                    ' Word reads these WdShapePosition constants in Left and Top as alignments,
                    ' not as point offsets.
                    objShape.Left = Word.WdShapePosition.wdShapeCenter
                Case Tipo_orientacion_horizontal.Alineado_izq_fijo
                    objShape.Left = Word.WdShapePosition.wdShapeLeft
                Case Tipo_orientacion_horizontal.Alineado_der_fijo
                    objShape.Left = Word.WdShapePosition.wdShapeRight
                Case Tipo_orientacion_horizontal.Alineado_der_libre
                    ' Mirrors the left offset from the right margin: with a 612-point page and
                    ' 72-point margins Ancho_util is 468, so offset 100 and width 80 give Left
                    ' 288, leaving 100 points between the picture and the right margin.
                    objShape.Left = Ancho_util - Config_imagen_left - Config_imagen_ancho
                Case Else ' Alineado_izq_libre y Libre
                    objShape.Left = Config_imagen_left
            End Select
            Select Case Indice_posicion_vertical
                Case Tipo_orientacion_vertical.Centrado
                    objShape.Top = Word.WdShapePosition.wdShapeCenter
                Case Tipo_orientacion_vertical.Margen_sup_fijo
                    objShape.Top = Word.WdShapePosition.wdShapeTop
                Case Tipo_orientacion_vertical.Margen_inf_fijo
                    objShape.Top = Word.WdShapePosition.wdShapeBottom
                Case Tipo_orientacion_vertical.Margen_inf_libre
                    objShape.Top = Alto_util - Config_imagen_top - Config_imagen_alto
                Case Else ' Margen_sup_libre y Libre
                    objShape.Top = Config_imagen_top
            End Select
            If Flag_muestra Then
                objApp.Visible = True
            Else
                objdoc.Save()
                objdoc.Close()
                objApp.Quit()
            End If
        Catch
            ' Discards changes and rethrows the original error, so True is the only value this
            ' method ever returns.
            objApp.Quit(SaveChanges:=False)
            Throw
        End Try
        Return True
    End Function

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Para detectar llamadas redundantes.
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only records the call, because the class holds no Word objects in fields.
        If Not Me.disposedValue Then
            Me.disposedValue = True
        End If
    End Sub
    ' Visual Basic agrega este código para implementar correctamente el modelo descartable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' No cambiar este código. Ponga el código de limpieza en Dispose(si se libera).
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
