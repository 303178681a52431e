''' <summary>
''' Drives the YK1P05 contract status list: a code range and a month list every unit in the range
''' into 物件別契約状況一覧表, each with the contract in force that month or blank tenant columns. Rows carry
''' the month as a heading, and a unit without a contract shows rent 0. A range with no units is
''' answered right after the month, which is cleared and asked again.
''' </summary>
<Collection("UI")>
Public Class YK1P05Tests

    <Fact>
    Public Sub PreviewListsEveryUnitOfTheCodeRangeWithItsContractInTheMonth()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P05")
        Dim F = Ui.WaitForm("YK1P05F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("000001{ENTER}")
        Ui.Keys("000002{ENTER}")
        Ui.Keys("06{ENTER}")
        Ui.Keys("05{ENTER}")
        Ui.Keys("3{ENTER}")
        ' Parking unit 000001 has no contract in force, so its tenant and period columns are
        ' empty.
        Assert.Equal({"令和０６年０５月現在|000001|テストハイツ|アパート|部屋|000101|25.5|80000|000043|佐藤商事||令和06年04月01日 ～ 令和08年03月31日|" & Made(),
                      "令和０６年０５月現在|000001|テストハイツ|アパート|部屋|000102|25.5|82000|000042|山田 太郎|山田 花子|令和06年04月01日 ～ 令和08年03月31日|" & Made(),
                      "令和０６年０５月現在|000002|第二駐車場|駐車場|駐車場|000001|12|0|||||" & Made()},
                     Lines("SELECT * FROM 物件別契約状況一覧表 ORDER BY 物件コード, 契約№"))
        Assert.Equal(Report("YK1P05P.rpt"), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub AContractWhoseTenantIsMissingIsListedWithoutTenant()
        Env.NewDb()
        ListReports.Insert()
        ' Contract 3 on property 2, unit 1 names tenant 99, which is absent; its period 20240401
        ' to 20260331 covers 令和06/05.
        Env.Exec("INSERT INTO 賃貸契約ヘッダー情報 VALUES (3,0,99,2,2,0,1,1,1,'20240401','20260331',1,0,'00000000','00000000',1,'00000000',0,'','20240401','000000',0.10,1,5)")
        Ui.Start("YK1P05")
        Dim F = Ui.WaitForm("YK1P05F")
        Ui.Keys("000002{ENTER}")
        Ui.Keys("000002{ENTER}")
        Ui.Keys("06{ENTER}")
        Ui.Keys("05{ENTER}")
        Ui.Keys("1{ENTER}")
        ' The row matches the one for a unit without a contract.
        Assert.Equal({"令和０６年０５月現在|000002|第二駐車場|駐車場|駐車場|000001|12|0|||||" & Made()},
                     Lines("SELECT * FROM 物件別契約状況一覧表"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub ARangeWithoutUnitsIsAnsweredAndTheMonthAskedAgain()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P05")
        Dim F = Ui.WaitForm("YK1P05F")
        Ui.Keys("000005{ENTER}")
        Ui.Keys("000009{ENTER}")
        Ui.Keys("06{ENTER}")
        Ui.Keys("05{ENTER}")
        ' The answer comes after the month, before any output choice.
        Assert.Equal("該当条件のデータは存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_MM"), Ui.State())
        Assert.Equal("", Ui.Get(Function() F.Controls.Find("Text_MM", True)(0).Text))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
