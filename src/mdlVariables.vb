Imports jsHkey_registry_F40

Module mdlVariables
    ''' <summary>
    ''' Registry settings are read under this name. Changing it loses the stored configuration.
    ''' </summary>
    Public Nombre_aplicacion_global As String = "Laboratorio QR"
    Public jsHkey As New clsHkey_registro
End Module
