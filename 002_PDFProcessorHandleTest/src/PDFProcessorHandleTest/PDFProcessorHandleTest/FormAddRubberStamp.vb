Imports System.Runtime.InteropServices
Imports BCL.easyPDF8.Interop.EasyPDFProcessor

Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Public Class FormAddRubberStamp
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
        ' Preselects the first stamp so that SelectedItem is set by the time Execute is pressed;
        ' this needs the combo to hold at least one item after InitializeComponent, or setting
        ' index 0 throws.
        comboStamp.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Validates the page range and the four edges in order, stopping at the first bad field, then
    ''' passes the chosen stamp's text to AddRubberStamp.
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

        Dim leftPos As Double
        ' Double.TryParse follows the current culture, e.g. "100.5" gives 100.5 where the period
        ' is the decimal separator.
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

        ' The stamp name is the item's ToString text, so the combo's entries are passed to the
        ' library exactly as listed.
        Dim stampName As String = comboStamp.SelectedItem.ToString()

        Application.UseWaitCursor = True
        Try
            PdfHandle.AddRubberStamp(from, [to], leftPos, topPos, rightPos, bottomPos, stampName)
        Catch ex As COMException
            Utils.ShowError(ex)
            Return
        End Try
        Application.UseWaitCursor = False
        Utils.Log(Me, "AddRubberStamp")
    End Sub
End Class
End Namespace
