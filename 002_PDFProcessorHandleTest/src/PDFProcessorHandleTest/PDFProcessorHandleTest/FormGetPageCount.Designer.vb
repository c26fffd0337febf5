Namespace PDFProcessorHandleTest.PDFProcessorHandleTest
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetPageCount
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.buttonExecute = New System.Windows.Forms.Button()
        Me.panel4.SuspendLayout()
        Me.SuspendLayout()
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.label1.Location = New System.Drawing.Point(11, 10)
        Me.label1.Name = "label1"
        Me.label1.Text = "GetPageCount"
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(12, 38)
        Me.label2.Name = "label2"
        Me.label2.Text = "Shows the number of pages in the log."
        Me.panel4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.panel4.Controls.Add(Me.label2)
        Me.panel4.Controls.Add(Me.label1)
        Me.panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(582, 68)
        Me.buttonExecute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.buttonExecute.Location = New System.Drawing.Point(15, 94)
        Me.buttonExecute.Name = "buttonExecute"
        Me.buttonExecute.Size = New System.Drawing.Size(219, 35)
        Me.buttonExecute.Text = "GetPageCount()"
        AddHandler Me.buttonExecute.Click, AddressOf Me.buttonExecute_Click
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 528)
        Me.Controls.Add(Me.buttonExecute)
        Me.Controls.Add(Me.panel4)
        Me.Name = "FormGetPageCount"
        Me.Text = "GetPageCount"
        Me.panel4.ResumeLayout(False)
        Me.panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Private panel4 As System.Windows.Forms.Panel
    Private label1 As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private buttonExecute As System.Windows.Forms.Button
End Class
End Namespace
