''' <summary>
''' Drives the YK1P03 tenant list: an empty number lists every tenant into 契約者一覧表 and 1 prints it,
''' so no preview is shown. A number above every tenant is answered with no data and the focus
''' returns to the number box.
''' </summary>
<Collection("UI")>
Public Class YK1P03Tests

    <Fact>
    Public Sub PrintListsTheTenantsFromTheNumberTyped()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P03")
        Dim F = Ui.WaitForm("YK1P03F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("{ENTER}")
        ' 1 prints rather than previews.
        Ui.Keys("1{ENTER}")
        Assert.Equal({"000042|山田 太郎|男性|個人|03-1234-5678|山田 花子|山田 一郎|" & Made(),
                      "000043|佐藤商事||法人|03-9999-0000|||" & Made()},
                     Lines("SELECT * FROM 契約者一覧表 ORDER BY 契約者№"))
        Assert.Null(Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub ANumberAboveEveryTenantIsAnsweredWithNoDataAndTheNumberAgain()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P03")
        Dim F = Ui.WaitForm("YK1P03F")
        Ui.Keys("000044{ENTER}")
        Assert.Equal(" データが存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_KeiyakusyaNo"), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
