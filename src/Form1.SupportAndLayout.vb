Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Security.Permissions
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The Handles clause ties this to btn_support. InitializeComponent leaves that button enabled
    ''' while it creates btn_usrpath, btn_changepwd, btn_rstdb and btn_gothere disabled, so this
    ''' handler can run while those actions are still unavailable.
    ''' </summary>
    Private Sub btn_support_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_support.Click

        ' Show is modeless, so the launcher stays usable while Form4 is open. It uses the VB
        ' default instance, so repeated clicks reuse one Form4 until it is closed.
        Form4.Show()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The controls on the form are released by MyBase.Dispose through Controls. The components
        ' container holds only non-control parts such as Timer_check, which is registered through
        ' New Timer(Me.components).
        Try
            ' Only an explicit Dispose releases components, including Timer_check. A finalizer
            ' call skips them because they may already be collected.
            If disposing AndAlso components IsNot Nothing Then
                ' InitializeComponent assigns components before anything else. The Nothing check
                ' covers a Dispose that runs before that assignment.
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form is still released if a component throws while
            ' disposing.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btn_login = New System.Windows.Forms.Button()
        Me.btn_salir = New System.Windows.Forms.Button()
        Me.lbl_indlogin = New System.Windows.Forms.Label()
        Me.lbl_indkey = New System.Windows.Forms.Label()
        Me.lbl_indact = New System.Windows.Forms.Label()
        Me.lbl_indsub = New System.Windows.Forms.Label()
        Me.gbox_lang = New System.Windows.Forms.GroupBox()
        Me.rbn_es = New System.Windows.Forms.RadioButton()
        Me.rbn_en = New System.Windows.Forms.RadioButton()
        Me.gbox_dbu = New System.Windows.Forms.GroupBox()
        Me.rbn_dbbhdr = New System.Windows.Forms.RadioButton()
        Me.rbn_dbmnuc = New System.Windows.Forms.RadioButton()
        Me.rbn_dbco60 = New System.Windows.Forms.RadioButton()
        Me.rbn_dbmtg = New System.Windows.Forms.RadioButton()
        Me.rbn_dbtrs = New System.Windows.Forms.RadioButton()
        Me.rbn_dbgmm = New System.Windows.Forms.RadioButton()
        Me.rbn_dblin = New System.Windows.Forms.RadioButton()
        Me.rbn_dbitg = New System.Windows.Forms.RadioButton()
        Me.rbn_dbfor = New System.Windows.Forms.RadioButton()
        Me.rbn_dbdoc = New System.Windows.Forms.RadioButton()
        Me.btn_gothere = New System.Windows.Forms.Button()
        Me.Timer_check = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_actividad = New System.Windows.Forms.Label()
        Me.btn_usrpath = New System.Windows.Forms.Button()
        Me.btn_changepwd = New System.Windows.Forms.Button()
        Me.btn_rstdb = New System.Windows.Forms.Button()
        Me.btn_support = New System.Windows.Forms.Button()
        Me.pib_subcr = New System.Windows.Forms.PictureBox()
        Me.pib_activ = New System.Windows.Forms.PictureBox()
        Me.pib_chost = New System.Windows.Forms.PictureBox()
        Me.pib_user = New System.Windows.Forms.PictureBox()
        Me.pib_login = New System.Windows.Forms.PictureBox()
        Me.lbl_user = New System.Windows.Forms.Label()
        Me.gbox_lang.SuspendLayout()
        Me.gbox_dbu.SuspendLayout()
        CType(Me.pib_subcr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pib_activ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pib_chost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pib_user, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pib_login, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_login
        '
        Me.btn_login.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_login.Location = New System.Drawing.Point(27, 98)
        Me.btn_login.Name = "btn_login"
        Me.btn_login.Size = New System.Drawing.Size(316, 87)
        Me.btn_login.TabIndex = 0
        Me.btn_login.Text = "Login"
        Me.btn_login.UseVisualStyleBackColor = True
        '
        'btn_salir
        '
        Me.btn_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_salir.Location = New System.Drawing.Point(187, 398)
        Me.btn_salir.Name = "btn_salir"
        Me.btn_salir.Size = New System.Drawing.Size(382, 45)
        Me.btn_salir.TabIndex = 10
        Me.btn_salir.Text = "Close"
        Me.btn_salir.UseVisualStyleBackColor = True
        '
        'lbl_indlogin
        '
        Me.lbl_indlogin.AutoSize = True
        Me.lbl_indlogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indlogin.Location = New System.Drawing.Point(23, 70)
        Me.lbl_indlogin.Name = "lbl_indlogin"
        Me.lbl_indlogin.Size = New System.Drawing.Size(115, 20)
        Me.lbl_indlogin.TabIndex = 13
        Me.lbl_indlogin.Text = "Not logged in"
        '
        'lbl_indkey
        '
        Me.lbl_indkey.AutoSize = True
        Me.lbl_indkey.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indkey.Location = New System.Drawing.Point(31, 246)
        Me.lbl_indkey.Name = "lbl_indkey"
        Me.lbl_indkey.Size = New System.Drawing.Size(89, 20)
        Me.lbl_indkey.TabIndex = 14
        Me.lbl_indkey.Text = "Serial Key"
        Me.lbl_indkey.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_indact
        '
        Me.lbl_indact.AutoSize = True
        Me.lbl_indact.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indact.Location = New System.Drawing.Point(152, 246)
        Me.lbl_indact.Name = "lbl_indact"
        Me.lbl_indact.Size = New System.Drawing.Size(58, 20)
        Me.lbl_indact.TabIndex = 15
        Me.lbl_indact.Text = "Active"
        Me.lbl_indact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_indsub
        '
        Me.lbl_indsub.AutoSize = True
        Me.lbl_indsub.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indsub.Location = New System.Drawing.Point(235, 246)
        Me.lbl_indsub.Name = "lbl_indsub"
        Me.lbl_indsub.Size = New System.Drawing.Size(106, 20)
        Me.lbl_indsub.TabIndex = 16
        Me.lbl_indsub.Text = "Membership"
        Me.lbl_indsub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbox_lang
        '
        Me.gbox_lang.Controls.Add(Me.rbn_es)
        Me.gbox_lang.Controls.Add(Me.rbn_en)
        Me.gbox_lang.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbox_lang.Location = New System.Drawing.Point(413, 15)
        Me.gbox_lang.Name = "gbox_lang"
        Me.gbox_lang.Size = New System.Drawing.Size(315, 51)
        Me.gbox_lang.TabIndex = 18
        Me.gbox_lang.TabStop = False
        Me.gbox_lang.Text = "SECURE Language:"
        '
        'rbn_es
        '
        Me.rbn_es.AutoSize = True
        Me.rbn_es.Enabled = False
        Me.rbn_es.Location = New System.Drawing.Point(186, 19)
        Me.rbn_es.Name = "rbn_es"
        Me.rbn_es.Size = New System.Drawing.Size(82, 20)
        Me.rbn_es.TabIndex = 2
        Me.rbn_es.TabStop = True
        Me.rbn_es.Text = "Español"
        Me.rbn_es.UseVisualStyleBackColor = True
        '
        'rbn_en
        '
        Me.rbn_en.AutoSize = True
        Me.rbn_en.Enabled = False
        Me.rbn_en.Location = New System.Drawing.Point(23, 19)
        Me.rbn_en.Name = "rbn_en"
        Me.rbn_en.Size = New System.Drawing.Size(76, 20)
        Me.rbn_en.TabIndex = 1
        Me.rbn_en.TabStop = True
        Me.rbn_en.Text = "English"
        Me.rbn_en.UseVisualStyleBackColor = True
        '
        'gbox_dbu
        '
        Me.gbox_dbu.Controls.Add(Me.rbn_dbbhdr)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbmnuc)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbco60)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbmtg)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbtrs)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbgmm)
        Me.gbox_dbu.Controls.Add(Me.rbn_dblin)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbitg)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbfor)
        Me.gbox_dbu.Controls.Add(Me.rbn_dbdoc)
        Me.gbox_dbu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbox_dbu.Location = New System.Drawing.Point(413, 83)
        Me.gbox_dbu.Name = "gbox_dbu"
        Me.gbox_dbu.Size = New System.Drawing.Size(315, 183)
        Me.gbox_dbu.TabIndex = 19
        Me.gbox_dbu.TabStop = False
        Me.gbox_dbu.Text = "DataBase:"
        '
        'rbn_dbbhdr
        '
        Me.rbn_dbbhdr.AutoSize = True
        Me.rbn_dbbhdr.Enabled = False
        Me.rbn_dbbhdr.Location = New System.Drawing.Point(183, 145)
        Me.rbn_dbbhdr.Name = "rbn_dbbhdr"
        Me.rbn_dbbhdr.Size = New System.Drawing.Size(122, 20)
        Me.rbn_dbbhdr.TabIndex = 12
        Me.rbn_dbbhdr.TabStop = True
        Me.rbn_dbbhdr.Text = "High Dose BT"
        Me.rbn_dbbhdr.UseVisualStyleBackColor = True
        '
        'rbn_dbmnuc
        '
        Me.rbn_dbmnuc.AutoSize = True
        Me.rbn_dbmnuc.Enabled = False
        Me.rbn_dbmnuc.Location = New System.Drawing.Point(20, 145)
        Me.rbn_dbmnuc.Name = "rbn_dbmnuc"
        Me.rbn_dbmnuc.Size = New System.Drawing.Size(146, 20)
        Me.rbn_dbmnuc.TabIndex = 11
        Me.rbn_dbmnuc.TabStop = True
        Me.rbn_dbmnuc.Text = "Nuclear Medicine"
        Me.rbn_dbmnuc.UseVisualStyleBackColor = True
        '
        'rbn_dbco60
        '
        Me.rbn_dbco60.AutoSize = True
        Me.rbn_dbco60.Enabled = False
        Me.rbn_dbco60.Location = New System.Drawing.Point(183, 119)
        Me.rbn_dbco60.Name = "rbn_dbco60"
        Me.rbn_dbco60.Size = New System.Drawing.Size(65, 20)
        Me.rbn_dbco60.TabIndex = 10
        Me.rbn_dbco60.TabStop = True
        Me.rbn_dbco60.Text = "Co-60"
        Me.rbn_dbco60.UseVisualStyleBackColor = True
        '
        'rbn_dbmtg
        '
        Me.rbn_dbmtg.AutoSize = True
        Me.rbn_dbmtg.Enabled = False
        Me.rbn_dbmtg.Location = New System.Drawing.Point(20, 115)
        Me.rbn_dbmtg.Name = "rbn_dbmtg"
        Me.rbn_dbmtg.Size = New System.Drawing.Size(116, 20)
        Me.rbn_dbmtg.TabIndex = 9
        Me.rbn_dbmtg.TabStop = True
        Me.rbn_dbmtg.Text = "EBRT-TG275"
        Me.rbn_dbmtg.UseVisualStyleBackColor = True
        '
        'rbn_dbtrs
        '
        Me.rbn_dbtrs.AutoSize = True
        Me.rbn_dbtrs.Enabled = False
        Me.rbn_dbtrs.Location = New System.Drawing.Point(183, 77)
        Me.rbn_dbtrs.Name = "rbn_dbtrs"
        Me.rbn_dbtrs.Size = New System.Drawing.Size(127, 36)
        Me.rbn_dbtrs.TabIndex = 8
        Me.rbn_dbtrs.TabStop = True
        Me.rbn_dbtrs.Text = "Radioisotopes" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transport"
        Me.rbn_dbtrs.UseVisualStyleBackColor = True
        '
        'rbn_dbgmm
        '
        Me.rbn_dbgmm.AutoSize = True
        Me.rbn_dbgmm.Enabled = False
        Me.rbn_dbgmm.Location = New System.Drawing.Point(20, 85)
        Me.rbn_dbgmm.Name = "rbn_dbgmm"
        Me.rbn_dbgmm.Size = New System.Drawing.Size(126, 20)
        Me.rbn_dbgmm.TabIndex = 7
        Me.rbn_dbgmm.TabStop = True
        Me.rbn_dbgmm.Text = "Gammagraphy"
        Me.rbn_dbgmm.UseVisualStyleBackColor = True
        '
        'rbn_dblin
        '
        Me.rbn_dblin.AutoSize = True
        Me.rbn_dblin.Enabled = False
        Me.rbn_dblin.Location = New System.Drawing.Point(183, 25)
        Me.rbn_dblin.Name = "rbn_dblin"
        Me.rbn_dblin.Size = New System.Drawing.Size(68, 20)
        Me.rbn_dblin.TabIndex = 4
        Me.rbn_dblin.TabStop = True
        Me.rbn_dblin.Text = "LINAC"
        Me.rbn_dblin.UseVisualStyleBackColor = True
        '
        'rbn_dbitg
        '
        Me.rbn_dbitg.AutoSize = True
        Me.rbn_dbitg.Enabled = False
        Me.rbn_dbitg.Location = New System.Drawing.Point(183, 51)
        Me.rbn_dbitg.Name = "rbn_dbitg"
        Me.rbn_dbitg.Size = New System.Drawing.Size(112, 20)
        Me.rbn_dbitg.TabIndex = 6
        Me.rbn_dbitg.TabStop = True
        Me.rbn_dbitg.Text = "IMRT-TG100"
        Me.rbn_dbitg.UseVisualStyleBackColor = True
        '
        'rbn_dbfor
        '
        Me.rbn_dbfor.AutoSize = True
        Me.rbn_dbfor.Enabled = False
        Me.rbn_dbfor.Location = New System.Drawing.Point(20, 55)
        Me.rbn_dbfor.Name = "rbn_dbfor"
        Me.rbn_dbfor.Size = New System.Drawing.Size(109, 20)
        Me.rbn_dbfor.TabIndex = 5
        Me.rbn_dbfor.TabStop = True
        Me.rbn_dbfor.Text = "IMRT-FORO"
        Me.rbn_dbfor.UseVisualStyleBackColor = True
        '
        'rbn_dbdoc
        '
        Me.rbn_dbdoc.AutoSize = True
        Me.rbn_dbdoc.Enabled = False
        Me.rbn_dbdoc.Location = New System.Drawing.Point(20, 25)
        Me.rbn_dbdoc.Name = "rbn_dbdoc"
        Me.rbn_dbdoc.Size = New System.Drawing.Size(149, 20)
        Me.rbn_dbdoc.TabIndex = 3
        Me.rbn_dbdoc.TabStop = True
        Me.rbn_dbdoc.Text = "IMRT-Educational"
        Me.rbn_dbdoc.UseVisualStyleBackColor = True
        '
        'btn_gothere
        '
        Me.btn_gothere.Enabled = False
        Me.btn_gothere.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_gothere.ForeColor = System.Drawing.Color.MediumBlue
        Me.btn_gothere.Location = New System.Drawing.Point(413, 276)
        Me.btn_gothere.Name = "btn_gothere"
        Me.btn_gothere.Size = New System.Drawing.Size(316, 45)
        Me.btn_gothere.TabIndex = 8
        Me.btn_gothere.Text = "RUN SECURE"
        Me.btn_gothere.UseVisualStyleBackColor = True
        '
        'lbl_actividad
        '
        Me.lbl_actividad.AutoSize = True
        Me.lbl_actividad.Location = New System.Drawing.Point(295, 74)
        Me.lbl_actividad.Name = "lbl_actividad"
        Me.lbl_actividad.Size = New System.Drawing.Size(49, 13)
        Me.lbl_actividad.TabIndex = 20
        Me.lbl_actividad.Text = "00:00:00"
        Me.lbl_actividad.Visible = False
        '
        'btn_usrpath
        '
        Me.btn_usrpath.Enabled = False
        Me.btn_usrpath.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_usrpath.ForeColor = System.Drawing.Color.Red
        Me.btn_usrpath.Location = New System.Drawing.Point(27, 276)
        Me.btn_usrpath.Name = "btn_usrpath"
        Me.btn_usrpath.Size = New System.Drawing.Size(316, 45)
        Me.btn_usrpath.TabIndex = 7
        Me.btn_usrpath.Text = "SET USER PATH"
        Me.btn_usrpath.UseVisualStyleBackColor = True
        '
        'btn_changepwd
        '
        Me.btn_changepwd.Enabled = False
        Me.btn_changepwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_changepwd.Location = New System.Drawing.Point(27, 339)
        Me.btn_changepwd.Name = "btn_changepwd"
        Me.btn_changepwd.Size = New System.Drawing.Size(316, 45)
        Me.btn_changepwd.TabIndex = 21
        Me.btn_changepwd.Text = "Change Password"
        Me.btn_changepwd.UseVisualStyleBackColor = True
        '
        'btn_rstdb
        '
        Me.btn_rstdb.Enabled = False
        Me.btn_rstdb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_rstdb.Location = New System.Drawing.Point(413, 339)
        Me.btn_rstdb.Name = "btn_rstdb"
        Me.btn_rstdb.Size = New System.Drawing.Size(156, 45)
        Me.btn_rstdb.TabIndex = 22
        Me.btn_rstdb.Text = "Restore DB"
        Me.btn_rstdb.UseVisualStyleBackColor = True
        '
        'btn_support
        '
        Me.btn_support.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_support.Location = New System.Drawing.Point(573, 339)
        Me.btn_support.Name = "btn_support"
        Me.btn_support.Size = New System.Drawing.Size(156, 45)
        Me.btn_support.TabIndex = 23
        Me.btn_support.Text = "Support Request "
        Me.btn_support.UseVisualStyleBackColor = True
        '
        'pib_subcr
        '
        Me.pib_subcr.Image = Global.LicenseChecker.My.Resources.Resources.cancel
        Me.pib_subcr.Location = New System.Drawing.Point(266, 198)
        Me.pib_subcr.Name = "pib_subcr"
        Me.pib_subcr.Size = New System.Drawing.Size(45, 45)
        Me.pib_subcr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_subcr.TabIndex = 12
        Me.pib_subcr.TabStop = False
        '
        'pib_activ
        '
        Me.pib_activ.Image = Global.LicenseChecker.My.Resources.Resources.cancel
        Me.pib_activ.Location = New System.Drawing.Point(159, 198)
        Me.pib_activ.Name = "pib_activ"
        Me.pib_activ.Size = New System.Drawing.Size(45, 45)
        Me.pib_activ.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_activ.TabIndex = 11
        Me.pib_activ.TabStop = False
        '
        'pib_chost
        '
        Me.pib_chost.Image = Global.LicenseChecker.My.Resources.Resources.cancel
        Me.pib_chost.Location = New System.Drawing.Point(53, 198)
        Me.pib_chost.Name = "pib_chost"
        Me.pib_chost.Size = New System.Drawing.Size(45, 45)
        Me.pib_chost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_chost.TabIndex = 8
        Me.pib_chost.TabStop = False
        '
        'pib_user
        '
        Me.pib_user.Image = Global.LicenseChecker.My.Resources.Resources.user
        Me.pib_user.Location = New System.Drawing.Point(295, 18)
        Me.pib_user.Name = "pib_user"
        Me.pib_user.Size = New System.Drawing.Size(45, 45)
        Me.pib_user.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_user.TabIndex = 6
        Me.pib_user.TabStop = False
        '
        'pib_login
        '
        Me.pib_login.Image = Global.LicenseChecker.My.Resources.Resources.cancel
        Me.pib_login.Location = New System.Drawing.Point(27, 18)
        Me.pib_login.Name = "pib_login"
        Me.pib_login.Size = New System.Drawing.Size(45, 45)
        Me.pib_login.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pib_login.TabIndex = 3
        Me.pib_login.TabStop = False
        '
        'lbl_user
        '
        Me.lbl_user.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_user.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_user.Location = New System.Drawing.Point(120, 33)
        Me.lbl_user.Name = "lbl_user"
        Me.lbl_user.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_user.Size = New System.Drawing.Size(169, 15)
        Me.lbl_user.TabIndex = 7
        Me.lbl_user.Text = "@user.logged"
        Me.lbl_user.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 461)
        Me.Controls.Add(Me.lbl_user)
        Me.Controls.Add(Me.btn_support)
        Me.Controls.Add(Me.btn_rstdb)
        Me.Controls.Add(Me.btn_changepwd)
        Me.Controls.Add(Me.btn_usrpath)
        Me.Controls.Add(Me.lbl_actividad)
        Me.Controls.Add(Me.btn_gothere)
        Me.Controls.Add(Me.gbox_dbu)
        Me.Controls.Add(Me.gbox_lang)
        Me.Controls.Add(Me.lbl_indsub)
        Me.Controls.Add(Me.lbl_indact)
        Me.Controls.Add(Me.lbl_indkey)
        Me.Controls.Add(Me.lbl_indlogin)
        Me.Controls.Add(Me.pib_subcr)
        Me.Controls.Add(Me.pib_activ)
        Me.Controls.Add(Me.btn_salir)
        Me.Controls.Add(Me.pib_chost)
        Me.Controls.Add(Me.pib_user)
        Me.Controls.Add(Me.pib_login)
        Me.Controls.Add(Me.btn_login)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(770, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(770, 500)
        Me.Name = "Form1"
        Me.Text = "SECURE Launcher (R.1127.2023)"
        Me.gbox_lang.ResumeLayout(False)
        Me.gbox_lang.PerformLayout()
        Me.gbox_dbu.ResumeLayout(False)
        Me.gbox_dbu.PerformLayout()
        CType(Me.pib_subcr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pib_activ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pib_chost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pib_user, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pib_login, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
