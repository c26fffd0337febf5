Imports System.IO
Imports NUnit.Framework

''' <summary>
''' MainForm's own jobs, and the four sheets of the first commit, each changing the written PDF as SHEETS.md says.
''' </summary>
<TestFixture>
Public Class MainFormTests
    Inherits MainFormHarness

    <Test>
    Public Sub OpenFileThenCloseFileWritesTheOutput()
        ' The returned path is what pdfinfo reads after CloseHandle, so the page count checks the
        ' written file.
        Dim output As String = OpenHandle(MakePdf("two.pdf", 2))
        CloseHandle()

        ' The log must hold exactly these two calls in this order, so any extra handle call on
        ' opening or closing fails the equality.
        Assert.That(LogLines, [Is].EqualTo({"OpenFile", "CloseFile"}))
        Assert.That(Poppler("pdfinfo", output), Does.Contain("Pages:           2"))
        Assert.That(Field(Form, "buttonOpen").Enabled, [Is].True)
        Assert.That(Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub OpenFileWithNoProcessorSaysSoAndOpensNothing()
        ' Clearing the private processor field by reflection gives OpenHandle a form with no
        ' processor. If the field name changes, GetField returns Nothing and this line throws.
        Form.GetType().GetField("processor", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Form, Nothing)
        OpenHandle(MakePdf("none.pdf", 1))

        ' Single also fails if more than one message was shown. The wait cursor must be reset on
        ' this early exit too.
        Assert.That(Messages.Single(), Does.StartWith("The PDF processor could not be created"))
        Assert.That(Application.UseWaitCursor, [Is].False)
        Assert.That(Form.PdfHandle, [Is].Null)
    End Sub

    <Test>
    Public Sub TheOptimizeBeforeCloseBoxMakesTheHandleCompressWhatItWrites()
        ' Both runs stamp the default text, CONFIDENTIAL, and only the second ticks the box, so
        ' the two outputs differ only in how Close writes them.
        Dim plain As String = OpenHandle(MakePdf("plain.pdf", 1))
        Execute(Pick("AddStamp"))
        CloseHandle()
        Dim compressed As String = OpenHandle(MakePdf("compressed.pdf", 1))
        Field(Form, "checkBoxAutoOptimize").Checked = True
        Execute(Pick("AddStamp"))
        CloseHandle()

        ' Unticked, the stub's Close sets NoCompression, so the text operator can be read in the
        ' raw bytes. Ticked, CompressContentStreams flate-encodes it. pdftotext decodes the stream
        ' and still finds the word.
        Assert.That(File.ReadAllText(plain), Does.Contain("(CONFIDENTIAL) Tj"))
        Assert.That(File.ReadAllText(compressed), Does.Not.Contain("(CONFIDENTIAL) Tj"))
        Assert.That(Poppler("pdftotext", compressed & " -"), Does.Contain("CONFIDENTIAL"))
    End Sub

    <Test>
    Public Sub PickingAListItemShowsThatSheetAlone()
        ' Each item's text is the assertion message, so a failure names the sheet. The visible
        ' members of the sheets array must be exactly the one just picked.
        For Each name As String In Field(Form, "listBox1").Items
            Dim sheet As Form = Pick(name)
            Assert.That(CType(Field(Form, "sheets"), Form()).Where(Function(s) s.Visible), [Is].EqualTo({sheet}), name)
        Next
    End Sub

    <Test>
    Public Sub AddSquareCircleAddsASquareWithItsColoursAndTexts()
        Dim output As String = OpenHandle(MakePdf("square.pdf", 2))
        Dim sheet As Form = Pick("AddSquareCircle")
        Field(sheet, "editTo").Text = "1"
        Field(sheet, "editText").Text = "Square text"
        Field(sheet, "editAuthor").Text = "Square author"
        Execute(sheet)
        CloseHandle()

        Assert.That(LogLines, Does.Contain("AddSquareCircle"))
        ' Both pages carry exactly one square, so the default From is 0 and editTo 1 reaches the
        ' second page. Single fails on a duplicate.
        For page As Integer = 0 To 1
            Dim square As PdfSharp.Pdf.PdfDictionary = Annotations(output, page).Single()
            Assert.That(square.Elements.GetName("/Subtype"), [Is].EqualTo("/Square"))
            Assert.That(square.Elements.GetString("/Contents") & "|" & square.Elements.GetString("/T"), [Is].EqualTo("Square text|Square author"))
            ' ColorArray reads the COLORREF's low byte as red. So fill [0 0 1] is blue
            ' (0x00FF0000) and border [1 0 0] is red (0x000000FF). /CA 0.25 is an opacity of 25
            ' per cent divided by 100.
            Assert.That(square.Elements("/IC").ToString() & square.Elements("/C").ToString(), [Is].EqualTo("[ 0 0 1 ][ 1 0 0 ]"))
            Assert.That(square.Elements.GetReal("/CA"), [Is].EqualTo(0.25))
            ' Annotate flips top-left coordinates against the 842-point media box. X1 0 is left 0
            ' and Y1 770 is 842 minus bottom 72. X2 72 is right, and Y2 842 is 842 minus top 0.
            Assert.That(square.Elements("/Rect").ToString(), [Is].EqualTo("[ 0 770 72 842 ]"))
        Next
    End Sub

    <Test>
    Public Sub AddTrueTypePDFTextDrawsTheTextInTheFontAtLeftAndTopInInches()
        Dim output As String = OpenHandle(MakePdf("text.pdf", 1))
        Dim sheet As Form = Pick("AddTrueTypePDFText")
        Field(sheet, "editLeft").Text = "1"
        Field(sheet, "editTop").Text = "2"
        Field(sheet, "editText").Text = "Serif"
        Field(sheet, "editFont").Text = "Times New Roman"
        Execute(sheet)
        CloseHandle()

        ' The stub's resolver maps Times New Roman to Liberation Serif, which is the name pdffonts
        ' reports.
        Assert.That(Poppler("pdffonts", output), Does.Contain("Liberation Serif"))
        ' Left 1 and top 2 inches become 72 and 144 points (times 72). pdftotext also measures
        ' from the top, and the regex lets yMin run from 144 up to just under 150 rather than
        ' demanding 144 exactly.
        Assert.That(Poppler("pdftotext", "-bbox " & output & " -"), Does.Match("xMin=""72\.0+"" yMin=""14[4-9]\.\d+"".*>Serif<"))
    End Sub

    <Test>
    Public Sub SetDocumentInfoSetsTheTickedEntriesAndLeavesTheOthers()
        Dim output As String = OpenHandle(MakePdf("info.pdf", 1))
        Dim sheet As Form = Pick("SetDocumentInfo")
        ' The stub keeps an Info entry only when Nothing is passed for it, so the surviving author
        ' shows that an unticked box sends Nothing.
        Field(sheet, "checkBoxAuthor").Checked = False
        Field(sheet, "editTitle").Text = "New title"
        Execute(sheet)
        CloseHandle()

        Dim info As String = Poppler("pdfinfo", output)
        Assert.That(info, Does.Contain("Title:           New title").And.Contain("Author:          Original author"))
        Assert.That(info, Does.Contain("Creator:         BCL Technologies Demo"))
    End Sub

    <Test>
    Public Sub SetDocumentInfoXMPWritesTheValuesToTheMetadataStream()
        Dim output As String = OpenHandle(MakePdf("xmp.pdf", 1))
        Dim sheet As Form = Pick("SetDocumentInfoXMP")
        Field(sheet, "editTitle").Text = "XMP title"
        Execute(sheet)
        CloseHandle()

        ' -meta makes pdfinfo print the catalog's XMP stream, so the values are matched as XML
        ' element text.
        Assert.That(Poppler("pdfinfo", "-meta " & output), Does.Contain(">XMP title<").And.Contain("<xmp:CreatorTool>Contoso Demo<"))
    End Sub
End Class
