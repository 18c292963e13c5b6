<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.lbl_oldpwd = New System.Windows.Forms.Label()
        Me.lbl_newpwd = New System.Windows.Forms.Label()
        Me.lbl_nwcpwd = New System.Windows.Forms.Label()
        Me.btn_updpwd = New System.Windows.Forms.Button()
        Me.btn_uppwno = New System.Windows.Forms.Button()
        Me.tbox_oldpwd = New System.Windows.Forms.TextBox()
        Me.tbox_newpwd = New System.Windows.Forms.TextBox()
        Me.tbox_nwcpwd = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbox_pwdhelp = New System.Windows.Forms.PictureBox()
        Me.pbox_nwcpwd = New System.Windows.Forms.PictureBox()
        Me.pbox_newpwd = New System.Windows.Forms.PictureBox()
        Me.pbox_oldpwd = New System.Windows.Forms.PictureBox()
        CType(Me.pbox_pwdhelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_nwcpwd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_newpwd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_oldpwd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_oldpwd
        '
        Me.lbl_oldpwd.AutoSize = True
        Me.lbl_oldpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_oldpwd.Location = New System.Drawing.Point(12, 32)
        Me.lbl_oldpwd.Name = "lbl_oldpwd"
        Me.lbl_oldpwd.Size = New System.Drawing.Size(123, 20)
        Me.lbl_oldpwd.TabIndex = 0
        Me.lbl_oldpwd.Text = "Old Password:"
        '
        'lbl_newpwd
        '
        Me.lbl_newpwd.AutoSize = True
        Me.lbl_newpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_newpwd.Location = New System.Drawing.Point(12, 120)
        Me.lbl_newpwd.Name = "lbl_newpwd"
        Me.lbl_newpwd.Size = New System.Drawing.Size(130, 20)
        Me.lbl_newpwd.TabIndex = 1
        Me.lbl_newpwd.Text = "New Password:"
        '
        'lbl_nwcpwd
        '
        Me.lbl_nwcpwd.AutoSize = True
        Me.lbl_nwcpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nwcpwd.Location = New System.Drawing.Point(12, 208)
        Me.lbl_nwcpwd.Name = "lbl_nwcpwd"
        Me.lbl_nwcpwd.Size = New System.Drawing.Size(197, 20)
        Me.lbl_nwcpwd.TabIndex = 2
        Me.lbl_nwcpwd.Text = "Confirm New Password:"
        '
        'btn_updpwd
        '
        Me.btn_updpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_updpwd.Location = New System.Drawing.Point(46, 300)
        Me.btn_updpwd.Name = "btn_updpwd"
        Me.btn_updpwd.Size = New System.Drawing.Size(220, 46)
        Me.btn_updpwd.TabIndex = 3
        Me.btn_updpwd.Text = "Update Password"
        Me.btn_updpwd.UseVisualStyleBackColor = True
        '
        'btn_uppwno
        '
        Me.btn_uppwno.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_uppwno.Location = New System.Drawing.Point(46, 350)
        Me.btn_uppwno.Name = "btn_uppwno"
        Me.btn_uppwno.Size = New System.Drawing.Size(220, 46)
        Me.btn_uppwno.TabIndex = 4
        Me.btn_uppwno.Text = "Cancel"
        Me.btn_uppwno.UseVisualStyleBackColor = True
        '
        'tbox_oldpwd
        '
        Me.tbox_oldpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_oldpwd.Location = New System.Drawing.Point(16, 73)
        Me.tbox_oldpwd.MaxLength = 24
        Me.tbox_oldpwd.Name = "tbox_oldpwd"
        Me.tbox_oldpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbox_oldpwd.Size = New System.Drawing.Size(263, 26)
        Me.tbox_oldpwd.TabIndex = 5
        Me.tbox_oldpwd.UseSystemPasswordChar = True
        '
        'tbox_newpwd
        '
        Me.tbox_newpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_newpwd.Location = New System.Drawing.Point(16, 161)
        Me.tbox_newpwd.MaxLength = 24
        Me.tbox_newpwd.Name = "tbox_newpwd"
        Me.tbox_newpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbox_newpwd.Size = New System.Drawing.Size(263, 26)
        Me.tbox_newpwd.TabIndex = 6
        Me.tbox_newpwd.UseSystemPasswordChar = True
        '
        'tbox_nwcpwd
        '
        Me.tbox_nwcpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_nwcpwd.Location = New System.Drawing.Point(16, 249)
        Me.tbox_nwcpwd.MaxLength = 24
        Me.tbox_nwcpwd.Name = "tbox_nwcpwd"
        Me.tbox_nwcpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbox_nwcpwd.Size = New System.Drawing.Size(263, 26)
        Me.tbox_nwcpwd.TabIndex = 7
        Me.tbox_nwcpwd.UseSystemPasswordChar = True
        '
        'pbox_pwdhelp
        '
        Me.pbox_pwdhelp.Image = My.Resources.Resources.help_new_32
        Me.pbox_pwdhelp.Location = New System.Drawing.Point(281, 7)
        Me.pbox_pwdhelp.Name = "pbox_pwdhelp"
        Me.pbox_pwdhelp.Size = New System.Drawing.Size(25, 25)
        Me.pbox_pwdhelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_pwdhelp.TabIndex = 11
        Me.pbox_pwdhelp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbox_pwdhelp, "Valid characters: #$&=+-!¡¿?%()_<>@, letters and numbers")
        '
        'pbox_nwcpwd
        '
        Me.pbox_nwcpwd.Image = My.Resources.Resources.eye_new3_32
        Me.pbox_nwcpwd.Location = New System.Drawing.Point(283, 253)
        Me.pbox_nwcpwd.Name = "pbox_nwcpwd"
        Me.pbox_nwcpwd.Size = New System.Drawing.Size(22, 18)
        Me.pbox_nwcpwd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_nwcpwd.TabIndex = 10
        Me.pbox_nwcpwd.TabStop = False
        '
        'pbox_newpwd
        '
        Me.pbox_newpwd.Image = My.Resources.Resources.eye_new3_32
        Me.pbox_newpwd.Location = New System.Drawing.Point(283, 165)
        Me.pbox_newpwd.Name = "pbox_newpwd"
        Me.pbox_newpwd.Size = New System.Drawing.Size(22, 18)
        Me.pbox_newpwd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_newpwd.TabIndex = 9
        Me.pbox_newpwd.TabStop = False
        '
        'pbox_oldpwd
        '
        Me.pbox_oldpwd.Image = My.Resources.Resources.eye_new3_32
        Me.pbox_oldpwd.Location = New System.Drawing.Point(283, 77)
        Me.pbox_oldpwd.Name = "pbox_oldpwd"
        Me.pbox_oldpwd.Size = New System.Drawing.Size(22, 18)
        Me.pbox_oldpwd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_oldpwd.TabIndex = 8
        Me.pbox_oldpwd.TabStop = False
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 415)
        Me.Controls.Add(Me.pbox_pwdhelp)
        Me.Controls.Add(Me.pbox_nwcpwd)
        Me.Controls.Add(Me.pbox_newpwd)
        Me.Controls.Add(Me.pbox_oldpwd)
        Me.Controls.Add(Me.tbox_nwcpwd)
        Me.Controls.Add(Me.tbox_newpwd)
        Me.Controls.Add(Me.tbox_oldpwd)
        Me.Controls.Add(Me.btn_uppwno)
        Me.Controls.Add(Me.btn_updpwd)
        Me.Controls.Add(Me.lbl_nwcpwd)
        Me.Controls.Add(Me.lbl_newpwd)
        Me.Controls.Add(Me.lbl_oldpwd)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(328, 454)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(328, 454)
        Me.Name = "Form3"
        Me.Text = "USER PASSWORD UPDATE"
        CType(Me.pbox_pwdhelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_nwcpwd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_newpwd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_oldpwd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_oldpwd As Label
    Friend WithEvents lbl_newpwd As Label
    Friend WithEvents lbl_nwcpwd As Label
    Friend WithEvents btn_updpwd As Button
    Friend WithEvents btn_uppwno As Button
    Friend WithEvents tbox_oldpwd As TextBox
    Friend WithEvents tbox_newpwd As TextBox
    Friend WithEvents tbox_nwcpwd As TextBox
    Friend WithEvents pbox_oldpwd As PictureBox
    Friend WithEvents pbox_newpwd As PictureBox
    Friend WithEvents pbox_nwcpwd As PictureBox
    Friend WithEvents pbox_pwdhelp As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
