Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddStamp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.editFrom = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.editTo = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.editText = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.editFont = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.editSize = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.editColor = New System.Windows.Forms.TextBox()
        Me.buttonExecute = New System.Windows.Forms.Button()
        Me.panel4.SuspendLayout()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Text = "AddStamp"
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 38)
        Me.label2.Name = "label2"
        Me.label2.Text = "Stamps text across the middle of a page."
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(582, 68)
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(15, 87)
        Me.label3.Name = "label3"
        Me.label3.Text = "From page:"
        Me.editFrom.Location = New System.Drawing.Point(100, 84)
        Me.editFrom.Name = "editFrom"
        Me.editFrom.Size = New System.Drawing.Size(80, 20)
        Me.editFrom.Text = "0"
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(15, 117)
        Me.label4.Name = "label4"
        Me.label4.Text = "To page:"
        Me.editTo.Location = New System.Drawing.Point(100, 114)
        Me.editTo.Name = "editTo"
        Me.editTo.Size = New System.Drawing.Size(80, 20)
        Me.editTo.Text = "0"
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(15, 147)
        Me.label5.Name = "label5"
        Me.label5.Text = "Text:"
        Me.editText.Location = New System.Drawing.Point(100, 144)
        Me.editText.Name = "editText"
        Me.editText.Size = New System.Drawing.Size(250, 20)
        Me.editText.Text = "CONFIDENTIAL"
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(15, 177)
        Me.label6.Name = "label6"
        Me.label6.Text = "Font:"
        Me.editFont.Location = New System.Drawing.Point(100, 174)
        Me.editFont.Name = "editFont"
        Me.editFont.Size = New System.Drawing.Size(145, 20)
        Me.editFont.Text = "Arial"
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(15, 207)
        Me.label7.Name = "label7"
        Me.label7.Text = "Size:"
        Me.editSize.Location = New System.Drawing.Point(100, 204)
        Me.editSize.Name = "editSize"
        Me.editSize.Size = New System.Drawing.Size(80, 20)
        Me.editSize.Text = "48"
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(15, 237)
        Me.label8.Name = "label8"
        Me.label8.Text = "Color:"
        Me.editColor.Location = New System.Drawing.Point(100, 234)
        Me.editColor.Name = "editColor"
        Me.editColor.Size = New System.Drawing.Size(145, 20)
        Me.editColor.Text = "#FF0000"
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.buttonExecute.Location = New System.Drawing.Point(15, 274)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.Text = "AddStamp()"
        AddHandler Me.buttonExecute.Click, AddressOf Me.buttonExecute_Click
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 528)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.editColor)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.editSize)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.editFont)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.editText)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.editTo)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.editFrom)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormAddStamp"
        Me.Text = "AddStamp"
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Private panel4 As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private editFrom As System.Windows.Forms.TextBox
    Private label4 As System.Windows.Forms.Label
    Private editTo As System.Windows.Forms.TextBox
    Private label5 As System.Windows.Forms.Label
    Private editText As System.Windows.Forms.TextBox
    Private label6 As System.Windows.Forms.Label
    Private editFont As System.Windows.Forms.TextBox
    Private label7 As System.Windows.Forms.Label
    Private editSize As System.Windows.Forms.TextBox
    Private label8 As System.Windows.Forms.Label
    Private editColor As System.Windows.Forms.TextBox
    Private buttonExecute As System.Windows.Forms.Button
End Class
End Namespace
