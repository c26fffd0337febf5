Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
	Friend Class Utils
		''' <summary>
		''' Climbs to the topmost parent, which must be the MainForm, or DirectCast throws.
		''' </summary>
		Public Shared Function GetHandle(ByVal form As Form) As BCL.easyPDF8.Interop.EasyPDFProcessor.PDFProcessorHandle
			Dim control As Control = CType(form, Control)
			While control.Parent IsNot Nothing
				control = control.Parent
			End While

			Dim mainForm As MainForm = DirectCast(control, MainForm)

			Return mainForm.PdfHandle
		End Function

		Public Shared Sub Log(ByVal form As Form, ByVal message As String)
			Dim control As Control = CType(form, Control)
			While control.Parent IsNot Nothing
				control = control.Parent
			End While

			Dim mainForm As MainForm = DirectCast(control, MainForm)

			mainForm.Log(message)
		End Sub

		Public Shared Function ParseColor(ByVal text As String, ByRef colorref As UInt32) As Boolean
			Try
				Dim color__1 As Color = ColorTranslator.FromHtml(text)
				' ToOle yields a COLORREF with red in the low byte, so "#FF0000" becomes &HFF.
				colorref = CUInt(ColorTranslator.ToOle(color__1))
				Return True
			Catch
				colorref = 0
				Return False
			End Try
		End Function

		Public Shared Function ParseTransparentColor(ByVal text As String, ByRef colorref As UInt32) As Boolean
			Try
				' Empty or Nothing text means transparent, encoded as UInt32.MaxValue.
				If text = String.Empty Then
					colorref = UInt32.MaxValue
					Return True
				End If

				Dim color__1 As Color = ColorTranslator.FromHtml(text)
				colorref = CUInt(ColorTranslator.ToOle(color__1))
				Return True
			Catch
				colorref = 0
				Return False
			End Try
		End Function
	End Class
End Namespace
