' Stand-in for Word's object model (Microsoft.Office.Interop.Word), because neither Word nor COM can run
' here. It holds only the members that the program calls, under Word's names, and does the real work:
' a .docx is read and written with DocumentFormat.OpenXml, the PDF export and the visible window go
' through LibreOffice (soffice), and a .doc is turned into .docx on Open and back into .doc on Save.
Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports A = DocumentFormat.OpenXml.Drawing
Imports DW = DocumentFormat.OpenXml.Drawing.Wordprocessing
Imports PIC = DocumentFormat.OpenXml.Drawing.Pictures
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Global.Microsoft.Office.Core
    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
    End Enum
End Namespace

Namespace Global.Microsoft.Office.Interop.Word
    Public Enum WdExportFormat
        wdExportFormatPDF = 17
    End Enum

    Public Enum WdRelativeHorizontalPosition
        wdRelativeHorizontalPositionMargin = 0
        wdRelativeHorizontalPositionPage = 1
    End Enum

    Public Enum WdRelativeVerticalPosition
        wdRelativeVerticalPositionMargin = 0
        wdRelativeVerticalPositionPage = 1
    End Enum

    Public Enum WdShapePosition
        wdShapeTop = -999999
        wdShapeLeft = -999998
        wdShapeBottom = -999997
        wdShapeRight = -999996
        wdShapeCenter = -999995
    End Enum

    Public Class Application
        Private Mostrar As Boolean = False

        Public ReadOnly Property Documents As New Documents

        ''' <summary>True shows each open document as it stands, in a LibreOffice Writer window.</summary>
        Public Property Visible As Boolean
            Get
                Return Mostrar
            End Get
            Set(value As Boolean)
                Mostrar = value
                If value Then
                    ' Word shows its own window, which follows the document live; here each open
                    ' document is written to a new temporary .docx and opened in a separate
                    ' LibreOffice window, so later changes to the document do not appear there.
                    For Each doc As Document In Documents.Abiertos
                        doc.Mostrar()
                    Next
                End If
            End Set
        End Property

        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            For Each doc As Document In Documents.Abiertos.ToArray()
                doc.Close(SaveChanges)
            Next
        End Sub
    End Class

    Public Class Documents
        Friend ReadOnly Abiertos As New List(Of Document)

        ''' <summary>
        ''' Only FileName is taken here, while Word's Documents.Open also accepts many optional
        ''' arguments, such as ReadOnly and passwords.
        ''' </summary>
        Public Function Open(ByVal FileName As Object) As Document
            Dim doc As New Document
            doc.Abrir(CStr(FileName), Me)
            Abiertos.Add(doc)
            Return doc
        End Function
    End Class

    Public Class Document
        Private Ruta As String
        Private Paquete As WordprocessingDocument
        Private Coleccion As Documents
        Private _PageSetup As PageSetup
        Private _Shapes As Shapes

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return _PageSetup
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                Return _Shapes
            End Get
        End Property

        Friend Sub Abrir(ByVal archivo As String, ByVal documentos As Documents)
            Ruta = archivo
            Coleccion = documentos
            Dim origen As String = archivo
            If EsDoc() Then origen = Soffice.Convertir(archivo, "docx")
            Paquete = WordprocessingDocument.Open(New MemoryStream(File.ReadAllBytes(origen)), True)
            _PageSetup = New PageSetup(Paquete.MainDocumentPart.Document.Body)
            _Shapes = New Shapes(Paquete.MainDocumentPart)
        End Sub

        Private Function EsDoc() As Boolean
            Return Path.GetExtension(Ruta).ToLowerInvariant() = ".doc"
        End Function

        ''' <summary>Writes the document as it stands to a .docx file.</summary>
        Private Sub Escribir(ByVal destino As String)
            _Shapes.Actualizar()
            Paquete.Clone(destino).Dispose()
        End Sub

        Private Function CopiaTemporal() As String
            Dim copia As String = Path.Combine(Soffice.CarpetaTemporal(), Path.GetFileNameWithoutExtension(Ruta) & ".docx")
            Escribir(copia)
            Return copia
        End Function

        Public Sub Save()
            If EsDoc() Then
                File.Copy(Soffice.Convertir(CopiaTemporal(), "doc"), Ruta, True)
            Else
                Escribir(Ruta)
            End If
        End Sub

        ''' <summary>
        ''' ExportFormat is ignored and the output is always PDF made by LibreOffice, whereas Word's
        ''' ExportAsFixedFormat can also write XPS and takes more optional settings.
        ''' </summary>
        Public Sub ExportAsFixedFormat(ByVal OutputFileName As String, ByVal ExportFormat As WdExportFormat)
            File.Copy(Soffice.Convertir(CopiaTemporal(), "pdf"), OutputFileName, True)
        End Sub

        Friend Sub Mostrar()
            Process.Start("soffice", Soffice.Perfil(Soffice.CarpetaTemporal()) & " """ & CopiaTemporal() & """").Dispose()
        End Sub

        ''' <summary>
        ''' When SaveChanges is omitted, the document closes without saving here, whereas Word's
        ''' default is wdPromptToSaveChanges.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            Paquete.Dispose()
            Coleccion.Abiertos.Remove(Me)
        End Sub
    End Class

    ''' <summary>Page size and margins, in points, from the last section of the document.</summary>
    Public Class PageSetup
        Private ReadOnly Tamano As W.PageSize
        Private ReadOnly Margen As W.PageMargin

        Friend Sub New(ByVal cuerpo As W.Body)
            Dim seccion As W.SectionProperties = cuerpo.Elements(Of W.SectionProperties)().LastOrDefault()
            If seccion IsNot Nothing Then
                Tamano = seccion.GetFirstChild(Of W.PageSize)()
                Margen = seccion.GetFirstChild(Of W.PageMargin)()
            End If
            ' Word's defaults for a section that states nothing: Letter with 1 inch margins.
            If Tamano Is Nothing Then Tamano = New W.PageSize() With {.Width = 12240UI, .Height = 15840UI}
            If Margen Is Nothing Then Margen = New W.PageMargin() With {.Left = 1440UI, .Right = 1440UI, .Top = 1440, .Bottom = 1440}
        End Sub

        ''' <summary>
        ''' These sizes can only be read here, while Word's PageSetup lets each of them be set as
        ''' well.
        ''' </summary>
        Public ReadOnly Property PageWidth As Single
            Get
                Return Tamano.Width.Value / 20.0F
            End Get
        End Property

        Public ReadOnly Property PageHeight As Single
            Get
                Return Tamano.Height.Value / 20.0F
            End Get
        End Property

        Public ReadOnly Property LeftMargin As Single
            Get
                Return Margen.Left.Value / 20.0F
            End Get
        End Property

        Public ReadOnly Property RightMargin As Single
            Get
                Return Margen.Right.Value / 20.0F
            End Get
        End Property

        Public ReadOnly Property TopMargin As Single
            Get
                Return Margen.Top.Value / 20.0F
            End Get
        End Property

        Public ReadOnly Property BottomMargin As Single
            Get
                Return Margen.Bottom.Value / 20.0F
            End Get
        End Property
    End Class

    Public Class Shapes
        Private ReadOnly Parte As MainDocumentPart
        Private ReadOnly Lista As New List(Of Shape)

        Friend Sub New(ByVal parte As MainDocumentPart)
            Me.Parte = parte
        End Sub

        ''' <summary>
        ''' Adds a PNG picture as a floating shape anchored to the first paragraph, at its own size (96 dpi),
        ''' at the top left of the margins, as Word does.
        ''' </summary>
        Public Function AddPicture(ByVal FileName As String) As Shape
            ' Every file is stored as a PNG part whatever its real format, while Word takes other
            ' image types too; Word's optional LinkToFile, SaveWithDocument, Left, Top, Width,
            ' Height and Anchor arguments are not accepted.
            Dim imagen As ImagePart = Parte.AddImagePart(ImagePartType.Png)
            Using fs As FileStream = File.OpenRead(FileName)
                imagen.FeedData(fs)
            End Using
            Dim cuerpo As W.Body = Parte.Document.Body
            Dim parrafo As W.Paragraph = cuerpo.Elements(Of W.Paragraph)().FirstOrDefault()
            If parrafo Is Nothing Then parrafo = cuerpo.PrependChild(New W.Paragraph())
            Dim dibujo As New W.Drawing()
            parrafo.AppendChild(New W.Run(dibujo))
            Dim forma As New Shape(dibujo, Parte.GetIdOfPart(imagen), CUInt(Lista.Count + 1), Path.GetFileName(FileName))
            Using img As System.Drawing.Image = System.Drawing.Image.FromFile(FileName)
                forma.Width = img.Width * 0.75F
                forma.Height = img.Height * 0.75F
            End Using
            forma.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
            Lista.Add(forma)
            Return forma
        End Function

        Friend Sub Actualizar()
            For Each forma As Shape In Lista
                forma.Actualizar()
            Next
        End Sub
    End Class

    Public Class Shape
        Private Const EMU_POR_PUNTO As Single = 12700
        Private ReadOnly Dibujo As W.Drawing
        Private ReadOnly IdImagen As String
        Private ReadOnly Id As UInteger
        Private ReadOnly Nombre As String
        Private _Width As Single
        Private _Height As Single

        Public Property LockAspectRatio As Microsoft.Office.Core.MsoTriState = Microsoft.Office.Core.MsoTriState.msoFalse
        Public Property RelativeHorizontalPosition As WdRelativeHorizontalPosition = WdRelativeHorizontalPosition.wdRelativeHorizontalPositionMargin
        Public Property RelativeVerticalPosition As WdRelativeVerticalPosition = WdRelativeVerticalPosition.wdRelativeVerticalPositionMargin
        Public Property Left As Single = 0
        Public Property Top As Single = 0

        Friend Sub New(ByVal dibujo As W.Drawing, ByVal idImagen As String, ByVal id As UInteger, ByVal nombre As String)
            Me.Dibujo = dibujo
            Me.IdImagen = idImagen
            Me.Id = id
            Me.Nombre = nombre
        End Sub

        ''' <summary>With the aspect ratio locked, a new width scales the height too, and the other way round.</summary>
        Public Property Width As Single
            Get
                Return _Width
            End Get
            Set(value As Single)
                If LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue AndAlso _Width > 0 Then _Height = _Height * value / _Width
                _Width = value
            End Set
        End Property

        Public Property Height As Single
            Get
                Return _Height
            End Get
            Set(value As Single)
                If LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue AndAlso _Height > 0 Then _Width = _Width * value / _Height
                _Height = value
            End Set
        End Property

        Private Shared Function Alineacion(ByVal valor As Single) As String
            Select Case valor
                Case WdShapePosition.wdShapeLeft : Return "left"
                Case WdShapePosition.wdShapeCenter : Return "center"
                Case WdShapePosition.wdShapeRight : Return "right"
                Case WdShapePosition.wdShapeTop : Return "top"
                Case WdShapePosition.wdShapeBottom : Return "bottom"
            End Select
            Return Nothing
        End Function

        Private Shared Function Emu(ByVal puntos As Single) As Long
            Return CLng(puntos * EMU_POR_PUNTO)
        End Function

        ''' <summary>Writes the shape's size and place into its wp:anchor.</summary>
        Friend Sub Actualizar()
            Dim horizontal As New DW.HorizontalPosition() With {.RelativeFrom = If(RelativeHorizontalPosition = WdRelativeHorizontalPosition.wdRelativeHorizontalPositionPage, DW.HorizontalRelativePositionValues.Page, DW.HorizontalRelativePositionValues.Margin)}
            If Alineacion(Left) Is Nothing Then
                horizontal.Append(New DW.PositionOffset(Emu(Left).ToString()))
            Else
                horizontal.Append(New DW.HorizontalAlignment(Alineacion(Left)))
            End If
            Dim vertical As New DW.VerticalPosition() With {.RelativeFrom = If(RelativeVerticalPosition = WdRelativeVerticalPosition.wdRelativeVerticalPositionPage, DW.VerticalRelativePositionValues.Page, DW.VerticalRelativePositionValues.Margin)}
            If Alineacion(Top) Is Nothing Then
                vertical.Append(New DW.PositionOffset(Emu(Top).ToString()))
            Else
                vertical.Append(New DW.VerticalAlignment(Alineacion(Top)))
            End If
            Dim cx As Long = Emu(_Width)
            Dim cy As Long = Emu(_Height)
            Dim imagen As New PIC.Picture(
                New PIC.NonVisualPictureProperties(New PIC.NonVisualDrawingProperties() With {.Id = 0UI, .Name = Nombre}, New PIC.NonVisualPictureDrawingProperties()),
                New PIC.BlipFill(New A.Blip() With {.Embed = IdImagen}, New A.Stretch(New A.FillRectangle())),
                New PIC.ShapeProperties(
                    New A.Transform2D(New A.Offset() With {.X = 0L, .Y = 0L}, New A.Extents() With {.Cx = cx, .Cy = cy}),
                    New A.PresetGeometry(New A.AdjustValueList()) With {.Preset = A.ShapeTypeValues.Rectangle}))
            Dibujo.RemoveAllChildren()
            Dibujo.Append(New DW.Anchor(
                New DW.SimplePosition() With {.X = 0L, .Y = 0L},
                horizontal,
                vertical,
                New DW.Extent() With {.Cx = cx, .Cy = cy},
                New DW.EffectExtent() With {.LeftEdge = 0L, .TopEdge = 0L, .RightEdge = 0L, .BottomEdge = 0L},
                New DW.WrapNone(),
                New DW.DocProperties() With {.Id = Id, .Name = "Picture " & Id},
                New DW.NonVisualGraphicFrameDrawingProperties(New A.GraphicFrameLocks() With {.NoChangeAspect = True}),
                New A.Graphic(New A.GraphicData(imagen) With {.Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"})) With {
                .DistanceFromTop = 0UI, .DistanceFromBottom = 0UI, .DistanceFromLeft = 0UI, .DistanceFromRight = 0UI,
                .SimplePos = False, .RelativeHeight = 251658240UI + Id, .BehindDoc = False, .Locked = False,
                .LayoutInCell = True, .AllowOverlap = True})
        End Sub
    End Class

    ''' <summary>Runs of Debian's LibreOffice, each with a profile of its own.</summary>
    Friend Module Soffice
        Friend Function CarpetaTemporal() As String
            Dim carpeta As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(carpeta)
            Return carpeta
        End Function

        ''' <summary>The argument that gives LibreOffice a profile of its own in that folder.</summary>
        Friend Function Perfil(ByVal carpeta As String) As String
            Return "-env:UserInstallation=" & New Uri(Path.Combine(carpeta, "perfil")).AbsoluteUri
        End Function

        Friend Function Convertir(ByVal archivo As String, ByVal formato As String) As String
            Dim salida As String = CarpetaTemporal()
            Using proceso As Process = Process.Start("soffice", String.Format("{0} --headless --convert-to {1} --outdir ""{2}"" ""{3}""", Perfil(salida), formato, salida, archivo))
                proceso.WaitForExit()
            End Using
            Dim resultado As String = Path.Combine(salida, Path.GetFileNameWithoutExtension(archivo) & "." & formato)
            If Not File.Exists(resultado) Then Throw New IOException("LibreOffice no pudo convertir " & archivo & " a " & formato)
            Return resultado
        End Function
    End Module
End Namespace
