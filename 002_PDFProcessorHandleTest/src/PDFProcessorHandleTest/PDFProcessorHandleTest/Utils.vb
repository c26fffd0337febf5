' Lets embedded sheets reach MainForm state without holding a reference to it. GetHandle and Log
' climb the Parent chain from a sheet to its topmost control, cast that control to MainForm, and
' use its PdfHandle or Log. ShowError holds the shared COM-error reporting. The two colour parsers
' turn HTML-style colour text into a UInt32 OLE colour value.
Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
	Friend Class Utils
		''' <summary>
		''' The cast throws if the topmost control is not a MainForm, for example a sheet that has
		''' not yet been parented into the panel. The result is Nothing while no file is open.
		''' </summary>
		Public Shared Function GetHandle(ByVal form As Form) As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorHandle
			Dim control As Control = form
			While control.Parent IsNot Nothing
				control = control.Parent
			End While

			Dim mainForm As MainForm = DirectCast(control, MainForm)

			Return mainForm.PdfHandle
		End Function

		Public Shared Sub Log(ByVal form As Form, ByVal message As String)
			Dim control As Control = form
			While control.Parent IsNot Nothing
				control = control.Parent
			End While

			Dim mainForm As MainForm = DirectCast(control, MainForm)

			mainForm.Log(message)
		End Sub

		''' <summary>
		''' What a sheet does when its handle call fails: clears the wait cursor, then offers the trial extension for
		''' an expired licence, or shows the error's message.
		''' </summary>
		Public Shared Sub ShowError(ByVal ex As System.Runtime.InteropServices.COMException)
			Application.UseWaitCursor = False
			If ex.ErrorCode = &H8005000C Then
				If MessageBox.Show("Your license has expired." & Environment.NewLine & Environment.NewLine & "Would you like to request a trial extension? Clicking Yes will launch your web browser.", "License Expired", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
					System.Diagnostics.Process.Start("http://www.pdfonline.com/easypdf/sdk/faqs/requesting-trial-extension.htm")
				End If
			Else
				MessageBox.Show(ex.Message)
			End If
		End Sub

		''' <summary>
		''' Returns False and sets colorref to 0 when FromHtml cannot parse the text. For example,
		''' "#FF0000" gives 255, since OLE colours keep red in the low byte.
		''' </summary>
		Public Shared Function ParseColor(ByVal text As String, ByRef colorref As UInt32) As Boolean
			Try
				Dim color As Color = ColorTranslator.FromHtml(text)
				colorref = CUInt(ColorTranslator.ToOle(color))
				Return True
			Catch
				colorref = 0
				Return False
			End Try
		End Function

		''' <summary>
		''' Empty text is accepted and yields UInt32.MaxValue rather than a parsed colour. Any other
		''' text is handled exactly as ParseColor handles it.
		''' </summary>
		Public Shared Function ParseTransparentColor(ByVal text As String, ByRef colorref As UInt32) As Boolean
			Try
				If text = String.Empty Then
					colorref = UInt32.MaxValue
					Return True
				End If

				Dim color As Color = ColorTranslator.FromHtml(text)
				colorref = CUInt(ColorTranslator.ToOle(color))
				Return True
			Catch
				colorref = 0
				Return False
			End Try
		End Function
	End Class
End Namespace
