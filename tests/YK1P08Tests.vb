<Collection("UI")>
Public Class YK1P08Tests

    Private Shared Function Cell(ByVal F As Form, ByVal Name As String) As String
        Return Ui.Get(Function() F.Controls.Find(Name, True)(0).Text)
    End Function

    ''' <summary>
    ''' A 内税 contract of 山田 太郎 (parking 2) as YK1M07 writes it: rent 10,000 (税抜き 9,091) and a 消費税 line
    ''' of 909 each month; May paid in full with YK1I01 (9,091 + 909), June unpaid.
    ''' </summary>
    Private Shared Sub InsertTaxIncluded()
        Env.Exec("
INSERT INTO 賃貸契約ヘッダー情報 VALUES (3,0,42,2,2,0,2,2,1,'20260501','20270430',1,0,'00000000','00000000',1,'00000000',0,'','20260501','000000',0.10,1,0);
INSERT INTO 入金予定情報 VALUES (10,3,0,202605,1,42,2,2,0,2,'賃貸料',10000,1,202605,'20260510',1,1,0,9091,9,'20260501','000000',9091,909,1);
INSERT INTO 入金予定情報 VALUES (11,3,0,202605,19,42,2,2,0,2,'消費税',909,10,202605,'20260510',1,1,0,909,9,'20260501','000000',909,0,1);
INSERT INTO 入金予定情報 VALUES (12,3,0,202606,1,42,2,2,0,2,'賃貸料',10000,1,202606,'00000000',1,2,0,0,0,'20260501','000000',9091,909,1);
INSERT INTO 入金予定情報 VALUES (13,3,0,202606,19,42,2,2,0,2,'消費税',909,10,202606,'00000000',1,2,0,0,0,'20260501','000000',909,0,1);
")
    End Sub

    <Fact>
    Public Sub ArrearsUpToTheMonthGoToTheWorkTable()
        Env.NewDb()
        ReportRows.Insert()
        InsertTaxIncluded()
        Ui.Start("YK1P08")
        Dim F = Ui.WaitForm("YK1P08F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("08{ENTER}06{ENTER}")
        Assert.Equal("105,000", Cell(F, "Labe_MiNyuGouKei"))
        Ui.Keys("3{ENTER}")
        Assert.Equal({"令和０８年０６月分家賃現在|000042|山田 太郎|第二駐車場|駐車場|駐車場|000002|10000|" & Made(),
                      "令和０８年０６月分家賃現在|000042|山田 太郎|テストハイツ|アパート|部屋|000102|80000|" & Made(),
                      "令和０８年０６月分家賃現在|000043|佐藤商事|第二駐車場|駐車場|駐車場|000001|15000|" & Made()},
                     Lines("SELECT * FROM 滞納一覧表 ORDER BY 契約者№, 契約№"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub PaidUpContractsAreLeftOutAndAMonthWithoutArrearsIsRefused()
        Env.NewDb()
        ReportRows.Insert()
        InsertTaxIncluded()
        Ui.Start("YK1P08")
        Dim F = Ui.WaitForm("YK1P08F")
        Ui.Keys("08{ENTER}05{ENTER}1{ENTER}")
        Assert.Equal({"令和０８年０５月分家賃現在|000043|佐藤商事|第二駐車場|駐車場|駐車場|000001|5000|" & Made()},
                     Lines("SELECT * FROM 滞納一覧表"))
        Ui.Keys("08{ENTER}03{ENTER}")
        Assert.Equal("該当条件のデータは存在しません。", Ui.Answer())
        Assert.Equal("", Cell(F, "Labe_MiNyuGouKei"))
        Ui.Keys("{DOWN}3{ENTER}")
        Assert.Equal("Text_kaku", Ui.Get(Function() F.ActiveControl.Name))
        Assert.Equal(1, Lines("SELECT * FROM 滞納一覧表").Count)
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
