''' <summary>
''' UI tests for the YK1P11 program. Each test starts from a fresh database with report rows
''' inserted, then drives the YK1P11F form by keystrokes. It checks the rows written to 不動産取得収入内訳表,
''' the message answered and where focus returns. After ESC it checks that the program ends with no
''' recorded errors. The UI collection keeps these tests from running in parallel with others that
''' share the single UI thread.
''' </summary>
<Collection("UI")>
Public Class YK1P11Tests

    <Fact>
    Public Sub TheYearsIncomePerContractGoesToTheWorkTable()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P11")
        Assert.True(Ui.WaitForm("YK1P11F") IsNot Nothing, Ui.State())
        Ui.Keys("{ENTER}{ENTER}3{ENTER}")
        ' Two rows are expected, in 物件コード order, each written as its columns joined by '|'.
        Assert.Equal({"1|1|1|102|1|令和０８年分|体験版オーナー|アパート|住宅用|東京都千代田区1-1テストビル|山田 太郎|東京都新宿区2-2|自 令和08年04月|迄 令和10年03月|25.5|80000|160000|80000|0|0|0|160000|テストハイツ",
                      "2|2|0|1|2|令和０８年分|体験版オーナー|駐車場|駐車場|東京都千代田区2-2|佐藤商事|東京都港区3-3|自 令和08年04月|迄 令和09年03月|12|7500|15000|0|0|0|3000|50000|第二駐車場"},
                     Lines("SELECT * FROM 不動産取得収入内訳表 ORDER BY 物件コード"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub NoIncomeAndAFailedInsertEachGiveOneMessageAndReturnToTheFirstCode()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P11")
        Dim F = Ui.WaitForm("YK1P11F")
        ' Code 000003 matches no rows, so exactly one message is answered and focus goes back to
        ' Text_BukencD_F.
        Ui.Keys("000003{ENTER}{ENTER}1{ENTER}")
        Assert.Equal("該当条件のデータは存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.ActiveControl.Name) = "Text_BukencD_F"), Ui.State())
        ' The trigger aborts every insert into 不動産取得収入内訳表, so code 000000, which does match,
        ' reaches the failure path and the table stays empty.
        Env.Exec("CREATE TRIGGER Refuse BEFORE INSERT ON 不動産取得収入内訳表 BEGIN SELECT RAISE(ABORT, 'refused'); END")
        Ui.Keys("000000{ENTER}{ENTER}1{ENTER}")
        Assert.Equal("異常発生,更新されませんでした。(不動産取得収入内訳表)", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.ActiveControl.Name) = "Text_BukencD_F"), Ui.State())
        ' No message box is left open after the single one answered.
        Assert.Null(Ui.Form("MessageBoxForm"))
        Assert.Empty(Lines("SELECT * FROM 不動産取得収入内訳表"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
