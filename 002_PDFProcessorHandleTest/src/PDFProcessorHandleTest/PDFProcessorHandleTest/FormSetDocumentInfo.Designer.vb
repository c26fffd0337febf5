Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
Partial Class FormSetDocumentInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Private Sub InitializeComponent()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.editCreator = New System.Windows.Forms.TextBox()
        Me.checkBoxCreator = New System.Windows.Forms.CheckBox()
        Me.editKeywords = New System.Windows.Forms.TextBox()
        Me.checkBoxKeywords = New System.Windows.Forms.CheckBox()
        Me.editSubject = New System.Windows.Forms.TextBox()
        Me.checkBoxSubject = New System.Windows.Forms.CheckBox()
        Me.editAuthor = New System.Windows.Forms.TextBox()
        Me.checkBoxAuthor = New System.Windows.Forms.CheckBox()
        Me.editTitle = New System.Windows.Forms.TextBox()
        Me.checkBoxTitle = New System.Windows.Forms.CheckBox()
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
        Me.label2.Size = New System.Drawing.Size(411, 13)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Sets the document metadata, without setting the XMP, unless XMP is already presen" & _
            "t."
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(136, 20)
        Me.label1.TabIndex = 0
        Me.label1.Text = "SetDocumentInfo"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Location = New System.Drawing.Point(0, 0)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(596, 68)
        Me.panel4.TabIndex = 10
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.editCreator)
        Me.groupBox1.Controls.Add(Me.checkBoxCreator)
        Me.groupBox1.Controls.Add(Me.editKeywords)
        Me.groupBox1.Controls.Add(Me.checkBoxKeywords)
        Me.groupBox1.Controls.Add(Me.editSubject)
        Me.groupBox1.Controls.Add(Me.checkBoxSubject)
        Me.groupBox1.Controls.Add(Me.editAuthor)
        Me.groupBox1.Controls.Add(Me.checkBoxAuthor)
        Me.groupBox1.Controls.Add(Me.editTitle)
        Me.groupBox1.Controls.Add(Me.checkBoxTitle)
        Me.groupBox1.Location = New System.Drawing.Point(12, 74)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(489, 203)
        Me.groupBox1.TabIndex = 16
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Input"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(14, 176)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(234, 13)
        Me.label3.TabIndex = 10
        Me.label3.Text = "Note: Uncheck to leave an attribute unchanged"
        '
        'editCreator
        '
        Me.editCreator.Location = New System.Drawing.Point(114, 130)
        Me.editCreator.Name = "editCreator"
        Me.editCreator.Size = New System.Drawing.Size(344, 20)
        Me.editCreator.TabIndex = 9
        Me.editCreator.Text = "BCL Technologies Demo"
        '
        'checkBoxCreator
        '
        Me.checkBoxCreator.AutoSize = True
        Me.checkBoxCreator.Checked = True
        Me.checkBoxCreator.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxCreator.Location = New System.Drawing.Point(17, 132)
        Me.checkBoxCreator.Name = "checkBoxCreator"
        Me.checkBoxCreator.Size = New System.Drawing.Size(79, 17)
        Me.checkBoxCreator.TabIndex = 8
        Me.checkBoxCreator.Text = "Set Creator"
        Me.checkBoxCreator.UseVisualStyleBackColor = True
        AddHandler Me.checkBoxCreator.CheckedChanged, AddressOf Me.checkBoxCreator_CheckedChanged
        '
        'editKeywords
        '
        Me.editKeywords.Location = New System.Drawing.Point(114, 104)
        Me.editKeywords.Name = "editKeywords"
        Me.editKeywords.Size = New System.Drawing.Size(344, 20)
        Me.editKeywords.TabIndex = 7
        '
        'checkBoxKeywords
        '
        Me.checkBoxKeywords.AutoSize = True
        Me.checkBoxKeywords.Checked = True
        Me.checkBoxKeywords.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxKeywords.Location = New System.Drawing.Point(17, 106)
        Me.checkBoxKeywords.Name = "checkBoxKeywords"
        Me.checkBoxKeywords.Size = New System.Drawing.Size(91, 17)
        Me.checkBoxKeywords.TabIndex = 6
        Me.checkBoxKeywords.Text = "Set Keywords"
        Me.checkBoxKeywords.UseVisualStyleBackColor = True
        AddHandler Me.checkBoxKeywords.CheckedChanged, AddressOf Me.checkBoxKeywords_CheckedChanged
        '
        'editSubject
        '
        Me.editSubject.Location = New System.Drawing.Point(114, 78)
        Me.editSubject.Name = "editSubject"
        Me.editSubject.Size = New System.Drawing.Size(344, 20)
        Me.editSubject.TabIndex = 5
        '
        'checkBoxSubject
        '
        Me.checkBoxSubject.AutoSize = True
        Me.checkBoxSubject.Checked = True
        Me.checkBoxSubject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxSubject.Location = New System.Drawing.Point(17, 80)
        Me.checkBoxSubject.Name = "checkBoxSubject"
        Me.checkBoxSubject.Size = New System.Drawing.Size(81, 17)
        Me.checkBoxSubject.TabIndex = 4
        Me.checkBoxSubject.Text = "Set Subject"
        Me.checkBoxSubject.UseVisualStyleBackColor = True
        AddHandler Me.checkBoxSubject.CheckedChanged, AddressOf Me.checkBoxSubject_CheckedChanged
        '
        'editAuthor
        '
        Me.editAuthor.Location = New System.Drawing.Point(114, 52)
        Me.editAuthor.Name = "editAuthor"
        Me.editAuthor.Size = New System.Drawing.Size(344, 20)
        Me.editAuthor.TabIndex = 3
        '
        'checkBoxAuthor
        '
        Me.checkBoxAuthor.AutoSize = True
        Me.checkBoxAuthor.Checked = True
        Me.checkBoxAuthor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxAuthor.Location = New System.Drawing.Point(17, 54)
        Me.checkBoxAuthor.Name = "checkBoxAuthor"
        Me.checkBoxAuthor.Size = New System.Drawing.Size(76, 17)
        Me.checkBoxAuthor.TabIndex = 2
        Me.checkBoxAuthor.Text = "Set Author"
        Me.checkBoxAuthor.UseVisualStyleBackColor = True
        AddHandler Me.checkBoxAuthor.CheckedChanged, AddressOf Me.checkBoxAuthor_CheckedChanged
        '
        'editTitle
        '
        Me.editTitle.Location = New System.Drawing.Point(114, 26)
        Me.editTitle.Name = "editTitle"
        Me.editTitle.Size = New System.Drawing.Size(344, 20)
        Me.editTitle.TabIndex = 1
        Me.editTitle.Text = "Title"
        '
        'checkBoxTitle
        '
        Me.checkBoxTitle.AutoSize = True
        Me.checkBoxTitle.Checked = True
        Me.checkBoxTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkBoxTitle.Location = New System.Drawing.Point(17, 28)
        Me.checkBoxTitle.Name = "checkBoxTitle"
        Me.checkBoxTitle.Size = New System.Drawing.Size(65, 17)
        Me.checkBoxTitle.TabIndex = 0
        Me.checkBoxTitle.Text = "Set Title"
        Me.checkBoxTitle.UseVisualStyleBackColor = True
        AddHandler Me.checkBoxTitle.CheckedChanged, AddressOf Me.checkBoxTitle_CheckedChanged
        '
        'buttonExecute
        '
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonExecute.Location = New System.Drawing.Point(15, 316)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.TabIndex = 17
        Me.buttonExecute.Text = "SetDocumentInfo()"
        Me.buttonExecute.UseVisualStyleBackColor = True
        AddHandler Me.buttonExecute.Click, AddressOf Me.buttonExecute_Click
        '
        'FormSetDocumentInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 394)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormSetDocumentInfo"
        Me.Text = "SetDocumentInfo"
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
    Private editCreator As System.Windows.Forms.TextBox
    Private checkBoxCreator As System.Windows.Forms.CheckBox
    Private editKeywords As System.Windows.Forms.TextBox
    Private checkBoxKeywords As System.Windows.Forms.CheckBox
    Private editSubject As System.Windows.Forms.TextBox
    Private checkBoxSubject As System.Windows.Forms.CheckBox
    Private editAuthor As System.Windows.Forms.TextBox
    Private checkBoxAuthor As System.Windows.Forms.CheckBox
    Private editTitle As System.Windows.Forms.TextBox
    Private checkBoxTitle As System.Windows.Forms.CheckBox
    Private label3 As System.Windows.Forms.Label
    Private buttonExecute As System.Windows.Forms.Button
End Class
End Namespace
