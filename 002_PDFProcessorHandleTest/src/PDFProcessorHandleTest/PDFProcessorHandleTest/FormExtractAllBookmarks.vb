Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormExtractAllBookmarks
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

    Private Sub buttonExecute_Click(ByVal sender As Object, ByVal e As EventArgs)
        If PdfHandle Is Nothing Then
            MessageBox.Show("You have to open a handle first.")
            Return
        End If

        ' Assigned only inside the Try; the catch returns, so the loop below runs only after a
        ' successful call.
        Dim bookmarks As String()

        Application.UseWaitCursor = True
        Try
            bookmarks = PdfHandle.ExtractAllBookmarks()
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "ExtractAllBookmarks")
        ' Logs each returned entry on its own line after the method name, in the order returned;
        ' an empty array logs only the name.
        For Each bookmark As String In bookmarks
            Utils.Log(Me, bookmark)
        Next
    End Sub
End Class
End Namespace
