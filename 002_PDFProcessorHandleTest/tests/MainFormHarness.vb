Imports System.IO
Imports System.Reflection
Imports NUnit.Framework
Imports PdfSharp.Pdf
Imports PdfSharp.Pdf.IO
Imports PDFProcessorHandleTest.PDFProcessorHandleTest

''' <summary>
''' Uses the real MainForm as a user would: picks list items, fills in sheets and presses their buttons. The file
''' dialogs it opens are answered with the names queued in FileNames, and its message boxes are closed and recorded
''' in Messages, so that no test waits on a dialog.
''' </summary>
Public MustInherit Class MainFormHarness
    Protected Form As MainForm
    Protected Folder As String
    Protected Messages As List(Of String)
    Protected FileNames As Queue(Of String)
    Private WithEvents answerer As Timer

    <SetUp>
    Public Sub ShowMainForm()
        Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Messages = New List(Of String)
        FileNames = New Queue(Of String)
        answerer = New Timer With {.Interval = 50, .Enabled = True}
        Form = New MainForm()
        Form.Show()
    End Sub

    <TearDown>
    Public Sub CloseMainForm()
        answerer.Dispose()
        Form.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles answerer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(Field(open, "msgbox_text"))
                open.Close()
            ElseIf open.GetType().Name = "DialogForm" AndAlso FileNames.Count = 0 Then
                open.Close()
            ElseIf open.GetType().Name = "DialogForm" Then
                ' Confirmed after this tick, so that a box the dialog shows in turn is answered by the next one.
                Dim dialog As Object = Field(open, "owner")
                Dim confirm As Button = Field(dialog, "openSaveButton")
                Field(dialog, "fileNameComboBox").Text = FileNames.Dequeue()
                open.BeginInvoke(New MethodInvoker(AddressOf confirm.PerformClick))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A private field of the object, declared by its class or a base class; "_" &amp; name where it is WithEvents.
    ''' </summary>
    Protected Shared Function Field(target As Object, name As String) As Object
        Dim type As Type = target.GetType()
        Do
            For Each found As FieldInfo In {type.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic), type.GetField("_" & name, BindingFlags.Instance Or BindingFlags.NonPublic)}
                If found IsNot Nothing Then Return found.GetValue(target)
            Next
            type = type.BaseType
        Loop
    End Function

    ''' <summary>
    ''' A PDF of blank A4 pages in the test's folder, with an author in its document info, changed further by change.
    ''' </summary>
    Protected Function MakePdf(name As String, pages As Integer, Optional change As Action(Of PdfDocument) = Nothing) As String
        Dim document As New PdfDocument()
        For page As Integer = 1 To pages
            document.AddPage()
        Next
        document.Info.Author = "Original author"
        change?.Invoke(document)
        document.Save(Path.Combine(Folder, name))
        Return Path.Combine(Folder, name)
    End Function

    ''' <summary>
    ''' Opens a handle on the input (a new two-page PDF when none is given), picks the sheet, fills in its fields
    ''' given as name and text pairs, presses its button and closes the handle; returns the output PDF.
    ''' </summary>
    Protected Function RunSheet(name As String, input As String, ParamArray fields As String()) As String
        Dim output As String = OpenHandle(If(input, MakePdf(name & ".pdf", 2)))
        Dim sheet As Form = Pick(name)
        For index As Integer = 0 To fields.Length - 1 Step 2
            Field(sheet, fields(index)).Text = fields(index + 1)
        Next
        Execute(sheet)
        CloseHandle()
        Return output
    End Function

    ''' <summary>
    ''' Presses OpenFile() and answers its dialogs with the input and an output beside it; returns the output.
    ''' </summary>
    Protected Function OpenHandle(input As String) As String
        Dim output As String = Path.Combine(Folder, "out-" & Path.GetFileName(input))
        FileNames.Enqueue(input)
        FileNames.Enqueue(output)
        Field(Form, "openFileDialog1").InitialDirectory = Folder
        Field(Form, "saveFileDialog1").InitialDirectory = Folder
        Field(Form, "buttonOpen").PerformClick()
        Return output
    End Function

    Protected Sub CloseHandle()
        Field(Form, "buttonClose").PerformClick()
    End Sub

    ''' <summary>
    ''' Picks the list item and returns the sheet that MainForm shows for it.
    ''' </summary>
    Protected Function Pick(name As String) As Form
        Field(Form, "listBox1").SelectedItem = name
        Return CType(Field(Form, "sheets"), Form()).Single(Function(sheet) sheet.Text = name)
    End Function

    Protected Shared Sub Execute(sheet As Form)
        Field(sheet, "buttonExecute").PerformClick()
    End Sub

    Protected ReadOnly Property LogLines As String()
        Get
            Return Field(Form, "textBoxLog").Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        End Get
    End Property

    ''' <summary>
    ''' What a poppler tool (pdfinfo, pdftotext, pdfdetach) prints for the file.
    ''' </summary>
    Protected Shared Function Poppler(tool As String, arguments As String) As String
        Dim start As New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using run As Process = Process.Start(start)
            Return run.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' The annotations of a page of a written PDF.
    ''' </summary>
    Protected Shared Function Annotations(pdf As String, page As Integer) As List(Of PdfDictionary)
        Return PdfReader.Open(pdf, PdfDocumentOpenMode.Import).Pages(page).Annotations.Cast(Of PdfDictionary).ToList()
    End Function
End Class
