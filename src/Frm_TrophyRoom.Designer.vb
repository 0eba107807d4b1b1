<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_TrophyRoom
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_TrophyRoom))
        Me.ObjHighScoreBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Lst_Scores = New System.Windows.Forms.ListBox()
        Me.Label = New System.Windows.Forms.Label()
        Me.But_Exit = New System.Windows.Forms.Button()
        CType(Me.ObjHighScoreBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lst_Scores
        '
        Me.Lst_Scores.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lst_Scores.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Lst_Scores.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lst_Scores.ForeColor = System.Drawing.Color.Black
        Me.Lst_Scores.FormattingEnabled = True
        Me.Lst_Scores.ItemHeight = 18
        Me.Lst_Scores.Location = New System.Drawing.Point(23, 56)
        Me.Lst_Scores.Name = "Lst_Scores"
        Me.Lst_Scores.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.Lst_Scores.Size = New System.Drawing.Size(432, 396)
        Me.Lst_Scores.TabIndex = 22
        Me.Lst_Scores.TabStop = False
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.Color.NavajoWhite
        Me.Label.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.ForeColor = System.Drawing.Color.Black
        Me.Label.Location = New System.Drawing.Point(46, 12)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(342, 29)
        Me.Label.TabIndex = 58
        Me.Label.Text = "Trophy Room"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'But_Exit
        '
        Me.But_Exit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Exit.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Exit.Location = New System.Drawing.Point(370, 471)
        Me.But_Exit.Name = "But_Exit"
        Me.But_Exit.Size = New System.Drawing.Size(54, 31)
        Me.But_Exit.TabIndex = 98
        Me.But_Exit.Text = "Exit"
        Me.But_Exit.UseVisualStyleBackColor = False
        '
        'Frm_TrophyRoom
        '
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.But_Exit
        Me.ClientSize = New System.Drawing.Size(483, 533)
        Me.Controls.Add(Me.But_Exit)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.Lst_Scores)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_TrophyRoom"
        Me.Text = "Trophy Room"
        Me.TransparencyKey = System.Drawing.Color.WhiteSmoke
        CType(Me.ObjHighScoreBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ObjHighScoreBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Lst_Scores As System.Windows.Forms.ListBox
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents But_Exit As System.Windows.Forms.Button
End Class
