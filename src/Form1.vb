' Resets shared timing counters, the Loaden and Loades load values, userpath and PracticaMod when
' the form first loads, so later forms start from known values. The login button opens Form2 and
' the exit button closes this form. The only events handled here are the Load event and the two
' button clicks.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls are declared WithEvents so the Handles clauses below can bind to their Click
    ''' events.
    ''' </summary>
    Friend WithEvents btn_login As Button
    Friend WithEvents pib_login As PictureBox
    Friend WithEvents pib_user As PictureBox
    Friend WithEvents pib_chost As PictureBox
    Friend WithEvents btn_salir As Button
    Friend WithEvents pib_activ As PictureBox
    Friend WithEvents pib_subcr As PictureBox
    Friend WithEvents lbl_indlogin As Label
    Friend WithEvents lbl_indkey As Label
    Friend WithEvents lbl_indact As Label
    Friend WithEvents lbl_indsub As Label
    Friend WithEvents gbox_lang As GroupBox
    Friend WithEvents rbn_es As RadioButton
    Friend WithEvents rbn_en As RadioButton
    Friend WithEvents gbox_dbu As GroupBox
    Friend WithEvents rbn_dblin As RadioButton
    Friend WithEvents rbn_dbitg As RadioButton
    Friend WithEvents rbn_dbfor As RadioButton
    Friend WithEvents rbn_dbdoc As RadioButton

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every value reset here is declared outside this class, so any form that reads them sees
    ''' these starting values.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tchora = 0
        tcminuto = 0
        tcsegundo = 0
        tcmilisegundo = 0

        LoadenIDOC = 0
        LoadenLINA = 0
        LoadenIFOR = 0
        LoadenITGO = 0
        LoadenGAMA = 0
        LoadenTRST = 0
        LoadenT275 = 0
        LoadenMNUC = 0
        LoadenBHDR = 0
        LoadenCO60 = 0

        LoadesIDOC = 0
        LoadesLINA = 0
        LoadesIFOR = 0
        LoadesITGO = 0
        LoadesGAMA = 0
        LoadesTRST = 0
        LoadesT275 = 0
        LoadesMNUC = 0
        LoadesBHDR = 0
        LoadesCO60 = 0

        ' userpath starts empty and PracticaMod starts as the literal "N/A".
        userpath = ""
        PracticaMod = "N/A"

    End Sub

    Private Sub btn_login_Click(sender As Object, e As EventArgs) Handles btn_login.Click
        ' This uses Visual Basic's default Form2 instance, so each click shows that same instance.
        Form2.Show()
    End Sub

    Public Sub btn_salir_Click(sender As Object, e As EventArgs) Handles btn_salir.Click
        Me.Close()
    End Sub

End Class
