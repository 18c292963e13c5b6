Imports LicenseChecker
Imports LicenseChecker.My

Public Class StartTests
    Inherits FormsTest

    <Fact>
    Public Sub StartOpensForm1AndLoadResetsTheSharedState()
        ' These are non-default values, so the assertions below can only pass if loading Form1
        ' resets them.
        LoadenIDOC = 1 : LoadesCO60 = 1 : tcsegundo = 5 : userpath = "/tmp" : PracticaMod = "LINAC"
        Dim enabled As String = Nothing
        ' Application.Run blocks until the main form closes, so a timer on the UI thread records
        ' which controls are enabled and then closes Form1 to let Run return.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim f = MyProject.Forms.Form1
                               enabled = String.Join(",", {f.btn_login, f.btn_support, f.btn_salir, f.btn_changepwd, f.btn_usrpath, f.btn_gothere, f.btn_rstdb, f.rbn_en, f.rbn_es, f.rbn_dbdoc}.Where(Function(c) c.Enabled).Select(Function(c) c.Name))
                               f.Close()
                           End Sub
        t.Start()
        MyProject.Application.Run(New String() {})
        ' Before login, only the login, support and exit buttons are enabled.
        Assert.Equal("btn_login,btn_support,btn_salir", enabled)
        Assert.Equal({0, 0, 0}, {LoadenIDOC, LoadesCO60, tcsegundo})
        Assert.Equal("", userpath)
        Assert.Equal("N/A", PracticaMod)
    End Sub

    <Fact>
    Public Sub TimerTicksCarryIntoTheActivityTime()
        Dim f = MyProject.Forms.Form1
        f.Show()
        ' The clock starts at 00:59:59 with milliseconds at 8, so a few ticks must carry through
        ' seconds and minutes into the hour.
        tchora = 0 : tcminuto = 59 : tcsegundo = 59 : tcmilisegundo = 8
        f.Timer_check.Enabled = True
        Dim limit As Date = Now.AddSeconds(5)
        ' Messages are pumped for up to five seconds so that the timer ticks can run.
        While f.lbl_actividad.Text <> "01:00:00" AndAlso Now < limit
            Application.DoEvents()
        End While
        f.Timer_check.Enabled = False
        Assert.Equal("01:00:00", f.lbl_actividad.Text)
        Assert.Equal(0, tcmilisegundo)
    End Sub

End Class
