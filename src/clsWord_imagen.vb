Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Holds the QR image path, the source document path, and the image size and position settings.
''' Values come either from the write-only properties or from Carga_configuracion.
''' </summary>
Public Class clsWord_imagen
    Implements IDisposable

    'Variables locales.
    Private Path_grafico_QR As String = ""
    Private Path_archivo_origen_word As String = ""

    'Configuracion
    Private Config_imagen_ancho As Int16 = 0
    ''' <summary>
    ''' Int16 limits sizes and offsets to -32768 through 32767.
    ''' </summary>
    Private Config_imagen_alto As Int16 = 0
    Private Config_imagen_top As Int16 = 0
    Private Config_imagen_left As Int16 = 0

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
    ''' The Byte is stored as the enum with no range check. Option Strict Off allows this implicit
    ''' conversion, so a value above 5 is kept as an unnamed enum value.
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
    ''' Overwrites any values already set through the properties. Missing registry entries fall back
    ''' to an 80 x 80 size, offsets of 100, horizontal Centrado and vertical Margen_inf_fijo, which
    ''' differs from the field default Centrado. A stored value that is not numeric, or is out of
    ''' range for Int16 or Byte, makes CShort or CByte throw.
    ''' </summary>
    Public Sub Carga_configuracion()
        'Lee la configuración de la imagen, la parte del código QR.
        Config_imagen_ancho = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen ancho", "80"))
        Config_imagen_alto = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen alto", "80"))
        Config_imagen_top = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen left", "100"))
        Config_imagen_left = CShort(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Imagen top", "100"))

        Indice_posicion_horizontal = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion horizontal", CStr(Tipo_orientacion_horizontal.Centrado)))
        Indice_posicion_vertical = CByte(jsHkey.ObtenerSetting(Nombre_aplicacion_global, "Configuracion", "Indice posicion vertical", CStr(Tipo_orientacion_vertical.Margen_inf_fijo)))
    End Sub

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' Para detectar llamadas redundantes.
    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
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
