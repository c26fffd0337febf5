' Collects form inputs and stamps TrueType text onto a page range of the PDF held by the form's
' processor handle. The Execute click handler first checks that a handle exists, then parses and
' validates each field in turn, stopping with a message at the first bad one. Only when all fields
' pass does it call AddTrueTypePDFText, with a wait cursor shown during the call. A success is
' logged, and COM errors are caught and reported instead of propagating.
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Public Partial Class FormAddTrueTypePDFText

    ''' <summary>
    ''' Fetched through Utils.GetHandle on every read, so the handle is never cached in this form.
    ''' </summary>
    Private ReadOnly Property PdfHandle As PDFProcessorHandle
        Get
            Return Utils.GetHandle(Me)
        End Get
    End Property
    Public Sub New()
        InitializeComponent()
        ' Preselects the first embedding option so SelectedItem is set when Execute later calls
        ' ToString on it.
        comboEmbedding.SelectedIndex = 0
    End Sub

    Private Sub buttonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonExecute.Click
        If PdfHandle Is Nothing Then
            MessageBox.Show("You have to open a handle first.")
            Return
        End If

        Dim pageFrom As Integer
        If Not Integer.TryParse(editFrom.Text, pageFrom) Then
            MessageBox.Show("From page must be an integer.")
            Return
        End If

        Dim pageTo As Integer
        If Not Integer.TryParse(editTo.Text, pageTo) Then
            MessageBox.Show("To page must be an integer.")
            Return
        End If

        Dim left As Double
        If Not Double.TryParse(editLeft.Text, left) Then
            MessageBox.Show("Left must be a double.")
            Return
        End If

        Dim top As Double
        If Not Double.TryParse(editTop.Text, top) Then
            MessageBox.Show("Top must be a double.")
            Return
        End If

        ' Text is passed as typed; unlike the font name, an empty value is not rejected.
        Dim text As String = editText.Text

        Dim font As String = editFont.Text
        If font = String.Empty Then
            MessageBox.Show("Please specify Font.")
            Return
        End If

        Dim sizeFont As Double
        If Not Double.TryParse(textSize.Text, sizeFont) Then
            MessageBox.Show("Font size must be a double.")
            Return
        End If

        Dim embedding As prcFontEmbedding
        ' Maps the combo's display strings to embedding modes, so these literals must match the
        ' combo items exactly.
        Select Case comboEmbedding.SelectedItem.ToString()
            Case "Embed font subset"
                embedding = prcFontEmbedding.prcFontEmbedding_Subset
            Case "Do not embed font"
                embedding = prcFontEmbedding.prcFontEmbedding_None
            Case "Embed full font"
                embedding = prcFontEmbedding.prcFontEmbedding_Full
            Case Else
                MessageBox.Show("Font is invalid.")
                Return
        End Select

        Dim color As UInteger
        ' On success, color holds the unsigned value that is passed to the processor.
        If Not Utils.ParseColor(editColor.Text, color) Then
            MessageBox.Show("Color is invalid.")
            Return
        End If

        Application.UseWaitCursor = True

        Try
            PdfHandle.AddTrueTypePDFText(pageFrom, pageTo, left, top, text, font, sizeFont, embedding, color)
        Catch ex As System.Runtime.InteropServices.COMException
            Application.UseWaitCursor = False

            ' This one COM error code gets a license-expired prompt offering to open a browser;
            ' every other COM error shows its own message.
            If ex.ErrorCode = -2147155956 Then

                If MessageBox.Show("Your license has expired." & Environment.NewLine & Environment.NewLine &
                                   "Would you like to request a trial extension? Clicking Yes will launch " &
                                   "your web browser.", "License Expired", MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
                End If
            Else
                MessageBox.Show(ex.Message)
            End If
            ' Returning here skips resetting the cursor again and the success log below.
            Return
        End Try

        Application.UseWaitCursor = False
        Utils.Log(Me, "AddTrueTypePDFText")
    End Sub
End Class
End Namespace
