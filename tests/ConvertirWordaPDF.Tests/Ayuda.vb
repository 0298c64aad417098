' Helpers of the tests: settings, a sample Word file, a UI pump, private members, and an answerer of
' the message boxes and dialogs that the program opens (a WinForms timer reads and closes them).
Imports System.Reflection
Imports DocumentFormat.OpenXml.Packaging
Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing

Module Ayuda
    Friend Sub Poner(ByVal seccion As String, ByVal clave As String, ByVal valor As String)
        jsHkey.PonerSetting(Nombre_aplicacion_global, seccion, clave, valor)
    End Sub

    Friend Function Leer(ByVal seccion As String, ByVal clave As String) As String
        Return jsHkey.ObtenerSetting(Nombre_aplicacion_global, seccion, clave, Nothing)
    End Function

    ''' <summary>A copy of Datos/muestra.docx (A4, margins of 56.7 pt, text on its page) in a new folder.</summary>
    Friend Function Copia_muestra(Optional ByVal carpeta As String = Nothing) As String
        If carpeta Is Nothing Then carpeta = Carpeta_nueva(IO.Path.GetTempPath())
        Dim copia As String = IO.Path.Combine(carpeta, "muestra.docx")
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos", "muestra.docx"), copia)
        Return copia
    End Function

    Friend Function Carpeta_nueva(ByVal dentro_de As String) As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(dentro_de, "prueba_" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    ''' <summary>
    ''' Chooses a new folder from that menu item. It lies in the personal folder, the only one that Mono's
    ''' folder dialog browses.
    ''' </summary>
    Friend Function Elegir_directorio(ByVal menu As ToolStripMenuItem) As String
        Dim carpeta As String = Carpeta_nueva(Environment.GetFolderPath(Environment.SpecialFolder.Personal))
        Using c As New Contestador(carpeta)
            menu.PerformClick()
            Assert.Equal({"Directorio registrado"}, c.Mensajes)
        End Using
        Return carpeta
    End Function

    Friend Function Anclaje(ByVal archivo As String) As DW.Anchor
        Using doc As WordprocessingDocument = WordprocessingDocument.Open(archivo, False)
            Return CType(doc.MainDocumentPart.Document.Body.Descendants(Of DW.Anchor)().Single().CloneNode(True), DW.Anchor)
        End Using
    End Function

    ''' <summary>Runs the UI's events until hecho is True.</summary>
    Friend Sub Esperar(ByVal hecho As Func(Of Boolean), Optional ByVal segundos As Integer = 120)
        Dim limite As Date = Now.AddSeconds(segundos)
        Do Until hecho()
            If Now > limite Then Throw New TimeoutException("La interfaz no terminó a tiempo")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Friend Function Privado(ByVal objeto As Object, ByVal nombre As String) As Object
        Return objeto.GetType().GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function

    Friend Sub Invocar(ByVal objeto As Object, ByVal nombre As String, ParamArray ByVal argumentos As Object())
        objeto.GetType().GetMethod(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, argumentos)
    End Sub

    Friend Function Form_inicio() As frmInicio
        Poner("Configuracion", "Flag etapa depuracion", "True")
        ' As the program's Startup does: no WinForms SynchronizationContext on this thread.
        WindowsFormsSynchronizationContext.AutoInstall = False
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        My.Forms.frmInicio = Nothing ' a fresh window, even when a failed test left the last one open
        Dim frm As frmInicio = My.Forms.frmInicio
        frm.Show()
        Return frm
    End Function
End Module

''' <summary>
''' Answers what opens while it lives: message boxes are read into Mensajes and closed; a file or folder
''' dialog gets Respuesta (Nothing cancels it); a settings window is handed to Configurar.
''' </summary>
Friend Class Contestador
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As String
    Public Configurar As Action(Of frmConfiguracion)
    Private WithEvents Reloj As New Timer With {.Interval = 150}

    Public Sub New(Optional ByVal respuesta As String = Nothing)
        Me.Respuesta = respuesta
        Reloj.Start()
    End Sub

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                Mensajes.Add(CStr(Privado(f, "msgbox_text")))
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                Dim arbol As TreeView = f.Controls.OfType(Of TreeView)().FirstOrDefault()
                Dim boton As String = "Cancel"
                If Respuesta IsNot Nothing AndAlso arbol IsNot Nothing Then
                    arbol.GetType().GetProperty("SelectedPath").SetValue(arbol, Respuesta)
                    boton = "OK"
                ElseIf Respuesta IsNot Nothing Then
                    f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Respuesta
                    boton = "Open"
                End If
                ' Clicked from the message loop, not from this tick, so that a box the click opens is answered too.
                f.BeginInvoke(New Action(AddressOf f.Controls.OfType(Of Button)().First(Function(b) b.Text = boton).PerformClick))
            ElseIf TypeOf f Is frmConfiguracion AndAlso Configurar IsNot Nothing Then
                f.BeginInvoke(Configurar, f)
                Configurar = Nothing
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Reloj.Dispose()
    End Sub
End Class
