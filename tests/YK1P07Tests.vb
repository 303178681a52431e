<Collection("UI")>
Public Class YK1P07Tests

    <Fact>
    Public Sub TheMonthsPaymentLinesGoToTheGridWithTheirTotalAndToTheWorkTable()
        Env.NewDb()
        ReportRows.Insert()
        Env.Exec("INSERT INTO 入金一覧表 (入金日) VALUES ('old')")
        Ui.Start("YK1P07")
        Dim F = Ui.WaitForm("YK1P07F")
        Assert.True(F IsNot Nothing, Ui.State())
        Assert.Equal("YK1P07[入金一覧表] ", Ui.Get(Function() F.Text))
        Ui.Keys("{UP}{UP}08{ENTER}04{ENTER}{ENTER}{ENTER}")
        Dim Total = Ui.Get(Function()
                               Dim G = CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView)
                               Return String.Join("|", Enumerable.Range(0, G.ColumnCount).Select(Function(c) CStr(G.Item(c, G.RowCount - 1).Value)))
                           End Function)
        Assert.Equal("||　　　合　　　　計||||359,560|440", Total)
        Ui.Keys("3{ENTER}")
        Assert.Equal({"令和08年04月|08/04/05|000001|テストハイツ|000102|山田 太郎|賃貸料|80000|0|" & Made(),
                      "令和08年04月|08/04/05|000001|テストハイツ|000102|山田 太郎|敷金|160000|0|" & Made(),
                      "令和08年04月|08/04/05|000001|テストハイツ|000102|山田 太郎|礼金|80000|0|" & Made(),
                      "令和08年04月|08/04/10|000002|第二駐車場|000001|佐藤商事|賃貸料|9560|440|" & Made(),
                      "令和08年04月|08/04/10|000002|第二駐車場|000001|佐藤商事|保証金|30000|0|" & Made()},
                     Lines("SELECT * FROM 入金一覧表 ORDER BY rowid"))
        Assert.Equal(Report("YK1P07P.rpt"), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub AMonthWithoutPaymentsIsRefusedAndNotOutput()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P07")
        Dim F = Ui.WaitForm("YK1P07F")
        Ui.Keys("{UP}{UP}08{ENTER}06{ENTER}{ENTER}{ENTER}")
        Assert.Equal("該当条件のデータは存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.Controls.Find("Text_BukencD_T", True)(0).Text) = ""), Ui.State())
        Ui.Keys("{DOWN}3{ENTER}")
        Assert.Empty(Lines("SELECT * FROM 入金一覧表"))
        Assert.Null(Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub F9OnTheLastPropertyOpensTheGuideAndOnlyThePickedRangeIsListed()
        ReportRows.PickTheLastPropertyInTheGuide("YK1P07", "SELECT 管理項目名 FROM 入金一覧表 ORDER BY rowid", "賃貸料", "敷金", "礼金")
    End Sub

End Class
