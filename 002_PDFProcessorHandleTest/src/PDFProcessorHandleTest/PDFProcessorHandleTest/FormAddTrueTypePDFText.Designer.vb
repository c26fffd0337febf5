Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddTrueTypePDFText
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label15 = New System.Windows.Forms.Label()
        Me.editColor = New System.Windows.Forms.TextBox()
        Me.label16 = New System.Windows.Forms.Label()
        Me.label14 = New System.Windows.Forms.Label()
        Me.textSize = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.editText = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.editTop = New System.Windows.Forms.TextBox()
        Me.editLeft = New System.Windows.Forms.TextBox()
        Me.editTo = New System.Windows.Forms.TextBox()
        Me.editFrom = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.comboEmbedding = New System.Windows.Forms.ComboBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.editFont = New System.Windows.Forms.TextBox()
        Me.buttonExecute = New System.Windows.Forms.Button()
        Me.panel4.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 38)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(179, 13)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Adds text to the PDF page contents."
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(166, 20)
        Me.label1.TabIndex = 0
        Me.label1.Text = "AddTrueTypePDFText"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Location = New System.Drawing.Point(0, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(619, 68)
        Me.panel4.TabIndex = 26
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.editFont)
        Me.groupBox1.Controls.Add(Me.comboEmbedding)
        Me.groupBox1.Controls.Add(Me.label10)
        Me.groupBox1.Controls.Add(Me.label15)
        Me.groupBox1.Controls.Add(Me.editColor)
        Me.groupBox1.Controls.Add(Me.label16)
        Me.groupBox1.Controls.Add(Me.label14)
        Me.groupBox1.Controls.Add(Me.textSize)
        Me.groupBox1.Controls.Add(Me.label13)
        Me.groupBox1.Controls.Add(Me.label12)
        Me.groupBox1.Controls.Add(Me.editText)
        Me.groupBox1.Controls.Add(Me.label9)
        Me.groupBox1.Controls.Add(Me.editTop)
        Me.groupBox1.Controls.Add(Me.editLeft)
        Me.groupBox1.Controls.Add(Me.editTo)
        Me.groupBox1.Controls.Add(Me.editFrom)
        Me.groupBox1.Controls.Add(Me.label8)
        Me.groupBox1.Controls.Add(Me.label7)
        Me.groupBox1.Controls.Add(Me.label6)
        Me.groupBox1.Controls.Add(Me.label5)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Location = New System.Drawing.Point(12, 74)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(428, 286)
        Me.groupBox1.TabIndex = 27
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Input:"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(263, 223)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(145, 13)
        Me.label15.TabIndex = 39
        Me.label15.Text = "(HTML format, e.g. #FF8800)"
        '
        'editColor
        '
        Me.editColor.Location = New System.Drawing.Point(77, 220)
        Me.editColor.Name = "editColor"
        Me.editColor.Size = New System.Drawing.Size(164, 20)
        Me.editColor.TabIndex = 8
        Me.editColor.Text = "#000000"
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(15, 223)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(34, 13)
        Me.label16.TabIndex = 37
        Me.label16.Text = "Color:"
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(348, 154)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(52, 13)
        Me.label14.TabIndex = 36
        Me.label14.Text = "(in points)"
        '
        'textSize
        '
        Me.textSize.Location = New System.Drawing.Point(266, 151)
        Me.textSize.Name = "textSize"
        Me.textSize.Size = New System.Drawing.Size(61, 20)
        Me.textSize.TabIndex = 6
        Me.textSize.Text = "10"
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(230, 154)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(30, 13)
        Me.label13.TabIndex = 34
        Me.label13.Text = "Size:"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(15, 154)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(31, 13)
        Me.label12.TabIndex = 32
        Me.label12.Text = "Font:"
        '
        'editText
        '
        Me.editText.Location = New System.Drawing.Point(77, 109)
        Me.editText.Name = "editText"
        Me.editText.Size = New System.Drawing.Size(250, 20)
        Me.editText.TabIndex = 4
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(15, 112)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(31, 13)
        Me.label9.TabIndex = 26
        Me.label9.Text = "Text:"
        '
        'editTop
        '
        Me.editTop.Location = New System.Drawing.Point(247, 69)
        Me.editTop.Name = "editTop"
        Me.editTop.Size = New System.Drawing.Size(80, 20)
        Me.editTop.TabIndex = 3
        Me.editTop.Text = "0"
        '
        'editLeft
        '
        Me.editLeft.Location = New System.Drawing.Point(77, 66)
        Me.editLeft.Name = "editLeft"
        Me.editLeft.Size = New System.Drawing.Size(81, 20)
        Me.editLeft.TabIndex = 2
        Me.editLeft.Text = "0"
        '
        'editTo
        '
        Me.editTo.Location = New System.Drawing.Point(247, 29)
        Me.editTo.Name = "editTo"
        Me.editTo.Size = New System.Drawing.Size(80, 20)
        Me.editTo.TabIndex = 1
        Me.editTo.Text = "0"
        '
        'editFrom
        '
        Me.editFrom.Location = New System.Drawing.Point(78, 29)
        Me.editFrom.Name = "editFrom"
        Me.editFrom.Size = New System.Drawing.Size(80, 20)
        Me.editFrom.TabIndex = 0
        Me.editFrom.Text = "0"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(352, 74)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(55, 13)
        Me.label8.TabIndex = 21
        Me.label8.Text = "(in inches)"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(352, 32)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(48, 13)
        Me.label7.TabIndex = 20
        Me.label7.Text = "(first is 0)"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(193, 74)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(29, 13)
        Me.label6.TabIndex = 19
        Me.label6.Text = "Top:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(15, 69)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(28, 13)
        Me.label5.TabIndex = 18
        Me.label5.Text = "Left:"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(191, 32)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(50, 13)
        Me.label4.TabIndex = 17
        Me.label4.Text = "To page:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 32)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(60, 13)
        Me.label3.TabIndex = 16
        Me.label3.Text = "From page:"
        '
        'comboEmbedding
        '
        Me.comboEmbedding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboEmbedding.FormattingEnabled = True
        Me.comboEmbedding.Items.AddRange(New Object() {"Embed font subset", "Do not embed font", "Embed full font"})
        Me.comboEmbedding.Location = New System.Drawing.Point(78, 184)
        Me.comboEmbedding.Name = "comboEmbedding"
        Me.comboEmbedding.Size = New System.Drawing.Size(145, 21)
        Me.comboEmbedding.TabIndex = 7
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(16, 187)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(63, 13)
        Me.label10.TabIndex = 40
        Me.label10.Text = "Embedding:"
        '
        'editFont
        '
        Me.editFont.Location = New System.Drawing.Point(77, 151)
        Me.editFont.Name = "editFont"
        Me.editFont.Size = New System.Drawing.Size(145, 20)
        Me.editFont.TabIndex = 5
        Me.editFont.Text = "Arial"
        '
        'buttonExecute
        '
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonExecute.Location = New System.Drawing.Point(15, 379)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.TabIndex = 41
        Me.buttonExecute.Text = "AddTrueTypePDFText()"
        Me.buttonExecute.UseVisualStyleBackColor = True
        '
        'FormAddTrueTypePDFText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(619, 448)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormAddTrueTypePDFText"
        Me.Text = "AddTrueTypePDFText"
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private label2 As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private panel4 As System.Windows.Forms.Panel
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private label15 As System.Windows.Forms.Label
    Private editColor As System.Windows.Forms.TextBox
    Private label16 As System.Windows.Forms.Label
    Private label14 As System.Windows.Forms.Label
    Private textSize As System.Windows.Forms.TextBox
    Private label13 As System.Windows.Forms.Label
    Private label12 As System.Windows.Forms.Label
    Private editText As System.Windows.Forms.TextBox
    Private label9 As System.Windows.Forms.Label
    Private editTop As System.Windows.Forms.TextBox
    Private editLeft As System.Windows.Forms.TextBox
    Private editTo As System.Windows.Forms.TextBox
    Private editFrom As System.Windows.Forms.TextBox
    Private label8 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private editFont As System.Windows.Forms.TextBox
    Private comboEmbedding As System.Windows.Forms.ComboBox
    Private label10 As System.Windows.Forms.Label
    Private WithEvents buttonExecute As System.Windows.Forms.Button
End Class
End Namespace
