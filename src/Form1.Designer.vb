Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents btn_gothere As Button
    Friend WithEvents Timer_check As Timer
    Friend WithEvents lbl_actividad As Label
    Friend WithEvents btn_usrpath As Button
    Friend WithEvents btn_changepwd As Button
    Friend WithEvents btn_rstdb As Button
    Friend WithEvents btn_support As Button
    Friend WithEvents rbn_dbmtg As RadioButton
    Friend WithEvents rbn_dbtrs As RadioButton
    Friend WithEvents rbn_dbgmm As RadioButton
    Friend WithEvents lbl_user As Label
    Friend WithEvents rbn_dbbhdr As RadioButton
    Friend WithEvents rbn_dbmnuc As RadioButton
    Friend WithEvents rbn_dbco60 As RadioButton
End Class
