Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetPageRotation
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
        Me.editPage = New System.Windows.Forms.TextBox()
        Me.buttonExecute = New System.Windows.Forms.Button()
        Me.panel4.SuspendLayout()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Text = "GetPageRotation"
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 38)
        Me.label2.Name = "label2"
        Me.label2.Text = "Shows the rotation of a page in the log."
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(582, 68)
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(15, 87)
        Me.label3.Name = "label3"
        Me.label3.Text = "Page:"
        Me.editPage.Location = New System.Drawing.Point(100, 84)
        Me.editPage.Name = "editPage"
        Me.editPage.Size = New System.Drawing.Size(80, 20)
        Me.editPage.Text = "0"
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.buttonExecute.Location = New System.Drawing.Point(15, 124)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.Text = "GetPageRotation()"
        AddHandler Me.buttonExecute.Click, AddressOf Me.buttonExecute_Click
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 528)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.editPage)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormGetPageRotation"
        Me.Text = "GetPageRotation"
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Private panel4 As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private label3 As System.Windows.Forms.Label
    Private editPage As System.Windows.Forms.TextBox
    Private buttonExecute As System.Windows.Forms.Button
End Class
End Namespace
