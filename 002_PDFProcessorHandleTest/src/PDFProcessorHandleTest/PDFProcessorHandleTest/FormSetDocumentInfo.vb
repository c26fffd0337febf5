' Lets the user pick which of five document-information fields to set on an open PDF processor
' handle, and applies them all in one call. Each checkbox enables its text box, and unchecked
' fields are sent as Nothing. Execute needs a handle first, shows a wait cursor during the call,
' reports COM errors, and logs only on success.
Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Public Partial Class FormSetDocumentInfo
	Public Sub New()
		Me.InitializeComponent()
	End Sub

    ''' <summary>
    ''' Read through Utils.GetHandle each time it is used; Nothing means no handle, which Execute
    ''' checks first.
    ''' </summary>
    Private ReadOnly Property PdfHandle() As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorHandle
        Get
            Return Utils.GetHandle(Me)
        End Get
    End Property

    Private Sub buttonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PdfHandle Is Nothing Then
            System.Windows.Forms.MessageBox.Show("You have to open a handle first.")
            Return
        End If

        ' Object rather than String so an unchecked field stays Nothing, kept apart from an empty
        ' string typed into a checked box.
        Dim title As Object = Nothing
        If checkBoxTitle.Checked Then
            title = editTitle.Text
        End If

		Dim author As Object = Nothing
        If checkBoxAuthor.Checked Then
            author = editAuthor.Text
        End If

		Dim subject As Object = Nothing
        If checkBoxSubject.Checked Then
            subject = editSubject.Text
        End If

		Dim keywords As Object = Nothing
        If checkBoxKeywords.Checked Then
            keywords = editKeywords.Text
        End If

		Dim creator As Object = Nothing
        If checkBoxCreator.Checked Then
            creator = editCreator.Text
        End If

        Application.UseWaitCursor = True
        Try
            PdfHandle.SetDocumentInfo(title, author, subject, keywords, creator)
        Catch ex As System.Runtime.InteropServices.COMException
            ' Resetting the cursor before any message box keeps it off the dialog; the success
            ' path resets it after the Try.
            Application.UseWaitCursor = False

            ' This code is handled as an expired license with a Yes/No prompt; other COM errors
            ' just show their message.
            If ex.ErrorCode = &H8005000C Then
                If System.Windows.Forms.MessageBox.Show("Your license has expired." + System.Environment.NewLine + System.Environment.NewLine + "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.Yes Then
                    System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
                End If
            Else
                MessageBox.Show(ex.Message)
            End If
            Return
        End Try
        Application.UseWaitCursor = False

        ' Reached only when SetDocumentInfo raised no COMException.
        Utils.Log(Me, "SetDocumentInfo")
    End Sub

    ''' <summary>
    ''' Each of these handlers enables its text box exactly while its checkbox is checked.
    ''' </summary>
    Private Sub checkBoxTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editTitle.Enabled = checkBoxTitle.Checked
    End Sub

    Private Sub checkBoxAuthor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editAuthor.Enabled = checkBoxAuthor.Checked
    End Sub

    Private Sub checkBoxSubject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editSubject.Enabled = checkBoxSubject.Checked
    End Sub

    Private Sub checkBoxKeywords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editKeywords.Enabled = checkBoxKeywords.Checked
    End Sub

    Private Sub checkBoxCreator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        editCreator.Enabled = checkBoxCreator.Checked
    End Sub
End Class
End Namespace
