<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GetInput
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
        Me.Lab_Message = New System.Windows.Forms.Label()
        Me.Txt_Answer = New System.Windows.Forms.TextBox()
        Me.But_OK = New System.Windows.Forms.Button()
        Me.But_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lab_Message
        '
        Me.Lab_Message.BackColor = System.Drawing.Color.Transparent
        Me.Lab_Message.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Message.ForeColor = System.Drawing.Color.Black
        Me.Lab_Message.Location = New System.Drawing.Point(12, 9)
        Me.Lab_Message.Name = "Lab_Message"
        Me.Lab_Message.Size = New System.Drawing.Size(296, 27)
        Me.Lab_Message.TabIndex = 0
        Me.Lab_Message.Text = "Message"
        Me.Lab_Message.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt_Answer
        '
        Me.Txt_Answer.Font = New System.Drawing.Font("Comic Sans MS", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Answer.Location = New System.Drawing.Point(59, 45)
        Me.Txt_Answer.Name = "Txt_Answer"
        Me.Txt_Answer.Size = New System.Drawing.Size(202, 34)
        Me.Txt_Answer.TabIndex = 1
        '
        'But_OK
        '
        Me.But_OK.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.But_OK.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_OK.Location = New System.Drawing.Point(59, 95)
        Me.But_OK.Name = "But_OK"
        Me.But_OK.Size = New System.Drawing.Size(80, 38)
        Me.But_OK.TabIndex = 2
        Me.But_OK.Text = "OK"
        Me.But_OK.UseVisualStyleBackColor = False
        '
        'But_Cancel
        '
        Me.But_Cancel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Cancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Cancel.Location = New System.Drawing.Point(181, 95)
        Me.But_Cancel.Name = "But_Cancel"
        Me.But_Cancel.Size = New System.Drawing.Size(80, 38)
        Me.But_Cancel.TabIndex = 3
        Me.But_Cancel.Text = "Cancel"
        Me.But_Cancel.UseVisualStyleBackColor = False
        '
        'GetInput
        '
        Me.AcceptButton = Me.But_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.CancelButton = Me.But_Cancel
        Me.ClientSize = New System.Drawing.Size(320, 145)
        Me.Controls.Add(Me.But_Cancel)
        Me.Controls.Add(Me.But_OK)
        Me.Controls.Add(Me.Txt_Answer)
        Me.Controls.Add(Me.Lab_Message)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GetInput"
        Me.ShowInTaskbar = False
        Me.Text = "GetInput"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lab_Message As System.Windows.Forms.Label
    Friend WithEvents Txt_Answer As System.Windows.Forms.TextBox
    Friend WithEvents But_OK As System.Windows.Forms.Button
    Friend WithEvents But_Cancel As System.Windows.Forms.Button
End Class
