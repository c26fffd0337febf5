Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormGetPageRotation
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

        Dim page As Integer
        ' Page must be a whole number; its range is not checked here, so an out-of-range page goes
        ' to the library as typed.
        If Not Integer.TryParse(editPage.Text, page) Then
            MessageBox.Show("Page must be an integer.")
            Return
        End If

        Dim rotation As Integer

        Application.UseWaitCursor = True
        Try
            ' The rotation comes back as the return value, not through an argument.
            rotation = PdfHandle.GetPageRotation(page)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "GetPageRotation")
        ' Logged with &, so a rotation of 90 appears as "Rotation: 90".
        Utils.Log(Me, "Rotation: " & rotation)
    End Sub
End Class
End Namespace
