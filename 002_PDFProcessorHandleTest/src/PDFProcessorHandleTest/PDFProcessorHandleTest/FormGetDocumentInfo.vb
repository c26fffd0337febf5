Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormGetDocumentInfo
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

        ' These five locals start as Nothing, and whatever GetDocumentInfo leaves in them is what
        ' gets logged below.
        Dim title As Object = Nothing
        Dim author As Object = Nothing
        Dim subject As Object = Nothing
        Dim keywords As Object = Nothing
        Dim creator As Object = Nothing

        Application.UseWaitCursor = True
        Try
            ' A COMException here ends the handler before any field is logged.
            PdfHandle.GetDocumentInfo(title, author, subject, keywords, creator)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "GetDocumentInfo")
        ' VB's & treats a Nothing operand as an empty string, so an entry left unset logs as its
        ' label alone, e.g. "Title: ".
        Utils.Log(Me, "Title: " & title)
        Utils.Log(Me, "Author: " & author)
        Utils.Log(Me, "Subject: " & subject)
        Utils.Log(Me, "Keywords: " & keywords)
        Utils.Log(Me, "Creator: " & creator)
    End Sub
End Class
End Namespace
