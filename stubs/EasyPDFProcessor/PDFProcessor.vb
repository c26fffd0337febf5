' Stand-in for the SDK's processor interop assembly, which can't be had here. It does the work itself on PDFsharp:
' a handle opens the input, each call changes the document in memory, and Close writes it to the output file.
Imports System.IO
Imports System.Runtime.InteropServices
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.Annotations
Imports PdfSharp.Pdf.IO

Namespace BCL.easyPDF8.Interop.EasyPDFProcessor
    Public Enum prcFontEmbedding
        prcFontEmbedding_Subset
        prcFontEmbedding_None
        prcFontEmbedding_Full
    End Enum

    Public Interface PDFProcessor
        Function OpenFile(inputFileName As String, outputFileName As String, password As Object) As PDFProcessorHandle
    End Interface

    Public Interface PDFProcessorHandle
        Property OptimizeBeforeClose As Boolean
        Sub Close()
        Sub AddAttachment(fileName As String, description As String)
        Sub AddFreeText(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, text As String, fillColor As UInteger)
        Sub AddHyperlink(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, url As String)
        Sub AddNote(from As Integer, [to] As Integer, left As Double, top As Double, text As String)
        Sub AddRubberStamp(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, stampName As String)
        Sub AddSquareCircle(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, borderWidth As Double, text As String, author As String, subject As String, rectangular As Boolean, fillColor As UInteger, borderColor As UInteger, opacity As Double)
        Sub AddStamp(from As Integer, [to] As Integer, text As String, font As String, size As Double, color As UInteger)
        Sub AddStamp2(from As Integer, [to] As Integer, left As Double, top As Double, text As String, font As String, size As Double, color As UInteger)
        Sub AddTrueTypePDFText(from As Integer, [to] As Integer, left As Double, top As Double, text As String, font As String, size As Double, embedding As prcFontEmbedding, color As UInteger)
        Sub AddWatermark(from As Integer, [to] As Integer, text As String, font As String, size As Double, color As UInteger, opacity As Double)
        Sub AppendBookmark(title As String, page As Integer)
        Sub DeleteAllBookmarks()
        Function ExtractAllBookmarks() As String()
        Function ExtractAllHyperlinks() As String()
        Sub GetDocumentInfo(ByRef title As Object, ByRef author As Object, ByRef subject As Object, ByRef keywords As Object, ByRef creator As Object)
        Function GetPageCount() As Integer
        Function GetPageRotation(page As Integer) As Integer
        Sub GetPageSize(page As Integer, ByRef width As Double, ByRef height As Double)
        Sub RotatePages(from As Integer, [to] As Integer, angle As Integer)
        Sub SetDocumentInfo(title As Object, author As Object, subject As Object, keywords As Object, creator As Object)
        Sub SetDocumentInfoXMP(title As Object, author As Object, subject As Object, keywords As Object, creator As Object)
    End Interface

    Public Class PDFProcessorClass
        Implements PDFProcessor

        ''' <summary>
        ''' Opens the input for changes; password Nothing means none. A file that is no readable PDF is refused.
        ''' </summary>
        Public Function OpenFile(inputFileName As String, outputFileName As String, password As Object) As PDFProcessorHandle Implements PDFProcessor.OpenFile
            Try
                Return New PDFProcessorHandleClass(PdfReader.Open(inputFileName, If(password Is Nothing, Nothing, CStr(password)), PdfDocumentOpenMode.Modify), outputFileName)
            Catch ex As Exception When Not TypeOf ex Is COMException
                Throw PDFProcessorHandleClass.Refusal("Cannot open " & inputFileName & ": " & ex.Message)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Pages are zero-based; Left/Top/Right/Bottom are points from the page's top-left corner; colours are COLORREF
    ''' (0x00BBGGRR), UInt32.MaxValue meaning transparent; opacity is per cent. What it can't use it refuses with a
    ''' COMException that says why.
    ''' </summary>
    Public Class PDFProcessorHandleClass
        Implements PDFProcessorHandle

        Private Const E_FAIL As Integer = &H80004005
        Private Const Transparent As UInteger = UInt32.MaxValue
        Private Shared ReadOnly Stamps As String() = {"Approved", "Draft", "Confidential", "Final", "NotApproved"}

        Private ReadOnly document As PdfDocument
        Private ReadOnly outputFileName As String

        Shared Sub New()
            GlobalFontSettings.FontResolver = New FontFileResolver()
        End Sub

        Friend Sub New(document As PdfDocument, outputFileName As String)
            Me.document = document
            Me.outputFileName = outputFileName
        End Sub

        Public Property OptimizeBeforeClose As Boolean Implements PDFProcessorHandle.OptimizeBeforeClose

        ''' <summary>
        ''' Writes every change to the output file, with compressed content streams when OptimizeBeforeClose is set.
        ''' </summary>
        Public Sub Close() Implements PDFProcessorHandle.Close
            document.Options.CompressContentStreams = OptimizeBeforeClose
            document.Options.NoCompression = Not OptimizeBeforeClose
            document.Options.FlateEncodeMode = PdfFlateEncodeMode.BestCompression
            Try
                document.Save(outputFileName)
            Catch ex As Exception
                Throw Refusal("Cannot write " & outputFileName & ": " & ex.Message)
            End Try
        End Sub

        Public Sub AddAttachment(fileName As String, description As String) Implements PDFProcessorHandle.AddAttachment
            Dim data As Byte()
            Try
                data = File.ReadAllBytes(fileName)
            Catch ex As Exception
                Throw Refusal("Cannot read " & fileName & ": " & ex.Message)
            End Try
            document.AddEmbeddedFile(Path.GetFileName(fileName), New MemoryStream(data))
            Dim names As PdfArray = document.Internals.Catalog.Names.Elements.GetDictionary("/EmbeddedFiles").Elements.GetArray("/Names")
            Dim spec As PdfDictionary = CType(names.Elements.GetReference(names.Elements.Count - 1).Value, PdfDictionary)
            spec.Elements.SetString("/Desc", description)
        End Sub

        Public Sub AddFreeText(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, text As String, fillColor As UInteger) Implements PDFProcessorHandle.AddFreeText
            Annotate(from, [to], "/FreeText", left, top, right, bottom,
                Sub(annotation)
                    annotation.Contents = text
                    annotation.Elements.SetString("/DA", "/Helv 12 Tf 0 g")
                    If fillColor <> Transparent Then annotation.Elements("/C") = ColorArray(fillColor)
                End Sub)
        End Sub

        Public Sub AddHyperlink(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, url As String) Implements PDFProcessorHandle.AddHyperlink
            Annotate(from, [to], "/Link", left, top, right, bottom,
                Sub(annotation)
                    Dim action As New PdfDictionary(document)
                    action.Elements.SetName("/S", "/URI")
                    action.Elements.SetString("/URI", url)
                    annotation.Elements("/A") = action
                    annotation.Elements("/Border") = New PdfArray(document, New PdfInteger(0), New PdfInteger(0), New PdfInteger(0))
                End Sub)
        End Sub

        ''' <summary>
        ''' A sticky note whose 24-point icon has its top-left corner at Left/Top.
        ''' </summary>
        Public Sub AddNote(from As Integer, [to] As Integer, left As Double, top As Double, text As String) Implements PDFProcessorHandle.AddNote
            Annotate(from, [to], "/Text", left, top, left + 24, top + 24,
                Sub(annotation)
                    annotation.Contents = text
                    annotation.Elements.SetName("/Name", "/Note")
                End Sub)
        End Sub

        Public Sub AddRubberStamp(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, stampName As String) Implements PDFProcessorHandle.AddRubberStamp
            If Array.IndexOf(Stamps, stampName) < 0 Then
                Throw Refusal("Stamp " & stampName & " is not one of " & String.Join(", ", Stamps) & ".")
            End If
            Annotate(from, [to], "/Stamp", left, top, right, bottom, Sub(annotation) annotation.Elements.SetName("/Name", "/" & stampName))
        End Sub

        Public Sub AddSquareCircle(from As Integer, [to] As Integer, left As Double, top As Double, right As Double, bottom As Double, borderWidth As Double, text As String, author As String, subject As String, rectangular As Boolean, fillColor As UInteger, borderColor As UInteger, opacity As Double) Implements PDFProcessorHandle.AddSquareCircle
            Annotate(from, [to], If(rectangular, "/Square", "/Circle"), left, top, right, bottom,
                Sub(annotation)
                    annotation.Contents = text
                    annotation.Title = author
                    annotation.Subject = subject
                    annotation.Opacity = opacity / 100
                    If borderColor <> Transparent Then annotation.Elements("/C") = ColorArray(borderColor)
                    If fillColor <> Transparent Then annotation.Elements("/IC") = ColorArray(fillColor)
                    Dim border As New PdfDictionary(document)
                    border.Elements.SetReal("/W", borderWidth)
                    annotation.Elements("/BS") = border
                End Sub)
        End Sub

        ''' <summary>
        ''' The text centred on each page, over its contents.
        ''' </summary>
        Public Sub AddStamp(from As Integer, [to] As Integer, text As String, font As String, size As Double, color As UInteger) Implements PDFProcessorHandle.AddStamp
            Draw(from, [to], font, size, PdfFontEmbedding.TryComputeSubset, XGraphicsPdfPageOptions.Append,
                Sub(gfx, xfont) gfx.DrawString(text, xfont, Brush(color, 100), New XRect(New XPoint(), gfx.PageSize), XStringFormats.Center))
        End Sub

        Public Sub AddStamp2(from As Integer, [to] As Integer, left As Double, top As Double, text As String, font As String, size As Double, color As UInteger) Implements PDFProcessorHandle.AddStamp2
            Draw(from, [to], font, size, PdfFontEmbedding.TryComputeSubset, XGraphicsPdfPageOptions.Append,
                Sub(gfx, xfont) gfx.DrawString(text, xfont, Brush(color, 100), left, top, XStringFormats.TopLeft))
        End Sub

        ''' <summary>
        ''' Left and Top are inches here. PDFsharp embeds every font it draws with, so prcFontEmbedding_None embeds a
        ''' subset as well.
        ''' </summary>
        Public Sub AddTrueTypePDFText(from As Integer, [to] As Integer, left As Double, top As Double, text As String, font As String, size As Double, embedding As prcFontEmbedding, color As UInteger) Implements PDFProcessorHandle.AddTrueTypePDFText
            Draw(from, [to], font, size, If(embedding = prcFontEmbedding.prcFontEmbedding_Full, PdfFontEmbedding.EmbedCompleteFontFile, PdfFontEmbedding.TryComputeSubset), XGraphicsPdfPageOptions.Append,
                Sub(gfx, xfont) gfx.DrawString(text, xfont, Brush(color, 100), left * 72, top * 72, XStringFormats.TopLeft))
        End Sub

        ''' <summary>
        ''' The text centred and turned 45 degrees, under the page contents, at the opacity given.
        ''' </summary>
        Public Sub AddWatermark(from As Integer, [to] As Integer, text As String, font As String, size As Double, color As UInteger, opacity As Double) Implements PDFProcessorHandle.AddWatermark
            Draw(from, [to], font, size, PdfFontEmbedding.TryComputeSubset, XGraphicsPdfPageOptions.Prepend,
                Sub(gfx, xfont)
                    Dim page As New XRect(New XPoint(), gfx.PageSize)
                    gfx.RotateAtTransform(-45, page.Center)
                    gfx.DrawString(text, xfont, Brush(color, opacity), page, XStringFormats.Center)
                End Sub)
        End Sub

        Public Sub AppendBookmark(title As String, page As Integer) Implements PDFProcessorHandle.AppendBookmark
            CheckPages(page, page)
            document.Outlines.Add(title, document.Pages(page))
        End Sub

        Public Sub DeleteAllBookmarks() Implements PDFProcessorHandle.DeleteAllBookmarks
            document.Outlines.Clear()
            document.Internals.Catalog.Elements.Remove("/Outlines")
        End Sub

        ''' <summary>
        ''' A line a bookmark, depth first, two spaces of indent a level: "Title (page N)", N -1 where the bookmark
        ''' opens no page of this document.
        ''' </summary>
        Public Function ExtractAllBookmarks() As String() Implements PDFProcessorHandle.ExtractAllBookmarks
            Dim lines As New List(Of String)
            ListBookmarks(document.Outlines, "", lines)
            Return lines.ToArray()
        End Function

        Private Sub ListBookmarks(outlines As PdfOutlineCollection, indent As String, lines As List(Of String))
            For Each outline As PdfOutline In outlines
                lines.Add(indent & outline.Title & " (page " & PageIndex(outline.DestinationPage) & ")")
                ListBookmarks(outline.Outlines, indent & "  ", lines)
            Next
        End Sub

        Private Function PageIndex(page As PdfPage) As Integer
            For index As Integer = 0 To document.PageCount - 1
                If document.Pages(index).Reference Is page?.Reference Then Return index
            Next
            Return -1
        End Function

        ''' <summary>
        ''' A line a link annotation with a URI action: "page N: uri".
        ''' </summary>
        Public Function ExtractAllHyperlinks() As String() Implements PDFProcessorHandle.ExtractAllHyperlinks
            Dim lines As New List(Of String)
            For index As Integer = 0 To document.PageCount - 1
                For Each annotation As PdfAnnotation In document.Pages(index).Annotations
                    Dim action As PdfDictionary = annotation.Elements.GetDictionary("/A")
                    If annotation.Elements.GetName("/Subtype") = "/Link" AndAlso action?.Elements.GetName("/S") = "/URI" Then
                        lines.Add("page " & index & ": " & action.Elements.GetString("/URI"))
                    End If
                Next
            Next
            Return lines.ToArray()
        End Function

        Public Sub GetDocumentInfo(ByRef title As Object, ByRef author As Object, ByRef subject As Object, ByRef keywords As Object, ByRef creator As Object) Implements PDFProcessorHandle.GetDocumentInfo
            title = document.Info.Title
            author = document.Info.Author
            subject = document.Info.Subject
            keywords = document.Info.Keywords
            creator = document.Info.Creator
        End Sub

        Public Function GetPageCount() As Integer Implements PDFProcessorHandle.GetPageCount
            Return document.PageCount
        End Function

        Public Function GetPageRotation(page As Integer) As Integer Implements PDFProcessorHandle.GetPageRotation
            CheckPages(page, page)
            Return document.Pages(page).Rotate
        End Function

        ''' <summary>
        ''' The page's media box, in points.
        ''' </summary>
        Public Sub GetPageSize(page As Integer, ByRef width As Double, ByRef height As Double) Implements PDFProcessorHandle.GetPageSize
            CheckPages(page, page)
            width = document.Pages(page).MediaBox.Width
            height = document.Pages(page).MediaBox.Height
        End Sub

        Public Sub RotatePages(from As Integer, [to] As Integer, angle As Integer) Implements PDFProcessorHandle.RotatePages
            CheckPages(from, [to])
            If angle Mod 90 <> 0 Then Throw Refusal("Angle " & angle & " is no multiple of 90.")
            For index As Integer = from To [to]
                document.Pages(index).Elements.SetInteger("/Rotate", (angle Mod 360 + 360) Mod 360)
            Next
        End Sub

        ''' <summary>
        ''' Sets each Info entry that is not Nothing and leaves the others.
        ''' </summary>
        Public Sub SetDocumentInfo(title As Object, author As Object, subject As Object, keywords As Object, creator As Object) Implements PDFProcessorHandle.SetDocumentInfo
            If title IsNot Nothing Then document.Info.Title = CStr(title)
            If author IsNot Nothing Then document.Info.Author = CStr(author)
            If subject IsNot Nothing Then document.Info.Subject = CStr(subject)
            If keywords IsNot Nothing Then document.Info.Keywords = CStr(keywords)
            If creator IsNot Nothing Then document.Info.Creator = CStr(creator)
        End Sub

        ''' <summary>
        ''' Sets the Info entries as SetDocumentInfo does. PDFsharp writes the catalog's XMP metadata stream from the
        ''' Info entries whenever it saves, so Close writes them to the XMP as well.
        ''' </summary>
        Public Sub SetDocumentInfoXMP(title As Object, author As Object, subject As Object, keywords As Object, creator As Object) Implements PDFProcessorHandle.SetDocumentInfoXMP
            SetDocumentInfo(title, author, subject, keywords, creator)
        End Sub

        Friend Shared Function Refusal(message As String) As COMException
            Return New COMException(message, E_FAIL)
        End Function

        Private Sub CheckPages(from As Integer, [to] As Integer)
            For Each page As Integer In {from, [to]}
                If page < 0 OrElse page >= document.PageCount Then
                    Throw Refusal("Page " & page & " is outside the document, whose pages are 0 to " & (document.PageCount - 1) & ".")
                End If
            Next
            If from > [to] Then Throw Refusal("From page " & from & " is after To page " & [to] & ".")
        End Sub

        ''' <summary>
        ''' Adds an annotation of that subtype over the rectangle on each page, set up by setup.
        ''' </summary>
        Private Sub Annotate(from As Integer, [to] As Integer, subtype As String, left As Double, top As Double, right As Double, bottom As Double, setup As Action(Of PdfAnnotation))
            CheckPages(from, [to])
            For index As Integer = from To [to]
                Dim page As PdfPage = document.Pages(index)
                Dim box As PdfRectangle = page.MediaBox
                Dim annotation As New Annotation(document)
                annotation.Elements.SetName("/Type", "/Annot")
                annotation.Elements.SetName("/Subtype", subtype)
                annotation.Rectangle = New PdfRectangle(New XPoint(box.X1 + left, box.Y2 - bottom), New XPoint(box.X1 + right, box.Y2 - top))
                setup(annotation)
                page.Annotations.Add(annotation)
            Next
        End Sub

        ''' <summary>
        ''' Draws on each page with the named TrueType font, over the contents (Append) or under them (Prepend).
        ''' </summary>
        Private Sub Draw(from As Integer, [to] As Integer, font As String, size As Double, embedding As PdfFontEmbedding, where As XGraphicsPdfPageOptions, paint As Action(Of XGraphics, XFont))
            CheckPages(from, [to])
            If FontFileResolver.FindFile(font) Is Nothing Then Throw Refusal("Font " & font & " is not on this machine.")
            Dim xfont As New XFont(font, size, XFontStyleEx.Regular, New XPdfFontOptions(embedding))
            For index As Integer = from To [to]
                Using gfx As XGraphics = XGraphics.FromPdfPage(document.Pages(index), where)
                    paint(gfx, xfont)
                End Using
            Next
        End Sub

        Private Shared Function ColorArray(colorref As UInteger) As PdfArray
            Return New PdfArray(Nothing, New PdfReal((colorref And &HFF) / 255), New PdfReal((colorref >> 8 And &HFF) / 255), New PdfReal((colorref >> 16 And &HFF) / 255))
        End Function

        Private Shared Function Brush(colorref As UInteger, opacity As Double) As XBrush
            Dim color As XColor = XColor.FromArgb(CInt(colorref And &HFF), CInt(colorref >> 8 And &HFF), CInt(colorref >> 16 And &HFF))
            color.A = Math.Max(0, Math.Min(100, opacity)) / 100
            Return New XSolidBrush(color)
        End Function

        Private Class Annotation
            Inherits PdfAnnotation

            Public Sub New(document As PdfDocument)
                MyBase.New(document)
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Finds the font file of a family on this machine with fontconfig; Arial, Times New Roman and Courier New are
    ''' Debian's Liberation fonts.
    ''' </summary>
    Friend Class FontFileResolver
        Implements IFontResolver

        Private Shared ReadOnly Twins As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"Arial", "Liberation Sans"}, {"Times New Roman", "Liberation Serif"}, {"Courier New", "Liberation Mono"}}

        ''' <summary>
        ''' The file of the family's regular face, or Nothing where the machine has no such family.
        ''' </summary>
        Public Shared Function FindFile(family As String) As String
            Dim name As String = Nothing
            If Not Twins.TryGetValue(family, name) Then name = family
            Dim start As New ProcessStartInfo("fc-match", "-f ""%{family}|%{file}"" """ & name & ":style=Regular""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using fcMatch As Process = Process.Start(start)
                Dim found As String() = fcMatch.StandardOutput.ReadToEnd().Split("|"c)
                fcMatch.WaitForExit()
                If found.Length = 2 AndAlso found(0).Split(","c).Contains(name, StringComparer.OrdinalIgnoreCase) Then Return found(1)
            End Using
            Return Nothing
        End Function

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim file As String = FindFile(familyName)
            Return If(file Is Nothing, Nothing, New FontResolverInfo(file))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(faceName)
        End Function
    End Class
End Namespace
