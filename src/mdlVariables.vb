Imports jsHkey_registry_F40
Imports System.Security.Cryptography

Module mdlVariables
    ''' <summary>
    ''' Registry settings are read under this name. Changing it loses the stored configuration.
    ''' </summary>
    Public Nombre_aplicacion_global As String = "Laboratorio QR"
    Public jsHkey As New clsHkey_registro

    ''' <summary>
    ''' The password is stored protected for the current Windows user (DPAPI), as base64.
    ''' </summary>
    Public Function Protege_password(ByVal Password As String) As String
        Return Convert.ToBase64String(ProtectedData.Protect(Text.Encoding.UTF8.GetBytes(Password), Nothing, DataProtectionScope.CurrentUser))
    End Function

    ''' <summary>
    ''' Reads back what Protege_password stored. A password stored before in plain text is returned
    ''' as it is, until the settings are accepted again.
    ''' </summary>
    Public Function Desprotege_password(ByVal Valor As String) As String
        Try
            Return Text.Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(Valor), Nothing, DataProtectionScope.CurrentUser))
        Catch ex As Exception
            Return Valor
        End Try
    End Function
End Module
