Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormAddStamp
    ''' <summary>
    ''' Each read calls Utils.GetHandle afresh.
    ''' </summary>
    Private ReadOnly Property PdfHandle() As PDFProcessorHandle
        Get
            Return Utils.GetHandle(Me)
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Takes a page range and text styling but no position; compare AddStamp2, which adds a left
    ''' and a top.
    ''' </summary>
    Private Sub buttonExecute_Click(ByVal sender As Object, ByVal e As EventArgs)
        If PdfHandle Is Nothing Then
            MessageBox.Show("You have to open a handle first.")
            Return
        End If

        Dim from As Integer
        If Not Integer.TryParse(editFrom.Text, from) Then
            MessageBox.Show("From page must be an integer.")
            Return
        End If

        Dim [to] As Integer
        If Not Integer.TryParse(editTo.Text, [to]) Then
            MessageBox.Show("To page must be an integer.")
            Return
        End If

        ' Stamp text is not checked, unlike the font name just below.
        Dim text As String = editText.Text

        Dim font As String = editFont.Text
        ' An empty font name stops the handler; the name itself is not validated here and is left
        ' to the library.
        If font = String.Empty Then
            MessageBox.Show("Please specify Font.")
            Return
        End If

        Dim sizeFont As Double
        ' Size parses as Double under the current culture, so "12" gives 12.0; zero or negative
        ' values are not rejected.
        If Not Double.TryParse(editSize.Text, sizeFont) Then
            MessageBox.Show("Font size must be a double.")
            Return
        End If

        Dim color As UInteger
        ' Utils.ParseColor decides which color texts are valid; a false result stops the handler
        ' before any call.
        If Not Utils.ParseColor(editColor.Text, color) Then
            MessageBox.Show("Color is invalid.")
            Return
        End If

        Application.UseWaitCursor = True
        Try
            PdfHandle.AddStamp(from, [to], text, font, sizeFont, color)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "AddStamp")
    End Sub
End Class
End Namespace
