' Hosts a set of operation forms inside one panel and switches between them from a list, while
' owning the one PDF processor and the single open handle they all work on. The processor is
' created once at construction. Opening asks for an input path and then an output path, and stores
' the handle the processor returns. Closing releases that handle, and the Open and Close buttons
' are toggled so that only one handle exists at a time. Embedded forms reach the handle and the
' log through PdfHandle and Log, using the Utils helpers that walk up to this form.
Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
	Partial Public Class MainForm

		''' <summary>
		''' Each of these forms is embedded in panel3 and fills it. Only the one tracked by
		''' selectedSheet is left visible.
		''' </summary>
		Private sheets() As Form

		Private selectedSheet As Form = Nothing

		''' <summary>
		''' Stays Nothing if creating the processor failed at startup; buttonOpen_Click checks for
		''' that before opening.
		''' </summary>
		Private processor As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessor = Nothing
		''' <summary>
		''' Nothing means no file is open. The Open and Close handlers and every sheet key off this
		''' value.
		''' </summary>
		Private handle_ As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorHandle = Nothing

		Public ReadOnly Property PdfHandle() As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorHandle
			Get
				Return handle_
			End Get
		End Property

		Public Sub New()
			InitializeComponent()

			' The failure is caught so the window still opens, just without a processor.
			Try
				processor = New BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorClass()
			Catch
				MessageBox.Show("Could not initialize application. You do not have easyPDF installed, or you have the wrong version.")
			End Try

			sheets = New Form() {New FormAddAttachment(), New FormAddFreeText(), New FormAddHyperlink(), New FormAddNote(), New FormAddRubberStamp(), New FormAddSquareCircle(), New FormAddStamp(), _
				New FormAddStamp2(), New FormAddTrueTypePDFText(), New FormAddWatermark(), New FormAppendBookmark(), New FormDeleteAllBookmarks(), New FormExtractAllBookmarks(), New FormExtractAllHyperlinks(), New FormGetDocumentInfo(), _
				New FormGetPageCount(), New FormGetPageRotation(), New FormGetPageSize(), New FormRotatePages(), New FormSetDocumentInfo(), New FormSetDocumentInfoXMP()}

			For Each sheet As Form In sheets
				' TopLevel must be False before a form can be given a Parent, because Windows
				' Forms refuses to parent a top-level control.
				sheet.TopLevel = False
				sheet.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
				sheet.Parent = panel3
				sheet.Dock = DockStyle.Fill
			Next

			' Stays disabled until a handle has been opened.
			buttonClose.Enabled = False
		End Sub

		''' <summary>
		''' After appending the line, the caret is moved to the end and scrolled to, so the newest
		''' entry stays in view.
		''' </summary>
		Public Sub Log(ByVal message As String)
			textBoxLog.Text += message
			textBoxLog.Text += vbCrLf
			textBoxLog.SelectionStart = textBoxLog.TextLength
			textBoxLog.ScrollToCaret()
		End Sub

		''' <summary>
		''' A sheet is matched by its Text against the list item's string. Clicking the sheet
		''' already shown does nothing, and a name that matches no sheet leaves the current one in
		''' place. The new sheet is shown before the old one is hidden.
		''' </summary>
		Private Sub listBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listBox1.SelectedIndexChanged
			If listBox1.SelectedIndex >= 0 Then
				Dim name As String = DirectCast(listBox1.Items(listBox1.SelectedIndex), String)

				For Each sheet As Form In sheets
					If sheet.Text = name AndAlso sheet IsNot selectedSheet Then
						sheet.Show()
						sheet.BringToFront()
						If selectedSheet IsNot Nothing Then
							selectedSheet.Hide()
						End If
						selectedSheet = sheet
						Return
					End If
				Next
			End If
		End Sub

		''' <summary>
		''' Logs every toggle, even with no handle open. A change made while closed still takes
		''' effect, because the value is copied to the handle when a file opens.
		''' </summary>
		Private Sub checkBoxAutoOptimize_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkBoxAutoOptimize.CheckedChanged
			Utils.Log(Me, "OptimizeBeforeClose")
			If Not (Me.PdfHandle Is Nothing) Then
				Me.PdfHandle.OptimizeBeforeClose = Me.checkBoxAutoOptimize.Checked
			End If
		End Sub

		Private Sub buttonOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonOpen.Click
			If Not (Me.PdfHandle Is Nothing) Then
				MessageBox.Show("You already have a handle open. Please close it before you open another one.")
				Return
			End If

			' With no processor (its creation failed at startup) there is nothing to open a file with.
			If Me.processor Is Nothing Then
				MessageBox.Show("The PDF processor could not be created, so no file can be opened.")
				Return
			End If

			If openFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
				Return
			End If

			Dim inputFile As String = openFileDialog1.FileName

			If saveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
				Return
			End If

			Dim outputFile As String = saveFileDialog1.FileName
			Dim password As Object = Nothing

			' If OpenFile throws, the cursor is reset before any message box, and handle_ stays
			' Nothing so Open remains usable.
			Application.UseWaitCursor = True
			Try
				Me.handle_ = Me.processor.OpenFile(inputFile, outputFile, password)
			Catch comEx As System.Runtime.InteropServices.COMException
				Application.UseWaitCursor = False

				If comEx.ErrorCode = &H8005000C Then
					' expired license
					If MessageBox.Show("Your license has expired." + Environment.NewLine + Environment.NewLine + "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
						System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
					End If
				Else
					MessageBox.Show(comEx.Message)
				End If

				Return 'Exit if exception
			End Try

			Application.UseWaitCursor = False
			Me.Log("OpenFile")
			' Applies whatever the checkbox holds now, since it can be changed while no handle
			' exists.
			Me.PdfHandle.OptimizeBeforeClose = Me.checkBoxAutoOptimize.Checked
			buttonOpen.Enabled = False
			buttonClose.Enabled = True
		End Sub

		Private Sub buttonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonClose.Click
			If Not (Me.PdfHandle Is Nothing) Then
				Application.UseWaitCursor = True
				Try
					Me.PdfHandle.Close()
					' Cleared only after Close succeeds. If Close throws, the handle is kept and
					' the Close button stays enabled, so closing can be retried.
					Me.handle_ = Nothing
				Catch comEx As System.Runtime.InteropServices.COMException
					Application.UseWaitCursor = False

					If comEx.ErrorCode = &H8005000C Then
						' expired license
						If MessageBox.Show("Your license has expired." + Environment.NewLine + Environment.NewLine + "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
							System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
						End If
					Else
						MessageBox.Show(comEx.Message)
					End If

					Return 'Exit if exception
				End Try

				Application.UseWaitCursor = False
				Me.Log("CloseFile")
				buttonOpen.Enabled = True
				buttonClose.Enabled = False
			Else
				MessageBox.Show("There is no handle to close.")
			End If
		End Sub
	End Class
End Namespace
