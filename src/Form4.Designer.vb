<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.lbl_supportext = New System.Windows.Forms.Label()
        Me.gbox_support = New System.Windows.Forms.GroupBox()
        Me.rbn_specialrequest = New System.Windows.Forms.RadioButton()
        Me.rbn_resetinst = New System.Windows.Forms.RadioButton()
        Me.rbn_errorreport = New System.Windows.Forms.RadioButton()
        Me.rbn_correction = New System.Windows.Forms.RadioButton()
        Me.rbn_resetpwd = New System.Windows.Forms.RadioButton()
        Me.rbn_activation = New System.Windows.Forms.RadioButton()
        Me.tbox_support = New System.Windows.Forms.TextBox()
        Me.btn_sendrequest = New System.Windows.Forms.Button()
        Me.btn_cancelrequest = New System.Windows.Forms.Button()
        Me.gbox_support.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_supportext
        '
        Me.lbl_supportext.AutoSize = True
        Me.lbl_supportext.Location = New System.Drawing.Point(19, 23)
        Me.lbl_supportext.Name = "lbl_supportext"
        Me.lbl_supportext.Size = New System.Drawing.Size(328, 13)
        Me.lbl_supportext.TabIndex = 0
        Me.lbl_supportext.Text = "Please select the option that represent the topic support you require."
        '
        'gbox_support
        '
        Me.gbox_support.Controls.Add(Me.rbn_specialrequest)
        Me.gbox_support.Controls.Add(Me.rbn_resetinst)
        Me.gbox_support.Controls.Add(Me.rbn_errorreport)
        Me.gbox_support.Controls.Add(Me.rbn_correction)
        Me.gbox_support.Controls.Add(Me.rbn_resetpwd)
        Me.gbox_support.Controls.Add(Me.rbn_activation)
        Me.gbox_support.Location = New System.Drawing.Point(22, 50)
        Me.gbox_support.Name = "gbox_support"
        Me.gbox_support.Size = New System.Drawing.Size(325, 100)
        Me.gbox_support.TabIndex = 1
        Me.gbox_support.TabStop = False
        '
        'rbn_specialrequest
        '
        Me.rbn_specialrequest.AutoSize = True
        Me.rbn_specialrequest.Enabled = False
        Me.rbn_specialrequest.Location = New System.Drawing.Point(178, 44)
        Me.rbn_specialrequest.Name = "rbn_specialrequest"
        Me.rbn_specialrequest.Size = New System.Drawing.Size(103, 17)
        Me.rbn_specialrequest.TabIndex = 5
        Me.rbn_specialrequest.Text = "Special Request"
        Me.rbn_specialrequest.UseVisualStyleBackColor = True
        '
        'rbn_resetinst
        '
        Me.rbn_resetinst.AutoSize = True
        Me.rbn_resetinst.Enabled = False
        Me.rbn_resetinst.Location = New System.Drawing.Point(31, 44)
        Me.rbn_resetinst.Name = "rbn_resetinst"
        Me.rbn_resetinst.Size = New System.Drawing.Size(106, 17)
        Me.rbn_resetinst.TabIndex = 4
        Me.rbn_resetinst.Text = "Reset Installation"
        Me.rbn_resetinst.UseVisualStyleBackColor = True
        '
        'rbn_errorreport
        '
        Me.rbn_errorreport.AutoSize = True
        Me.rbn_errorreport.Location = New System.Drawing.Point(178, 67)
        Me.rbn_errorreport.Name = "rbn_errorreport"
        Me.rbn_errorreport.Size = New System.Drawing.Size(82, 17)
        Me.rbn_errorreport.TabIndex = 3
        Me.rbn_errorreport.Text = "Error Report"
        Me.rbn_errorreport.UseVisualStyleBackColor = True
        '
        'rbn_correction
        '
        Me.rbn_correction.AutoSize = True
        Me.rbn_correction.Enabled = False
        Me.rbn_correction.Location = New System.Drawing.Point(178, 21)
        Me.rbn_correction.Name = "rbn_correction"
        Me.rbn_correction.Size = New System.Drawing.Size(124, 17)
        Me.rbn_correction.TabIndex = 1
        Me.rbn_correction.Text = "Update Account Info"
        Me.rbn_correction.UseVisualStyleBackColor = True
        '
        'rbn_resetpwd
        '
        Me.rbn_resetpwd.AutoSize = True
        Me.rbn_resetpwd.Checked = True
        Me.rbn_resetpwd.Location = New System.Drawing.Point(31, 67)
        Me.rbn_resetpwd.Name = "rbn_resetpwd"
        Me.rbn_resetpwd.Size = New System.Drawing.Size(102, 17)
        Me.rbn_resetpwd.TabIndex = 2
        Me.rbn_resetpwd.TabStop = True
        Me.rbn_resetpwd.Text = "Reset Password"
        Me.rbn_resetpwd.UseVisualStyleBackColor = True
        '
        'rbn_activation
        '
        Me.rbn_activation.AutoSize = True
        Me.rbn_activation.Enabled = False
        Me.rbn_activation.Location = New System.Drawing.Point(31, 21)
        Me.rbn_activation.Name = "rbn_activation"
        Me.rbn_activation.Size = New System.Drawing.Size(115, 17)
        Me.rbn_activation.TabIndex = 0
        Me.rbn_activation.Text = "Account Activation"
        Me.rbn_activation.UseVisualStyleBackColor = True
        '
        'tbox_support
        '
        Me.tbox_support.Enabled = False
        Me.tbox_support.Location = New System.Drawing.Point(22, 166)
        Me.tbox_support.MaxLength = 640
        Me.tbox_support.Multiline = True
        Me.tbox_support.Name = "tbox_support"
        Me.tbox_support.Size = New System.Drawing.Size(325, 132)
        Me.tbox_support.TabIndex = 2
        '
        'btn_sendrequest
        '
        Me.btn_sendrequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sendrequest.Location = New System.Drawing.Point(22, 305)
        Me.btn_sendrequest.Name = "btn_sendrequest"
        Me.btn_sendrequest.Size = New System.Drawing.Size(160, 48)
        Me.btn_sendrequest.TabIndex = 3
        Me.btn_sendrequest.Text = "SEND REQUEST"
        Me.btn_sendrequest.UseVisualStyleBackColor = True
        '
        'btn_cancelrequest
        '
        Me.btn_cancelrequest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancelrequest.Location = New System.Drawing.Point(188, 305)
        Me.btn_cancelrequest.Name = "btn_cancelrequest"
        Me.btn_cancelrequest.Size = New System.Drawing.Size(160, 48)
        Me.btn_cancelrequest.TabIndex = 4
        Me.btn_cancelrequest.Text = "CANCEL"
        Me.btn_cancelrequest.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 361)
        Me.Controls.Add(Me.btn_cancelrequest)
        Me.Controls.Add(Me.btn_sendrequest)
        Me.Controls.Add(Me.tbox_support)
        Me.Controls.Add(Me.gbox_support)
        Me.Controls.Add(Me.lbl_supportext)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(383, 400)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(383, 400)
        Me.Name = "Form4"
        Me.Text = "Support Request"
        Me.gbox_support.ResumeLayout(False)
        Me.gbox_support.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_supportext As Label
    Friend WithEvents gbox_support As GroupBox
    Friend WithEvents rbn_specialrequest As RadioButton
    Friend WithEvents rbn_resetinst As RadioButton
    Friend WithEvents rbn_errorreport As RadioButton
    Friend WithEvents rbn_correction As RadioButton
    Friend WithEvents rbn_resetpwd As RadioButton
    Friend WithEvents rbn_activation As RadioButton
    Friend WithEvents tbox_support As TextBox
    Friend WithEvents btn_sendrequest As Button
    Friend WithEvents btn_cancelrequest As Button
End Class
