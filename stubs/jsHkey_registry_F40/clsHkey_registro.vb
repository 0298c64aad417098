' Stand-in for the registry helper library jsHkey_registry_F40, which can't be had here. It holds only
' what the program calls, and stores the settings for real through Microsoft.Win32.Registry, under
' Software\<app>\<section> of CurrentUser, the only hive the program chooses (Mono keeps it in
' ~/.mono/registry).
Imports Microsoft.Win32

Namespace Global.jsHkey_registry_F40
    Public Class clsHkey_registro
        Public Enum Tipo_hkey_hive_registro_windows
            CurrentUser
        End Enum

        Public Property Indice_tipo_hkey_hive As Tipo_hkey_hive_registro_windows = Tipo_hkey_hive_registro_windows.CurrentUser

        Public Function ObtenerSetting(ByVal app As String, ByVal section As String, ByVal key As String, ByVal [default] As String) As String
            Using clave As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\" & app & "\" & section)
                If clave Is Nothing Then Return [default]
                Dim valor As Object = clave.GetValue(key)
                If valor Is Nothing Then Return [default]
                Return valor.ToString()
            End Using
        End Function

        Public Sub PonerSetting(ByVal app As String, ByVal section As String, ByVal key As String, ByVal value As String)
            Using clave As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & app & "\" & section)
                clave.SetValue(key, value)
            End Using
        End Sub
    End Class
End Namespace
