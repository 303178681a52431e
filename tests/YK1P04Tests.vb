''' <summary>
''' Drives the YK1P04 list of contracts on one property for a month. The property comes from the F9
''' guide or is typed with its 貸付区分; the year and month then pick the contracts written to
''' 物件別契約者一覧表. The report gets the month, property name, kind, 貸付区分 and address as parameters. A
''' month with no contract is answered at the confirm box and leaves the table untouched.
''' </summary>
<Collection("UI")>
Public Class YK1P04Tests

    <Fact>
    Public Sub PreviewListsTheTenantsOfThePropertyPickedInTheGuideForTheMonth()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P04")
        Dim F = Ui.WaitForm("YK1P04F")
        Assert.True(F IsNot Nothing, Ui.State())
        ' The first F9 opens the guide grid and the second picks its row, moving the focus to the
        ' year.
        Ui.Keys("{F9}")
        Assert.True(Ui.WaitFor(Function() Focused(F) = "DataGridViewEX1"), Ui.State())
        Ui.Keys("{F9}")
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_DspYY"), Ui.State())
        Ui.Keys("06{ENTER}")
        Ui.Keys("05{ENTER}")
        Ui.Keys("3{ENTER}")
        Assert.Equal({"000101|000043|佐藤商事|03-9999-0000||令和06年04月01日 ～ 令和08年03月31日|" & Made(),
                      "000102|000042|山田 太郎|03-1234-5678|090-1111-2222|令和06年04月01日 ～ 令和08年03月31日|" & Made()},
                     Lines("SELECT * FROM 物件別契約者一覧表 ORDER BY 契約№"))
        Assert.Equal(Report("YK1P04P.rpt", "年=06", "月=05", "物件名=テストハイツ", "種類=アパート", "貸付区分=部屋　",
                            "住所１=東京都千代田区1-1", "住所２=テストビル"), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub AMonthWithoutContractsIsAnsweredWithNoDataAndNotOutput()
        Env.NewDb()
        ListReports.Insert()
        Env.Exec("INSERT INTO 物件別契約者一覧表 (契約№) VALUES ('000009')")
        Ui.Start("YK1P04")
        Dim F = Ui.WaitForm("YK1P04F")
        Ui.Keys("000001{ENTER}")
        Ui.Keys("1{ENTER}")
        Ui.Keys("06{ENTER}")
        ' 令和06/03 is before the contracts' 令和06年04月01日 start, so none is found.
        Ui.Keys("03{ENTER}")
        Assert.Equal(" データが存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_kaku" AndAlso Ui.Form("MessageBoxForm") Is Nothing), Ui.State())
        ' Under Mono the box keeps no keyboard focus after the message: the user clicks it.
        Ui.Do(Sub() F.Controls.Find("Text_kaku", True)(0).Focus())
        Ui.Keys("1{ENTER}")
        ' The leftover row shows the table was not rewritten.
        Assert.Equal({"000009"}, Lines("SELECT 契約№ FROM 物件別契約者一覧表"))
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_BukenCd"), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub AKindLeftWithTheDownArrowIsReadForTheOutput()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P04")
        Dim F = Ui.WaitForm("YK1P04F")
        Ui.Keys("000001{ENTER}")
        ' The kind is left with the down arrow yet still reaches the report parameters.
        Ui.Keys("1{DOWN}")
        Ui.Keys("06{ENTER}")
        Ui.Keys("05{ENTER}")
        Ui.Keys("3{ENTER}")
        Assert.Contains("物件名=テストハイツ|種類=アパート|貸付区分=部屋　|住所１=東京都千代田区1-1", Shown(F))
        Ui.Quit()
    End Sub

End Class
