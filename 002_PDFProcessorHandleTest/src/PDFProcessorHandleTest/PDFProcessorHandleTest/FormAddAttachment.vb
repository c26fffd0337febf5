Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormAddAttachment
    ''' <summary>
    ''' Each read calls Utils.GetHandle afresh, so the click handler fetches the handle twice: once
    ''' for the null check and once for the call.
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

        Dim fileName As String = editFile.Text
        ' An empty path stops the handler before any library call, but a path of only spaces still
        ' passes.
        If fileName = String.Empty Then
            MessageBox.Show("Please specify File.")
            Return
        End If

        Dim description As String = editDescription.Text

        Application.UseWaitCursor = True
        Try
            ' Only a COMException is caught; it is reported and the success log line is skipped.
            PdfHandle.AddAttachment(fileName, description)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "AddAttachment")
    End Sub
End Class
End Namespace
