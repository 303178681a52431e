<Collection("UI")>
Public Class YKMN00Tests

    <Fact>
    Public Sub FirstStartStampsTheTrialAndTheMenuOpensItsSubMenus()
        Env.NewDb()
        Ui.Start("YKMN00")
        Dim Main = Ui.WaitForm("YKMN00F")
        Assert.True(Main IsNot Nothing, String.Join(vbLf, Env.Errors))
        Assert.Equal({Today(), Date.Now.AddDays(30).ToString("yyyyMMdd")}, Rows("SELECT システム導入日, システム終了日 FROM システム導入マスタ")(0).Select(Function(v) CStr(v)).ToArray())
        Ui.Keys("1{ENTER}")
        Dim Sub1 = Ui.WaitForm("YKMN01F")
        Assert.NotNull(Sub1)
        Assert.False(Ui.Get(Function() Main.Visible))
        Ui.Keys("^{F10}")
        Assert.Equal("体験版の為、この機能は使用できません！", Ui.Answer())
        Ui.Keys("{ESC}")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() Main.Visible)), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
