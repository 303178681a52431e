<Collection("UI")>
Public Class YK1P06Tests

    <Fact>
    Public Sub PreviewListsTheUnitsVacantThisMonthWithTheEraOfTheSettings()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P06")
        Dim F = Ui.WaitForm("YK1P06F")
        Assert.True(F IsNot Nothing, Ui.State())
        Assert.Equal("YK1P06[空室状況一覧表] ", Ui.Get(Function() F.Text))
        Ui.Keys("3{ENTER}")
        Assert.Equal({"テストハイツ|アパート　|部　屋　|000101|25.5|80000|令和 06年 03月 31日",
                      "第二駐車場|駐車場|駐車場　|000001|12|0|令和 06年 01月 31日"},
                     Lines("SELECT * FROM 空状況一覧表 ORDER BY 契約№ DESC"))
        Assert.Equal(Report("YK1P06P.rpt", "年=" & Format(Date.Now.Year - 2018, "00"), "月=" & Date.Now.ToString("MM"), "作成日=" & Made()), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub WithoutVacantUnitsItSaysSoAndDoesNotOutput()
        Env.NewDb()
        ListReports.Insert()
        Env.Exec("UPDATE 物件デｨテール１情報 SET 空室年月日 = '20991231'; INSERT INTO 空状況一覧表 (契約№) VALUES ('000009')")
        Ui.Start("YK1P06")
        Assert.Equal(" 現在、空き部屋が存在しません。", Ui.Answer())
        Dim F = Ui.WaitForm("YK1P06F")
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_kaku" AndAlso Ui.Form("MessageBoxForm") Is Nothing), Ui.State())
        Ui.Keys("1{ENTER}")
        Assert.Equal({"000009"}, Lines("SELECT 契約№ FROM 空状況一覧表"))
        Assert.Empty(Env.Errors)
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
