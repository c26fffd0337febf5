Imports System.IO
Imports NUnit.Framework
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO

''' <summary>
''' The 17 sheets that were missing, each run through MainForm on a PDF of two A4 pages (595 x 842 points) and checked
''' against SHEETS.md in the written PDF or in the log; then the error paths that the sheets and the handle share.
''' </summary>
<TestFixture>
Public Class SheetTests
    Inherits MainFormHarness

    ''' <summary>
    ''' The file has two pages and a nested outline: Part 1 (page 0) holds Chapter 1 (page 1), then
    ''' Part 2 (page 1) follows. The bookmark tests read these back.
    ''' </summary>
    Private Function Bookmarked() As String
        Return MakePdf("bookmarked.pdf", 2,
            Sub(document)
                document.Outlines.Add("Part 1", document.Pages(0)).Outlines.Add("Chapter 1", document.Pages(1))
                document.Outlines.Add("Part 2", document.Pages(1))
            End Sub)
    End Function

    ''' <summary>
    ''' Single throws unless the page has exactly one annotation, so each use also asserts that
    ''' nothing else was added there.
    ''' </summary>
    Private Shared Function Only(pdf As String, page As Integer) As PdfDictionary
        Return Annotations(pdf, page).Single()
    End Function

    <Test>
    Public Sub AddAttachmentEmbedsTheFileWithItsDescription()
        ' The attachment is written first because the stub reads its bytes during the call and
        ' refuses a file it cannot read.
        File.WriteAllText(Path.Combine(Folder, "notes.txt"), "Minutes")
        Dim output As String = RunSheet("AddAttachment", Nothing, "editFile", Path.Combine(Folder, "notes.txt"), "editDescription", "Meeting notes")

        ' pdfdetach lists the bare name, as the stub embeds the file under Path.GetFileName. The
        ' description is matched in the raw bytes.
        Assert.That(Poppler("pdfdetach", "-list " & output), Does.Contain("1: notes.txt"))
        Assert.That(File.ReadAllText(output), Does.Contain("/Desc(Meeting notes)"))
        Assert.That(LogLines, Does.Contain("AddAttachment"))
    End Sub

    <Test>
    Public Sub AddFreeTextFillsOnlyWhenAColourIsGiven()
        ' The first run gives no colour, and editTo 1 covers both pages. The second gives green
        ' but stops at page 0, so page 1 must stay bare.
        Dim clear As String = RunSheet("AddFreeText", Nothing, "editTo", "1")
        Dim filled As String = RunSheet("AddFreeText", MakePdf("filled.pdf", 2), "editTo", "0", "editFillColor", "#00FF00")

        For page As Integer = 0 To 1
            Dim freeText As PdfDictionary = Only(clear, page)
            Assert.That(freeText.Elements.GetName("/Subtype"), [Is].EqualTo("/FreeText"))
            Assert.That(freeText.Elements.GetString("/Contents"), [Is].EqualTo("Free text"))
            ' The default box runs 72 to 288 across and 72 to 144 down from the top: 842 - 144 =
            ' 698 and 842 - 72 = 770.
            Assert.That(freeText.Elements("/Rect").ToString(), [Is].EqualTo("[ 72 698 288 770 ]"))
            ' A missing /C means the stub received UInt32.MaxValue, the transparent value. #00FF00
            ' arrives as green, [0 1 0].
            Assert.That(freeText.Elements.ContainsKey("/C"), [Is].False)
        Next
        Assert.That(Only(filled, 0).Elements("/C").ToString(), [Is].EqualTo("[ 0 1 0 ]"))
        Assert.That(Annotations(filled, 1), [Is].Empty)
    End Sub

    <Test>
    Public Sub AddHyperlinkAddsALinkToTheUrl()
        Dim output As String = RunSheet("AddHyperlink", Nothing, "editUrl", "http://example.org/a")

        Dim link As PdfDictionary = Only(output, 0)
        Assert.That(link.Elements.GetName("/Subtype"), [Is].EqualTo("/Link"))
        Assert.That(link.Elements.GetDictionary("/A").Elements.GetString("/URI"), [Is].EqualTo("http://example.org/a"))
        ' The default strip runs 72 to 216 across and 72 to 96 down (842 - 746 = 96), so it is 144
        ' by 24 points.
        Assert.That(link.Elements("/Rect").ToString(), [Is].EqualTo("[ 72 746 216 770 ]"))
    End Sub

    <Test>
    Public Sub AddNotePutsAStickyNoteAtLeftAndTop()
        Dim output As String = RunSheet("AddNote", Nothing, "editText", "Remember", "editLeft", "100")

        Dim note As PdfDictionary = Only(output, 0)
        Assert.That(note.Elements.GetName("/Subtype") & " " & note.Elements.GetString("/Contents"), [Is].EqualTo("/Text Remember"))
        ' The stub sizes the icon 24 points from Left/Top, so the box starts at x 100. Its upper
        ' edge of 770 means the default top is 72.
        Assert.That(note.Elements("/Rect").ToString(), Does.StartWith("[ 100 ").And.EndWith(" 770 ]"))
    End Sub

    <Test>
    Public Sub AddRubberStampAddsTheChosenStandardStamp()
        ' Final is one of the stub's five accepted names. Any other name is refused before an
        ' annotation is added.
        Dim output As String = RunSheet("AddRubberStamp", Nothing, "comboStamp", "Final")

        Dim stamp As PdfDictionary = Only(output, 0)
        Assert.That(stamp.Elements.GetName("/Subtype") & stamp.Elements.GetName("/Name"), [Is].EqualTo("/Stamp/Final"))
        ' The Rect reads left 72, bottom 842 - 722 = 120, right 216, and top 842 - 770 = 72.
        Assert.That(stamp.Elements("/Rect").ToString(), [Is].EqualTo("[ 72 722 216 770 ]"))
    End Sub

    <Test>
    Public Sub AddStampDrawsTheTextCentredOnEachPageInItsColour()
        ' editTo 1 spreads the stamp over both pages, so exactly two SECRET words are expected.
        Dim output As String = RunSheet("AddStamp", Nothing, "editTo", "1", "editText", "SECRET")

        Dim words As String = Poppler("pdftotext", "-bbox " & output & " -")
        Dim centres = Text.RegularExpressions.Regex.Matches(words, "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">SECRET<")
        Assert.That(centres.Count, [Is].EqualTo(2))
        For Each word As Text.RegularExpressions.Match In centres
            ' Each word box's midpoint must sit at the page centre: 595 / 2 = 297.5 across and 842
            ' / 2 = 421 down. The vertical check allows 6 points against 1 across.
            Assert.That((CDbl(word.Groups(1).Value) + CDbl(word.Groups(3).Value)) / 2, [Is].EqualTo(297.5).Within(1))
            Assert.That((CDbl(word.Groups(2).Value) + CDbl(word.Groups(4).Value)) / 2, [Is].EqualTo(421).Within(6))
        Next
        ' 1 0 0 rg is a red fill, because the default colour's low COLORREF byte becomes red.
        Assert.That(File.ReadAllText(output), Does.Contain("1 0 0 rg"))
    End Sub

    <Test>
    Public Sub AddStamp2DrawsTheTextFromLeftAndTopInTheFont()
        Dim output As String = RunSheet("AddStamp2", Nothing, "editFont", "Courier New", "editLeft", "100", "editTop", "200")

        ' yMin may read 199.9… or 200.0… to absorb rounding of the 200-point top. Courier New
        ' resolves to Liberation Mono, and the default colour draws blue.
        Assert.That(Poppler("pdftotext", "-bbox " & output & " -"), Does.Match("xMin=""100\.0+"" yMin=""(199\.9|200\.0)\d+"".*>Approved<"))
        Assert.That(Poppler("pdffonts", output), Does.Contain("Liberation Mono"))
        Assert.That(File.ReadAllText(output), Does.Contain("0 0 1 rg"))
    End Sub

    <Test>
    Public Sub AddWatermarkDrawsTurnedTextUnderThePageAtItsOpacity()
        ' The input page already fills a square, so the watermark stream can be told apart from
        ' the page's own.
        Dim output As String = RunSheet("AddWatermark", MakePdf("drawn.pdf", 1, Sub(document) document.Pages(0).Contents.AppendContent().CreateStream(Text.Encoding.ASCII.GetBytes("0 0 100 100 re f"))))

        Dim contents As PdfArray = PdfReader.Open(output, PdfDocumentOpenMode.Import).Pages(0).Contents
        Dim first As String = Text.Encoding.ASCII.GetString(CType(contents.Elements.GetReference(0).Value, PdfDictionary).Stream.Value)
        ' Prepend makes the watermark the first content stream. 0.7071068 is the cosine and sine
        ' of the 45-degree turn about the page centre.
        Assert.That(first, Does.Contain("0.7071068 0.7071068 -0.7071068 0.7071068").And.Contain("(DRAFT) Tj"))
        ' The original re f drawing must stay last so it paints over the watermark. /ca 0.5 is an
        ' opacity of 50 per cent divided by 100, and \b rejects values such as 0.55.
        Assert.That(Text.Encoding.ASCII.GetString(CType(contents.Elements.GetReference(contents.Elements.Count - 1).Value, PdfDictionary).Stream.Value), Does.Contain("re f"))
        Assert.That(File.ReadAllText(output), Does.Match("/ca 0\.5\b"))
    End Sub

    <Test>
    Public Sub AppendBookmarkAddsATopLevelBookmarkAfterTheOthers()
        ' editPage 1 is zero-based, so it means the second page, the one Part 2 opens.
        Dim output As String = RunSheet("AppendBookmark", Bookmarked(), "editTitle", "Index", "editPage", "1")

        Dim outlines As PdfOutlineCollection = PdfReader.Open(output, PdfDocumentOpenMode.Modify).Outlines
        ' Only top-level titles are listed, so Chapter 1 stays under Part 1 and Index must come
        ' last.
        Assert.That(outlines.Select(Function(outline) outline.Title), [Is].EqualTo({"Part 1", "Part 2", "Index"}))
        ' SameAs compares references, proving that both bookmarks open the same page object.
        Assert.That(outlines(2).DestinationPage.Reference, [Is].SameAs(outlines(1).DestinationPage.Reference))
    End Sub

    <Test>
    Public Sub DeleteAllBookmarksRemovesTheOutline()
        Dim output As String = RunSheet("DeleteAllBookmarks", Bookmarked())

        ' The stub also removes /Outlines from the catalog, so the titles must be gone from the
        ' written bytes, not only from the collection.
        Assert.That(PdfReader.Open(output, PdfDocumentOpenMode.Modify).Outlines, [Is].Empty)
        Assert.That(File.ReadAllText(output), Does.Not.Contain("Part 1"))
    End Sub

    <Test>
    Public Sub ExtractAllBookmarksLogsThemDepthFirst()
        RunSheet("ExtractAllBookmarks", Bookmarked())

        ' The exact list pins the order, the two-space indent of the nested Chapter, the
        ' zero-based pages, and the placement of the lines between the sheet's name and CloseFile.
        Assert.That(LogLines, [Is].EqualTo({"OpenFile", "ExtractAllBookmarks", "Part 1 (page 0)", "  Chapter 1 (page 1)", "Part 2 (page 1)", "CloseFile"}))
    End Sub

    <Test>
    Public Sub ExtractAllHyperlinksLogsTheLinksOfEveryPage()
        ' The handle stays open across both sheets, so the extractor sees the links just added.
        OpenHandle(MakePdf("links.pdf", 2))
        Dim sheet As Form = Pick("AddHyperlink")
        Field(sheet, "editTo").Text = "1"
        Execute(sheet)
        Execute(Pick("ExtractAllHyperlinks"))

        ' Skip(2) drops OpenFile and AddHyperlink. Both pages carry the default URL because editTo
        ' was 1.
        Assert.That(LogLines.Skip(2), [Is].EqualTo({"ExtractAllHyperlinks", "page 0: http://www.example.com", "page 1: http://www.example.com"}))
    End Sub

    <Test>
    Public Sub GetDocumentInfoLogsTheFiveEntries()
        RunSheet("GetDocumentInfo", MakePdf("info.pdf", 1, Sub(document) document.Info.Title = "Report"))

        ' Skip(2) drops OpenFile and the sheet's name. Empty Subject and Keywords are logged as
        ' the label and a space.
        Assert.That(LogLines.Skip(2).Take(4), [Is].EqualTo({"Title: Report", "Author: Original author", "Subject: ", "Keywords: "}))
        ' Index 6 is the fifth entry. Creator is matched only by its label because the test never
        ' sets it.
        Assert.That(LogLines(6), Does.StartWith("Creator: "))
    End Sub

    <Test>
    Public Sub GetPageCountLogsIt()
        RunSheet("GetPageCount", MakePdf("three.pdf", 3))

        Assert.That(LogLines, Does.Contain("Page count: 3"))
    End Sub

    <Test>
    Public Sub GetPageRotationLogsThatPagesRotation()
        ' Only the second page is turned, so logging 90 shows that the zero-based editPage picked
        ' it.
        RunSheet("GetPageRotation", MakePdf("turned.pdf", 2, Sub(document) document.Pages(1).Rotate = 90), "editPage", "1")

        Assert.That(LogLines, Does.Contain("Rotation: 90"))
    End Sub

    <Test>
    Public Sub GetPageSizeLogsThatPagesSizeInPoints()
        ' Page 1 gets a 612 by 792 media box while page 0 stays A4, so these numbers can come only
        ' from the requested page.
        RunSheet("GetPageSize", MakePdf("letter.pdf", 2, Sub(document) document.Pages(1).MediaBox = New PdfRectangle(New PdfSharp.Drawing.XRect(0, 0, 612, 792))), "editPage", "1")

        Assert.That(LogLines, Does.Contain("Width: 612, Height: 792"))
    End Sub

    <Test>
    Public Sub RotatePagesSetsTheRotationOfEachPage()
        Dim output As String = RunSheet("RotatePages", MakePdf("three.pdf", 3), "editTo", "1", "editAngle", "-90")

        ' -90 becomes (-90 Mod 360 + 360) Mod 360 = 270. Pages 0 to 1 are pdfinfo's one-based
        ' pages 1 and 2, and page 3 keeps 0.
        Assert.That(Poppler("pdfinfo", "-l 3 " & output), Does.Match("Page +1 rot: +270\s[\s\S]*Page +2 rot: +270\s[\s\S]*Page +3 rot: +0\s"))
    End Sub

    <Test>
    Public Sub ExecuteWithNoHandleOpenAsksForOne()
        ' No handle is opened, so the sheet must stop in the form. The log stays empty, and only
        ' the request is shown.
        Execute(Pick("AddNote"))

        Assert.That(Messages, [Is].EqualTo({"You have to open a handle first."}))
        Assert.That(LogLines, [Is].Empty)
    End Sub

    <Test>
    Public Sub AFieldThatDoesNotParseStopsBeforeTheCall()
        ' A Left that is not a double must stop before the handle call. The log holds only open
        ' and close, and the output has no text.
        Dim output As String = RunSheet("AddStamp2", Nothing, "editLeft", "left")

        Assert.That(Messages, [Is].EqualTo({"Left must be a double."}))
        Assert.That(LogLines, [Is].EqualTo({"OpenFile", "CloseFile"}))
        Assert.That(Poppler("pdftotext", output & " -").Trim(), [Is].Empty)
    End Sub

    <Test>
    Public Sub APageOutsideTheDocumentIsRefusedByTheHandle()
        RunSheet("AddNote", Nothing, "editTo", "2")

        ' editTo 2 on a two-page file fails the stub's CheckPages, and its message is shown
        ' unchanged. The refused call is not logged, and the wait cursor must be reset after the
        ' exception.
        Assert.That(Messages, [Is].EqualTo({"Page 2 is outside the document, whose pages are 0 to 1."}))
        Assert.That(LogLines, [Is].EqualTo({"OpenFile", "CloseFile"}))
        Assert.That(Application.UseWaitCursor, [Is].False)
    End Sub

    <Test>
    Public Sub RotatePagesRefusesAnAngleThatIsNoMultipleOf90()
        Dim output As String = RunSheet("RotatePages", Nothing, "editAngle", "45")

        ' CheckPages passes first, then 45 Mod 90 = 45 fails the angle check. No page is rotated,
        ' so pdfinfo still reports 0.
        Assert.That(Messages, [Is].EqualTo({"Angle 45 is no multiple of 90."}))
        Assert.That(Poppler("pdfinfo", output), Does.Contain("Page rot:        0"))
    End Sub
End Class
