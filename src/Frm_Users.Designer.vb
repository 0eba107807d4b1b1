<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Users
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Users))
        Me.Lst_Users = New System.Windows.Forms.ListBox()
        Me.Lab_SelectedUser = New System.Windows.Forms.Label()
        Me.Lab_Me = New System.Windows.Forms.Label()
        Me.ToolTip_Users = New System.Windows.Forms.ToolTip(Me.components)
        Me.But_Add = New System.Windows.Forms.Button()
        Me.But_Remove = New System.Windows.Forms.Button()
        Me.But_ChangePass = New System.Windows.Forms.Button()
        Me.But_Exit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Lst_Users
        '
        Me.Lst_Users.BackColor = System.Drawing.Color.NavajoWhite
        Me.Lst_Users.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lst_Users.Font = New System.Drawing.Font("Comic Sans MS", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lst_Users.ForeColor = System.Drawing.Color.Black
        Me.Lst_Users.FormattingEnabled = True
        Me.Lst_Users.ItemHeight = 27
        Me.Lst_Users.Location = New System.Drawing.Point(59, 86)
        Me.Lst_Users.Name = "Lst_Users"
        Me.Lst_Users.Size = New System.Drawing.Size(209, 191)
        Me.Lst_Users.Sorted = True
        Me.Lst_Users.TabIndex = 0
        Me.Lst_Users.TabStop = False
        '
        'Lab_SelectedUser
        '
        Me.Lab_SelectedUser.BackColor = System.Drawing.Color.Transparent
        Me.Lab_SelectedUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_SelectedUser.ForeColor = System.Drawing.Color.Red
        Me.Lab_SelectedUser.Location = New System.Drawing.Point(0, 294)
        Me.Lab_SelectedUser.Name = "Lab_SelectedUser"
        Me.Lab_SelectedUser.Size = New System.Drawing.Size(320, 32)
        Me.Lab_SelectedUser.TabIndex = 43
        Me.Lab_SelectedUser.Text = "123456789012 selected"
        Me.Lab_SelectedUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lab_Me
        '
        Me.Lab_Me.BackColor = System.Drawing.Color.Transparent
        Me.Lab_Me.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_Me.ForeColor = System.Drawing.Color.Black
        Me.Lab_Me.Location = New System.Drawing.Point(12, 5)
        Me.Lab_Me.Name = "Lab_Me"
        Me.Lab_Me.Size = New System.Drawing.Size(308, 27)
        Me.Lab_Me.TabIndex = 59
        Me.Lab_Me.Text = "List of Users"
        Me.Lab_Me.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'But_Add
        '
        Me.But_Add.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Add.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.But_Add.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Add.Location = New System.Drawing.Point(17, 397)
        Me.But_Add.Name = "But_Add"
        Me.But_Add.Size = New System.Drawing.Size(110, 38)
        Me.But_Add.TabIndex = 98
        Me.But_Add.Text = "Add a User"
        Me.ToolTip_Users.SetToolTip(Me.But_Add, "Add a new name")
        Me.But_Add.UseVisualStyleBackColor = False
        '
        'But_Remove
        '
        Me.But_Remove.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Remove.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Remove.Location = New System.Drawing.Point(17, 343)
        Me.But_Remove.Name = "But_Remove"
        Me.But_Remove.Size = New System.Drawing.Size(110, 38)
        Me.But_Remove.TabIndex = 100
        Me.But_Remove.Text = "Remove"
        Me.ToolTip_Users.SetToolTip(Me.But_Remove, "Add a new name")
        Me.But_Remove.UseVisualStyleBackColor = False
        '
        'But_ChangePass
        '
        Me.But_ChangePass.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_ChangePass.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_ChangePass.Location = New System.Drawing.Point(145, 343)
        Me.But_ChangePass.Name = "But_ChangePass"
        Me.But_ChangePass.Size = New System.Drawing.Size(163, 38)
        Me.But_ChangePass.TabIndex = 101
        Me.But_ChangePass.Text = "Change Password"
        Me.ToolTip_Users.SetToolTip(Me.But_ChangePass, "Add a new name")
        Me.But_ChangePass.UseVisualStyleBackColor = False
        '
        'But_Exit
        '
        Me.But_Exit.BackColor = System.Drawing.SystemColors.ControlDark
        Me.But_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.But_Exit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.But_Exit.Location = New System.Drawing.Point(249, 397)
        Me.But_Exit.Name = "But_Exit"
        Me.But_Exit.Size = New System.Drawing.Size(59, 38)
        Me.But_Exit.TabIndex = 96
        Me.But_Exit.Text = "Exit"
        Me.But_Exit.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Comic Sans MS", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 27)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = "Click on a name to select it"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_Users
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.But_Exit
        Me.ClientSize = New System.Drawing.Size(328, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.But_ChangePass)
        Me.Controls.Add(Me.But_Remove)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.But_Add)
        Me.Controls.Add(Me.But_Exit)
        Me.Controls.Add(Me.Lab_Me)
        Me.Controls.Add(Me.Lab_SelectedUser)
        Me.Controls.Add(Me.Lst_Users)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Users"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Users"
        Me.TransparencyKey = System.Drawing.Color.WhiteSmoke
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lst_Users As System.Windows.Forms.ListBox
    Friend WithEvents Lab_SelectedUser As System.Windows.Forms.Label
    Friend WithEvents Lab_Me As System.Windows.Forms.Label
    Friend WithEvents ToolTip_Users As System.Windows.Forms.ToolTip
    Friend WithEvents But_Exit As System.Windows.Forms.Button
    Friend WithEvents But_Add As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents But_Remove As System.Windows.Forms.Button
    Friend WithEvents But_ChangePass As System.Windows.Forms.Button
End Class
