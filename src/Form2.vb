<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every child control through InitializeComponent before the constructor returns, so
    ''' the fields below are set before Load runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Runs only on an explicit Dispose call, not from the finalizer. InitializeComponent
            ' never assigns components, so it stays Nothing unless other code sets it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.lbl_loguser = New System.Windows.Forms.Label()
        Me.lbl_logpass = New System.Windows.Forms.Label()
        Me.txt_loguser = New System.Windows.Forms.TextBox()
        Me.txt_logpass = New System.Windows.Forms.TextBox()
        Me.btn_logon = New System.Windows.Forms.Button()
        Me.pbox_password = New System.Windows.Forms.PictureBox()
        CType(Me.pbox_password, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_loguser
        '
        Me.lbl_loguser.AutoSize = True
        Me.lbl_loguser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_loguser.Location = New System.Drawing.Point(12, 25)
        Me.lbl_loguser.Name = "lbl_loguser"
        Me.lbl_loguser.Size = New System.Drawing.Size(52, 20)
        Me.lbl_loguser.TabIndex = 0
        Me.lbl_loguser.Text = "User:"
        '
        'lbl_logpass
        '
        Me.lbl_logpass.AutoSize = True
        Me.lbl_logpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_logpass.Location = New System.Drawing.Point(12, 105)
        Me.lbl_logpass.Name = "lbl_logpass"
        Me.lbl_logpass.Size = New System.Drawing.Size(91, 20)
        Me.lbl_logpass.TabIndex = 1
        Me.lbl_logpass.Text = "Password:"
        '
        'txt_loguser
        '
        Me.txt_loguser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_loguser.Location = New System.Drawing.Point(15, 62)
        Me.txt_loguser.Name = "txt_loguser"
        Me.txt_loguser.Size = New System.Drawing.Size(262, 26)
        Me.txt_loguser.TabIndex = 2
        '
        'txt_logpass
        '
        Me.txt_logpass.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_logpass.Location = New System.Drawing.Point(15, 142)
        Me.txt_logpass.MaxLength = 16
        Me.txt_logpass.Name = "txt_logpass"
        Me.txt_logpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_logpass.Size = New System.Drawing.Size(262, 26)
        Me.txt_logpass.TabIndex = 3
        Me.txt_logpass.UseSystemPasswordChar = True
        '
        'btn_logon
        '
        Me.btn_logon.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_logon.Location = New System.Drawing.Point(44, 196)
        Me.btn_logon.Name = "btn_logon"
        Me.btn_logon.Size = New System.Drawing.Size(220, 46)
        Me.btn_logon.TabIndex = 4
        Me.btn_logon.Text = "Login"
        Me.btn_logon.UseVisualStyleBackColor = True
        '
        'pbox_password
        '
        Me.pbox_password.Image = Global.LicenseChecker.My.Resources.Resources.eye_new3_32
        Me.pbox_password.Location = New System.Drawing.Point(282, 146)
        Me.pbox_password.Name = "pbox_password"
        Me.pbox_password.Size = New System.Drawing.Size(22, 18)
        Me.pbox_password.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_password.TabIndex = 9
        Me.pbox_password.TabStop = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 265)
        Me.Controls.Add(Me.pbox_password)
        Me.Controls.Add(Me.btn_logon)
        Me.Controls.Add(Me.txt_logpass)
        Me.Controls.Add(Me.txt_loguser)
        Me.Controls.Add(Me.lbl_logpass)
        Me.Controls.Add(Me.lbl_loguser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(328, 304)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(328, 304)
        Me.Name = "Form2"
        Me.Text = "User Login"
        CType(Me.pbox_password, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_loguser As Label
    Friend WithEvents lbl_logpass As Label
    Friend WithEvents txt_loguser As TextBox
    ''' <summary>
    ''' Because UseSystemPasswordChar is True, the system character masks the input instead of the
    ''' '*' PasswordChar, and MaxLength caps entry at 16 characters.
    ''' </summary>
    Friend WithEvents txt_logpass As TextBox
    Friend WithEvents btn_logon As Button
    Friend WithEvents pbox_password As PictureBox

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs on every Load, so the shared value is 0 each time this form opens, whatever an
        ' earlier window left in it.
        optpwd0 = 0
    End Sub

End Class
