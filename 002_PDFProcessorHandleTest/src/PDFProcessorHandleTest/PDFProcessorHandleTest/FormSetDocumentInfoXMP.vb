' A form that writes selected document info fields (title, author, subject, keywords, creator)
' through the current processor handle's SetDocumentInfoXMP call. Each checkbox enables its edit
' box and decides whether that box's text is sent. A handle must already be open; a successful
' call is logged through Utils.Log.
Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormSetDocumentInfoXMP

    ''' <summary>
    ''' Read through Utils.GetHandle on every access rather than cached, so the form always uses
    ''' whichever handle is current.
    ''' </summary>
    Private ReadOnly Property PdfHandle() As PDFProcessorHandle
        Get
            Return Utils.GetHandle(Me)
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub buttonExecute_Click(sender As Object, e As EventArgs)
        If PdfHandle Is Nothing Then
            MessageBox.Show("You have to open a handle first.")
            Return
        End If

        ' Each field is typed Object and stays Nothing unless its checkbox is ticked, so only
        ' ticked fields carry their text into the call.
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
            PdfHandle.SetDocumentInfoXMP(title, author, subject, keywords, creator)
        Catch e2 As COMException
            ' The wait cursor is cleared before any message box appears.
            Application.UseWaitCursor = False
            ' This COM error code is handled as an expired license and offers to open a browser;
            ' any other COM error just shows its message.
            If e2.ErrorCode = &H8005000C Then
                If MessageBox.Show("Your license has expired." + Environment.NewLine + Environment.NewLine + "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
                End If
            Else
                MessageBox.Show(e2.Message)
            End If
            ' Returning here skips the log, so only successful calls are logged.
            Return
        End Try

        Application.UseWaitCursor = False
        Utils.Log(Me, "SetDocumentInfoXMP")
    End Sub

    ''' <summary>
    ''' Keeps the edit box enabled only while the checkbox that gates its value is ticked.
    ''' </summary>
    Private Sub checkBoxTitle_CheckedChanged(sender As Object, e As EventArgs)
        editTitle.Enabled = checkBoxTitle.Checked
    End Sub

    Private Sub checkBoxAuthor_CheckedChanged(sender As Object, e As EventArgs)
        editAuthor.Enabled = checkBoxAuthor.Checked
    End Sub

    Private Sub checkBoxSubject_CheckedChanged(sender As Object, e As EventArgs)
        editSubject.Enabled = checkBoxSubject.Checked
    End Sub

    Private Sub checkBoxKeywords_CheckedChanged(sender As Object, e As EventArgs)
        editKeywords.Enabled = checkBoxKeywords.Checked
    End Sub

    Private Sub checkBoxCreator_CheckedChanged(sender As Object, e As EventArgs)
        editCreator.Enabled = checkBoxCreator.Checked
    End Sub

End Class
End Namespace
