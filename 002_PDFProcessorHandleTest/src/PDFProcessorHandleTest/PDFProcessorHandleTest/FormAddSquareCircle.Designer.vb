Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddSquareCircle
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
        Me.label3 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.editFrom = New System.Windows.Forms.TextBox()
        Me.editTo = New System.Windows.Forms.TextBox()
        Me.editLeft = New System.Windows.Forms.TextBox()
        Me.editTop = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.editRight = New System.Windows.Forms.TextBox()
        Me.label10 = New System.Windows.Forms.Label()
        Me.editBottom = New System.Windows.Forms.TextBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.label11 = New System.Windows.Forms.Label()
        Me.editText = New System.Windows.Forms.TextBox()
        Me.label12 = New System.Windows.Forms.Label()
        Me.editAuthor = New System.Windows.Forms.TextBox()
        Me.label14 = New System.Windows.Forms.Label()
        Me.editSubject = New System.Windows.Forms.TextBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label22 = New System.Windows.Forms.Label()
        Me.label21 = New System.Windows.Forms.Label()
        Me.editOpacity = New System.Windows.Forms.TextBox()
        Me.label20 = New System.Windows.Forms.Label()
        Me.label18 = New System.Windows.Forms.Label()
        Me.editBorderColor = New System.Windows.Forms.TextBox()
        Me.label19 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.editFillColor = New System.Windows.Forms.TextBox()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label15 = New System.Windows.Forms.Label()
        Me.radioRound = New System.Windows.Forms.RadioButton()
        Me.radioRectangular = New System.Windows.Forms.RadioButton()
        Me.buttonExecute = New System.Windows.Forms.Button()
        Me.editBorderWidth = New System.Windows.Forms.TextBox()
        Me.label23 = New System.Windows.Forms.Label()
        Me.label24 = New System.Windows.Forms.Label()
        Me.panel4.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 38)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(254, 13)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Adds a square or circle type of annotation to a page."
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(129, 20)
        Me.label1.TabIndex = 0
        Me.label1.Text = "AddSquareCircle"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Location = New System.Drawing.Point(0, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(582, 68)
        Me.panel4.TabIndex = 22
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(10, 32)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(60, 13)
        Me.label3.TabIndex = 26
        Me.label3.Text = "From page:"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(191, 32)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(50, 13)
        Me.label4.TabIndex = 27
        Me.label4.Text = "To page:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(15, 69)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(28, 13)
        Me.label5.TabIndex = 28
        Me.label5.Text = "Left:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(193, 74)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(29, 13)
        Me.label6.TabIndex = 29
        Me.label6.Text = "Top:"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(352, 32)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(48, 13)
        Me.label7.TabIndex = 30
        Me.label7.Text = "(first is 0)"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(352, 74)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(52, 13)
        Me.label8.TabIndex = 31
        Me.label8.Text = "(in points)"
        '
        'editFrom
        '
        Me.editFrom.Location = New System.Drawing.Point(78, 29)
        Me.editFrom.Name = "editFrom"
        Me.editFrom.Size = New System.Drawing.Size(80, 20)
        Me.editFrom.TabIndex = 0
        Me.editFrom.Text = "0"
        '
        'editTo
        '
        Me.editTo.Location = New System.Drawing.Point(247, 29)
        Me.editTo.Name = "editTo"
        Me.editTo.Size = New System.Drawing.Size(80, 20)
        Me.editTo.TabIndex = 1
        Me.editTo.Text = "0"
        '
        'editLeft
        '
        Me.editLeft.Location = New System.Drawing.Point(77, 66)
        Me.editLeft.Name = "editLeft"
        Me.editLeft.Size = New System.Drawing.Size(81, 20)
        Me.editLeft.TabIndex = 2
        Me.editLeft.Text = "0"
        '
        'editTop
        '
        Me.editTop.Location = New System.Drawing.Point(247, 69)
        Me.editTop.Name = "editTop"
        Me.editTop.Size = New System.Drawing.Size(80, 20)
        Me.editTop.TabIndex = 3
        Me.editTop.Text = "0"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(15, 104)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(35, 13)
        Me.label9.TabIndex = 36
        Me.label9.Text = "Right:"
        '
        'editRight
        '
        Me.editRight.Location = New System.Drawing.Point(77, 100)
        Me.editRight.Name = "editRight"
        Me.editRight.Size = New System.Drawing.Size(81, 20)
        Me.editRight.TabIndex = 4
        Me.editRight.Text = "72"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(193, 104)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(43, 13)
        Me.label10.TabIndex = 38
        Me.label10.Text = "Bottom:"
        '
        'editBottom
        '
        Me.editBottom.Location = New System.Drawing.Point(247, 100)
        Me.editBottom.Name = "editBottom"
        Me.editBottom.Size = New System.Drawing.Size(80, 20)
        Me.editBottom.TabIndex = 5
        Me.editBottom.Text = "72"
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(352, 103)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(52, 13)
        Me.label13.TabIndex = 47
        Me.label13.Text = "(in points)"
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(15, 158)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(31, 13)
        Me.label11.TabIndex = 48
        Me.label11.Text = "Text:"
        '
        'editText
        '
        Me.editText.Location = New System.Drawing.Point(77, 155)
        Me.editText.Name = "editText"
        Me.editText.Size = New System.Drawing.Size(250, 20)
        Me.editText.TabIndex = 7
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(15, 187)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(41, 13)
        Me.label12.TabIndex = 50
        Me.label12.Text = "Author:"
        '
        'editAuthor
        '
        Me.editAuthor.Location = New System.Drawing.Point(77, 184)
        Me.editAuthor.Name = "editAuthor"
        Me.editAuthor.Size = New System.Drawing.Size(250, 20)
        Me.editAuthor.TabIndex = 8
        '
        'label14
        '
        Me.label14.AutoSize = True
        Me.label14.Location = New System.Drawing.Point(15, 217)
        Me.label14.Name = "label14"
        Me.label14.Size = New System.Drawing.Size(46, 13)
        Me.label14.TabIndex = 52
        Me.label14.Text = "Subject:"
        '
        'editSubject
        '
        Me.editSubject.Location = New System.Drawing.Point(77, 214)
        Me.editSubject.Name = "editSubject"
        Me.editSubject.Size = New System.Drawing.Size(250, 20)
        Me.editSubject.TabIndex = 9
        Me.editSubject.TabStop = False
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.label24)
        Me.groupBox1.Controls.Add(Me.editBorderWidth)
        Me.groupBox1.Controls.Add(Me.label23)
        Me.groupBox1.Controls.Add(Me.label22)
        Me.groupBox1.Controls.Add(Me.label21)
        Me.groupBox1.Controls.Add(Me.editOpacity)
        Me.groupBox1.Controls.Add(Me.label20)
        Me.groupBox1.Controls.Add(Me.label18)
        Me.groupBox1.Controls.Add(Me.editBorderColor)
        Me.groupBox1.Controls.Add(Me.label19)
        Me.groupBox1.Controls.Add(Me.label16)
        Me.groupBox1.Controls.Add(Me.editFillColor)
        Me.groupBox1.Controls.Add(Me.label17)
        Me.groupBox1.Controls.Add(Me.label15)
        Me.groupBox1.Controls.Add(Me.radioRound)
        Me.groupBox1.Controls.Add(Me.radioRectangular)
        Me.groupBox1.Controls.Add(Me.editSubject)
        Me.groupBox1.Controls.Add(Me.label14)
        Me.groupBox1.Controls.Add(Me.editAuthor)
        Me.groupBox1.Controls.Add(Me.label12)
        Me.groupBox1.Controls.Add(Me.editText)
        Me.groupBox1.Controls.Add(Me.label11)
        Me.groupBox1.Controls.Add(Me.label13)
        Me.groupBox1.Controls.Add(Me.editBottom)
        Me.groupBox1.Controls.Add(Me.label10)
        Me.groupBox1.Controls.Add(Me.editRight)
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
        Me.groupBox1.Size = New System.Drawing.Size(428, 362)
        Me.groupBox1.TabIndex = 23
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Input"
        '
        'label22
        '
        Me.label22.AutoSize = True
        Me.label22.Location = New System.Drawing.Point(264, 327)
        Me.label22.Name = "label22"
        Me.label22.Size = New System.Drawing.Size(144, 13)
        Me.label22.TabIndex = 68
        Me.label22.Text = "(0: transparent, 100: opaque)"
        '
        'label21
        '
        Me.label21.AutoSize = True
        Me.label21.Location = New System.Drawing.Point(183, 325)
        Me.label21.Name = "label21"
        Me.label21.Size = New System.Drawing.Size(15, 13)
        Me.label21.TabIndex = 67
        Me.label21.Text = "%"
        '
        'editOpacity
        '
        Me.editOpacity.Location = New System.Drawing.Point(81, 322)
        Me.editOpacity.Name = "editOpacity"
        Me.editOpacity.Size = New System.Drawing.Size(100, 20)
        Me.editOpacity.TabIndex = 14
        Me.editOpacity.Text = "25"
        '
        'label20
        '
        Me.label20.AutoSize = True
        Me.label20.Location = New System.Drawing.Point(15, 327)
        Me.label20.Name = "label20"
        Me.label20.Size = New System.Drawing.Size(46, 13)
        Me.label20.TabIndex = 65
        Me.label20.Text = "Opacity:"
        '
        'label18
        '
        Me.label18.AutoSize = True
        Me.label18.Location = New System.Drawing.Point(264, 299)
        Me.label18.Name = "label18"
        Me.label18.Size = New System.Drawing.Size(145, 13)
        Me.label18.TabIndex = 64
        Me.label18.Text = "(HTML format, e.g. #FF8800)"
        '
        'editBorderColor
        '
        Me.editBorderColor.Location = New System.Drawing.Point(82, 296)
        Me.editBorderColor.Name = "editBorderColor"
        Me.editBorderColor.Size = New System.Drawing.Size(164, 20)
        Me.editBorderColor.TabIndex = 13
        Me.editBorderColor.Text = "#FF0000"
        '
        'label19
        '
        Me.label19.AutoSize = True
        Me.label19.Location = New System.Drawing.Point(12, 299)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(67, 13)
        Me.label19.TabIndex = 62
        Me.label19.Text = "Border color:"
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.Location = New System.Drawing.Point(263, 273)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(145, 13)
        Me.label16.TabIndex = 61
        Me.label16.Text = "(HTML format, e.g. #FF8800)"
        '
        'editFillColor
        '
        Me.editFillColor.Location = New System.Drawing.Point(81, 270)
        Me.editFillColor.Name = "editFillColor"
        Me.editFillColor.Size = New System.Drawing.Size(164, 20)
        Me.editFillColor.TabIndex = 12
        Me.editFillColor.Text = "#0000FF"
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.Location = New System.Drawing.Point(15, 273)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(48, 13)
        Me.label17.TabIndex = 59
        Me.label17.Text = "Fill color:"
        '
        'label15
        '
        Me.label15.AutoSize = True
        Me.label15.Location = New System.Drawing.Point(15, 246)
        Me.label15.Name = "label15"
        Me.label15.Size = New System.Drawing.Size(41, 13)
        Me.label15.TabIndex = 56
        Me.label15.Text = "Shape:"
        '
        'radioRound
        '
        Me.radioRound.AutoSize = True
        Me.radioRound.Location = New System.Drawing.Point(194, 244)
        Me.radioRound.Name = "radioRound"
        Me.radioRound.Size = New System.Drawing.Size(57, 17)
        Me.radioRound.TabIndex = 11
        Me.radioRound.Text = "Round"
        Me.radioRound.UseVisualStyleBackColor = True
        '
        'radioRectangular
        '
        Me.radioRectangular.AutoSize = True
        Me.radioRectangular.Checked = True
        Me.radioRectangular.Location = New System.Drawing.Point(78, 244)
        Me.radioRectangular.Name = "radioRectangular"
        Me.radioRectangular.Size = New System.Drawing.Size(83, 17)
        Me.radioRectangular.TabIndex = 10
        Me.radioRectangular.TabStop = True
        Me.radioRectangular.Text = "Rectangular"
        Me.radioRectangular.UseVisualStyleBackColor = True
        '
        'buttonExecute
        '
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonExecute.Location = New System.Drawing.Point(15, 457)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.TabIndex = 24
        Me.buttonExecute.Text = "AddSquareCircle()"
        Me.buttonExecute.UseVisualStyleBackColor = True
        AddHandler Me.buttonExecute.Click, AddressOf Me.buttonExecute_Click
        '
        'editBorderWidth
        '
        Me.editBorderWidth.Location = New System.Drawing.Point(77, 129)
        Me.editBorderWidth.Name = "editBorderWidth"
        Me.editBorderWidth.Size = New System.Drawing.Size(84, 20)
        Me.editBorderWidth.TabIndex = 6
        Me.editBorderWidth.Text = "0"
        '
        'label23
        '
        Me.label23.AutoSize = True
        Me.label23.Location = New System.Drawing.Point(10, 132)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(69, 13)
        Me.label23.TabIndex = 69
        Me.label23.Text = "Border width:"
        '
        'label24
        '
        Me.label24.AutoSize = True
        Me.label24.Location = New System.Drawing.Point(193, 132)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(52, 13)
        Me.label24.TabIndex = 70
        Me.label24.Text = "(in points)"
        '
        'FormAddSquareCircle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 528)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormAddSquareCircle"
        Me.Text = "AddSquareCircle"
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private label2 As System.Windows.Forms.Label
    Private label1 As System.Windows.Forms.Label
    Private panel4 As System.Windows.Forms.Panel
    Private label3 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label6 As System.Windows.Forms.Label
    Private label7 As System.Windows.Forms.Label
    Private label8 As System.Windows.Forms.Label
    Private editFrom As System.Windows.Forms.TextBox
    Private editTo As System.Windows.Forms.TextBox
    Private editLeft As System.Windows.Forms.TextBox
    Private editTop As System.Windows.Forms.TextBox
    Private label9 As System.Windows.Forms.Label
    Private editRight As System.Windows.Forms.TextBox
    Private label10 As System.Windows.Forms.Label
    Private editBottom As System.Windows.Forms.TextBox
    Private label13 As System.Windows.Forms.Label
    Private label11 As System.Windows.Forms.Label
    Private editText As System.Windows.Forms.TextBox
    Private label12 As System.Windows.Forms.Label
    Private editAuthor As System.Windows.Forms.TextBox
    Private label14 As System.Windows.Forms.Label
    Private editSubject As System.Windows.Forms.TextBox
    Private groupBox1 As System.Windows.Forms.GroupBox
    Private label15 As System.Windows.Forms.Label
    Private radioRound As System.Windows.Forms.RadioButton
    Private radioRectangular As System.Windows.Forms.RadioButton
    Private label18 As System.Windows.Forms.Label
    Private editBorderColor As System.Windows.Forms.TextBox
    Private label19 As System.Windows.Forms.Label
    Private label16 As System.Windows.Forms.Label
    Private editFillColor As System.Windows.Forms.TextBox
    Private label17 As System.Windows.Forms.Label
    Private label22 As System.Windows.Forms.Label
    Private label21 As System.Windows.Forms.Label
    Private editOpacity As System.Windows.Forms.TextBox
    Private label20 As System.Windows.Forms.Label
    Private buttonExecute As System.Windows.Forms.Button
    Private label24 As System.Windows.Forms.Label
    Private editBorderWidth As System.Windows.Forms.TextBox
    Private label23 As System.Windows.Forms.Label
End Class
End Namespace
