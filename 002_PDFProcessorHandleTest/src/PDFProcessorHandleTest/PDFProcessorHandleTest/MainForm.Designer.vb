Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
	Partial Public Class MainForm
		Inherits System.Windows.Forms.Form

		Private components As System.ComponentModel.IContainer = Nothing

		Private panel1 As System.Windows.Forms.Panel
		Private WithEvents checkBoxAutoOptimize As System.Windows.Forms.CheckBox
		Private WithEvents buttonClose As System.Windows.Forms.Button
		Private WithEvents buttonOpen As System.Windows.Forms.Button
		Private openFileDialog1 As System.Windows.Forms.OpenFileDialog
		Private saveFileDialog1 As System.Windows.Forms.SaveFileDialog
		Private panel5 As System.Windows.Forms.Panel
		Private panel3 As System.Windows.Forms.Panel
		Private panel2 As System.Windows.Forms.Panel
		Private WithEvents listBox1 As System.Windows.Forms.ListBox
		Private panel4 As System.Windows.Forms.Panel
		Private textBoxLog As System.Windows.Forms.TextBox

		''' <summary>
		''' Clean up any resources being used.
		''' </summary>
		Protected Overrides Sub Dispose(disposing As Boolean)
			If disposing AndAlso (Not components Is Nothing) Then
				components.Dispose()
			End If

			MyBase.Dispose(disposing)
		End Sub

		#Region "Windows Forms Designer generated code"
		Private Sub InitializeComponent()
			Me.panel1 = New System.Windows.Forms.Panel()
			Me.checkBoxAutoOptimize = New System.Windows.Forms.CheckBox()
			Me.buttonClose = New System.Windows.Forms.Button()
			Me.buttonOpen = New System.Windows.Forms.Button()
			Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
			Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
			Me.panel5 = New System.Windows.Forms.Panel()
			Me.panel3 = New System.Windows.Forms.Panel()
			Me.panel2 = New System.Windows.Forms.Panel()
			Me.listBox1 = New System.Windows.Forms.ListBox()
			Me.panel4 = New System.Windows.Forms.Panel()
			Me.textBoxLog = New System.Windows.Forms.TextBox()
			Me.panel1.SuspendLayout()
			Me.panel5.SuspendLayout()
			Me.panel2.SuspendLayout()
			Me.panel4.SuspendLayout()
			Me.SuspendLayout()
			' 
			' panel1
			' 
			Me.panel1.Controls.Add(Me.checkBoxAutoOptimize)
			Me.panel1.Controls.Add(Me.buttonClose)
			Me.panel1.Controls.Add(Me.buttonOpen)
			Me.panel1.Dock = System.Windows.Forms.DockStyle.Top
			Me.panel1.Location = New System.Drawing.Point(0, 0)
			Me.panel1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.panel1.Name = "panel1"
			Me.panel1.Size = New System.Drawing.Size(1530, 90)
			Me.panel1.TabIndex = 0
			' 
			' checkBoxAutoOptimize
			' 
			Me.checkBoxAutoOptimize.AutoSize = True
			Me.checkBoxAutoOptimize.Location = New System.Drawing.Point(460, 31)
			Me.checkBoxAutoOptimize.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.checkBoxAutoOptimize.Name = "checkBoxAutoOptimize"
			Me.checkBoxAutoOptimize.Size = New System.Drawing.Size(246, 29)
			Me.checkBoxAutoOptimize.TabIndex = 2
			Me.checkBoxAutoOptimize.Text = "OptimizeBeforeClose"
			Me.checkBoxAutoOptimize.UseVisualStyleBackColor = True
			' 
			' buttonClose
			' 
			Me.buttonClose.Location = New System.Drawing.Point(232, 23)
			Me.buttonClose.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.buttonClose.Name = "buttonClose"
			Me.buttonClose.Size = New System.Drawing.Size(150, 44)
			Me.buttonClose.TabIndex = 1
			Me.buttonClose.Text = "CloseFile()"
			Me.buttonClose.UseVisualStyleBackColor = True
			' 
			' buttonOpen
			' 
			Me.buttonOpen.Location = New System.Drawing.Point(24, 23)
			Me.buttonOpen.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.buttonOpen.Name = "buttonOpen"
			Me.buttonOpen.Size = New System.Drawing.Size(150, 44)
			Me.buttonOpen.TabIndex = 0
			Me.buttonOpen.Text = "OpenFile()"
			Me.buttonOpen.UseVisualStyleBackColor = True
			' 
			' openFileDialog1
			' 
			Me.openFileDialog1.DefaultExt = "pdf"
			Me.openFileDialog1.Filter = "PDF Document|*.pdf"
			Me.openFileDialog1.Title = "Open Input File"
			' 
			' saveFileDialog1
			' 
			Me.saveFileDialog1.DefaultExt = "pdf"
			Me.saveFileDialog1.Filter = "PDF Document|*.pdf"
			Me.saveFileDialog1.Title = "Save As Output File"
			' 
			' panel5
			' 
			Me.panel5.Controls.Add(Me.panel3)
			Me.panel5.Controls.Add(Me.panel2)
			Me.panel5.Dock = System.Windows.Forms.DockStyle.Fill
			Me.panel5.Location = New System.Drawing.Point(0, 90)
			Me.panel5.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.panel5.Name = "panel5"
			Me.panel5.Size = New System.Drawing.Size(1530, 1222)
			Me.panel5.TabIndex = 3
			' 
			' panel3
			' 
			Me.panel3.Dock = System.Windows.Forms.DockStyle.Fill
			Me.panel3.Location = New System.Drawing.Point(400, 0)
			Me.panel3.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.panel3.Name = "panel3"
			Me.panel3.Padding = New System.Windows.Forms.Padding(10, 10, 10, 10)
			Me.panel3.Size = New System.Drawing.Size(1130, 1222)
			Me.panel3.TabIndex = 4
			' 
			' panel2
			' 
			Me.panel2.Controls.Add(Me.listBox1)
			Me.panel2.Dock = System.Windows.Forms.DockStyle.Left
			Me.panel2.Location = New System.Drawing.Point(0, 0)
			Me.panel2.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.panel2.Name = "panel2"
			Me.panel2.Size = New System.Drawing.Size(400, 1222)
			Me.panel2.TabIndex = 3
			' 
			' listBox1
			' 
			Me.listBox1.Dock = System.Windows.Forms.DockStyle.Fill
			Me.listBox1.FormattingEnabled = True
			Me.listBox1.ItemHeight = 25
			Me.listBox1.Items.AddRange(New Object() {"AddAttachment", "AddFreeText", "AddHyperlink", "AddNote", "AddRubberStamp", "AddSquareCircle", "AddStamp", _
				"AddStamp2", "AddTrueTypePDFText", "AddWatermark", "AppendBookmark", "DeleteAllBookmarks", "ExtractAllBookmarks", "ExtractAllHyperlinks", "GetDocumentInfo", _
				"GetPageCount", "GetPageRotation", "GetPageSize", "RotatePages", "SetDocumentInfo", "SetDocumentInfoXMP"})
			Me.listBox1.Location = New System.Drawing.Point(0, 0)
			Me.listBox1.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.listBox1.Name = "listBox1"
			Me.listBox1.Size = New System.Drawing.Size(400, 1222)
			Me.listBox1.TabIndex = 0
			' 
			' panel4
			' 
			Me.panel4.Controls.Add(Me.textBoxLog)
			Me.panel4.Dock = System.Windows.Forms.DockStyle.Bottom
			Me.panel4.Location = New System.Drawing.Point(0, 1120)
			Me.panel4.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.panel4.Name = "panel4"
			Me.panel4.Size = New System.Drawing.Size(1530, 192)
			Me.panel4.TabIndex = 4
			' 
			' textBoxLog
			' 
			Me.textBoxLog.Dock = System.Windows.Forms.DockStyle.Fill
			Me.textBoxLog.Location = New System.Drawing.Point(0, 0)
			Me.textBoxLog.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.textBoxLog.Multiline = True
			Me.textBoxLog.Name = "textBoxLog"
			Me.textBoxLog.ReadOnly = True
			Me.textBoxLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			Me.textBoxLog.Size = New System.Drawing.Size(1530, 192)
			Me.textBoxLog.TabIndex = 0
			' 
			' MainForm
			' 
			Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0F, 25.0F)
			Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
			Me.ClientSize = New System.Drawing.Size(1530, 1312)
			Me.Controls.Add(Me.panel4)
			Me.Controls.Add(Me.panel5)
			Me.Controls.Add(Me.panel1)
			Me.Margin = New System.Windows.Forms.Padding(6, 6, 6, 6)
			Me.Name = "MainForm"
			Me.Text = "PDFProcessorHandle Test"
			Me.panel1.ResumeLayout(False)
			Me.panel1.PerformLayout()
			Me.panel5.ResumeLayout(False)
			Me.panel2.ResumeLayout(False)
			Me.panel4.ResumeLayout(False)
			Me.panel4.PerformLayout()
			Me.ResumeLayout(False)
		End Sub
		#End Region
	End Class
End Namespace
