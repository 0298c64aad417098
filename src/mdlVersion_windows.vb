' Helpers about running with administrator rights: one tests for an NT kernel of major version 6
' or above, one checks whether the current Windows identity is in the built-in Administrators
' role, and one starts a new copy of this executable. They share no state.
Option Strict Off
Option Explicit On

Imports System.Security.Principal

Imports VB = Microsoft.VisualBasic

Module mdlVersion_windows
    Public Function IsWindowsVistaOrHigher() As Boolean

        Dim IsVistaOrHigher As Boolean = False
        Dim OSVersionInfo As System.OperatingSystem = System.Environment.OSVersion

        Select Case OSVersionInfo.Platform
            Case PlatformID.Win32NT
                If System.Environment.OSVersion.Version.Major >= 6 Then IsVistaOrHigher = True
        End Select


        Return IsVistaOrHigher

    End Function


    Public Function IsCurrentUserAdmin() As Boolean
        Dim user As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim principal As WindowsPrincipal = New WindowsPrincipal(user)

        Return principal.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

    Public Function Ejecutar_misma_aplicacion_con_permisos_administrador() As Boolean

        Dim Todo_correcto As Boolean = False

        Dim newProcess As Process = Nothing
        Dim newProcessStartInfo As New ProcessStartInfo()

        newProcessStartInfo.FileName = Application.ExecutablePath

        ' The runas verb asks Windows for elevation and needs UseShellExecute True; below version
        ' 6 the copy starts with the current rights.
        If System.Environment.OSVersion.Version.Major >= 6 Then
            newProcessStartInfo.Verb = "runas"
        End If

        newProcessStartInfo.Arguments = ""
        newProcessStartInfo.WindowStyle = ProcessWindowStyle.Normal
        newProcessStartInfo.UseShellExecute = True

        Try
            newProcess = Process.Start(newProcessStartInfo)
            Todo_correcto = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only the handle is released, and the started process keeps running. True means the
            ' start call succeeded, and a refused elevation prompt throws and is shown as a
            ' message.
            If Not newProcess Is Nothing Then newProcess.Dispose()
        End Try

        Return Todo_correcto

    End Function

End Module
