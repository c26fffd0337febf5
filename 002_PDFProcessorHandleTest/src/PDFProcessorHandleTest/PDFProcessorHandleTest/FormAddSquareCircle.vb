' Collects a page range, rectangle bounds, border width, annotation text, author, subject, shape
' choice, fill and border colors, and opacity from the form's fields, then adds the annotation
' through the processor handle tied to this form. Fields are checked one at a time in a fixed
' order, and the first bad one stops the click with a message. The wait cursor stays on for the
' duration of the processor call. A COM failure is reported to the user, and a successful call is
' logged.
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormAddSquareCircle
    ''' <summary>
    ''' Nothing is cached, so each time the property is read, Utils.GetHandle is called again for
    ''' this form.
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
        ' Checked first, so a missing handle is reported before any field is parsed.
        If PdfHandle Is Nothing Then
            MessageBox.Show("You have to open a handle first.")
            Return
        End If

        Dim from As Integer
        ' Each TryParse failure shows its own message and returns at once, so later fields go
        ' unchecked and nothing is added.
        If Not Integer.TryParse(editFrom.Text, from) Then
            MessageBox.Show("From page must be an integer.")
            Return
        End If

        Dim [to] As Integer
        If Not Integer.TryParse(editTo.Text, [to]) Then
            MessageBox.Show("To page must be an integer.")
            Return
        End If

        Dim leftPos As Double
        If Not Double.TryParse(editLeft.Text, leftPos) Then
            MessageBox.Show("Left must be a double.")
            Return
        End If

        Dim topPos As Double
        If Not Double.TryParse(editTop.Text, topPos) Then
            MessageBox.Show("Top must be a double.")
            Return
        End If

        Dim rightPos As Double
        If Not Double.TryParse(editRight.Text, rightPos) Then
            MessageBox.Show("Right must be a double.")
            Return
        End If

        Dim bottomPos As Double
        If Not Double.TryParse(editBottom.Text, bottomPos) Then
            MessageBox.Show("Bottom must be a double.")
            Return
        End If

        Dim borderWidth As Double
        If Not Double.TryParse(editBorderWidth.Text, borderWidth) Then
            MessageBox.Show("Border width must be a double.")
            Return
        End If

        Dim annotationText As String = editText.Text
        Dim author As String = editAuthor.Text
        Dim subject As String = editSubject.Text
        ' The shape flag passed on is True only when radioRectangular is checked.
        Dim rectangular As Boolean = radioRectangular.Checked

        Dim fillColor As UInteger
        ' Utils.ParseColor returns False for text it rejects, and the click stops with a message.
        If Not Utils.ParseColor(editFillColor.Text, fillColor) Then
            MessageBox.Show("Fill color is invalid.")
            Return
        End If

        Dim borderColor As UInteger
        If Not Utils.ParseColor(editBorderColor.Text, borderColor) Then
            MessageBox.Show("Border color is invalid.")
            Return
        End If

        Dim opacityValue As Double
        If Not Double.TryParse(editOpacity.Text, opacityValue) Then
            MessageBox.Show("Opacity must be a double.")
            Return
        End If

        Application.UseWaitCursor = True
        Try
            PdfHandle.AddSquareCircle(from, [to], leftPos, topPos, rightPos, bottomPos, borderWidth, annotationText, author, subject, rectangular, fillColor, borderColor, opacityValue)
        Catch ex As System.Runtime.InteropServices.COMException
            ' The cursor is reset before any dialog appears, so a prompt is never shown under the
            ' busy cursor.
            Application.UseWaitCursor = False
            ' This one COM error code gets a Yes/No prompt, and Yes opens a browser page. Any
            ' other COM error shows its message.
            If ex.ErrorCode = -2147155956 Then
                If MessageBox.Show("Your license has expired." & Environment.NewLine & Environment.NewLine & "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
                End If
            Else
                MessageBox.Show(ex.Message)
            End If

            ' Returning here skips the log line, so only successful calls are logged.
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "AddSquareCircle")
    End Sub
End Class
End Namespace
