Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormRotatePages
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
    ''' Parses from, to and angle in that order, stopping at the first that fails, then rotates the
    ''' range in one call.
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
        ' From and to are not compared, so a reversed range reaches the library as typed.
        If Not Integer.TryParse(editTo.Text, [to]) Then
            MessageBox.Show("To page must be an integer.")
            Return
        End If

        Dim angle As Integer
        ' Any whole number is accepted; the angle is not limited to multiples of 90 here, so e.g.
        ' 45 is passed unchanged.
        If Not Integer.TryParse(editAngle.Text, angle) Then
            MessageBox.Show("Angle must be an integer.")
            Return
        End If

        Application.UseWaitCursor = True
        Try
            ' A COMException is reported and ends the handler before the log line.
            PdfHandle.RotatePages(from, [to], angle)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "RotatePages")
    End Sub
End Class
End Namespace
