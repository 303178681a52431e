''' <summary>
''' YK1M08 残高・収入合計入力: the carried-over deposit and the income received up to a date, per contract.
''' The seed's owner period is 20260101-20261231; contract 1 (unit 101, items 賃貸料 and 敷金) runs into it.
''' </summary>
<Collection("UI")>
Public Class YK1M08Tests

    ''' <summary>
    ''' Builds a new database with tenant 1, unit 101 and contract 1 (更新回数 0, 20250401 to 20270331),
    ''' sets 家賃収入№ to 50, adds the unit's items, then starts YK1M08 and fails with the UI state if
    ''' its form never appears.
    ''' </summary>
    Private Sub Contract(Optional ByVal TenItems As Boolean = False)
        Env.NewDb()
        Env.Exec("
INSERT INTO 契約者情報 VALUES (1, '山田太郎', 'やまだたろう', 1, 1, '03-1111-1111', '', '1000001', '東京都', '', '山田太郎', '', '', '', '', '', '', '', '', '', '', 0, '00000000', '000000');
INSERT INTO 物件ヘッダー情報 VALUES (1, 1, 1, 'テストハイツ', '', '', '', '', '', '00000000', 1, '', '', '', '', 2, '00000000', '000000');
INSERT INTO 物件デｨテール１情報 VALUES (1, 1, 1, 101, 30, '20270331', '00000000', '00000000', '000000');
INSERT INTO 賃貸契約ヘッダー情報 VALUES (1, 0, 1, 1, 1, 1, 101, 1, 2, '20250401', '20270331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '山田太郎', '00000000', '000000', 0.1, 0, 5);
UPDATE システムコントロール情報 SET 家賃収入№ = 50;")
        ' Display position I+1 holds Items(I), so with ten items code 19 sits in the tenth box;
        ' code 2 is added to 管理項目情報 as 共益費 before it is used.
        Dim Items = If(TenItems, {1, 6, 7, 8, 16, 9, 11, 17, 2, 19}, {1, 6})
        If TenItems Then Env.Exec("INSERT INTO 管理項目情報 VALUES (2, '共益費', 4170, '受取共益費', 1, 9, 9, 9, '00000000', '000000')")
        For I = 0 To Items.Length - 1
            Env.Exec(String.Format("INSERT INTO 物件デｨテール２情報 VALUES (1, 1, 1, 101, {0}, {1}, '項目{1}', 1000, 1, 1, 1, '00000000', '00000000', '000000')", I + 1, Items(I)))
        Next
        Ui.Start("YK1M08")
        Assert.True(Ui.WaitForm("YK1M08F") IsNot Nothing, Ui.State())
    End Sub


    Private Function Text(ByVal Name As String) As String
        Return Ui.Get(Function() Ui.Form("YK1M08F").Controls.Find(Name, True)(0).Text)
    End Function

    Private Function Income() As String()
        ' Only balance rows (データ区分 8) are read, in number order, each row's columns joined by
        ' spaces so whole rows are compared as strings.
        Return Env.Rows("SELECT 家賃収入№, 管理項目コード, 入金金額, 入金日, 処理月, 入金予定年月, 入金処理表示順番, 勘定科目ｺｰﾄﾞ, 集計区分 FROM 家賃収入情報 WHERE データ区分 = 8 ORDER BY 家賃収入№").Select(Function(R) String.Join(" ", R)).ToArray()
    End Function




    <Fact>
    Public Sub EntersTheBalanceAndTheIncomeUpToADate()
        Contract()
        ' An earlier balance row of the contract is replaced; a payment row (データ区分 2) stays.
        Env.Exec("INSERT INTO 家賃収入情報 (家賃収入№, 賃貸契約№, 更新回数, 入金日, 管理項目コード, データ区分, 入金金額) VALUES (7, 1, 0, '20260131', 1, 8, 99999), (8, 1, 0, '20260131', 1, 2, 90000)")
        Type("1", "00")
        ' The existing balance row's 99999 is loaded as the income total.
        Assert.Equal("99,999", Text("Label_Syunyu_Goukei"))
        ' The loaded amount stays in the box with the caret before it: deleted before typing.
        Type("30000", "08", "06", "30", "{DEL}{DEL}{DEL}{DEL}{DEL}450000", "180000", "1")
        Assert.Equal(30000D, CDec(Env.Value("SELECT 預り金残高 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1")))
        Assert.Equal({"50 1 450000 20260630 202606 202606 1 4110 1", "51 6 180000 20260630 202606 202606 2 2310 4"}, Income())
        ' The payment row survives the save; only balance row 7 was replaced.
        Assert.Equal(1L, Env.Value("SELECT COUNT(*) FROM 家賃収入情報 WHERE 家賃収入№ = 8"))
        Assert.True(CInt(Env.Value("SELECT 家賃収入№ FROM システムコントロール情報")) > 51)
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub Year00ClearsTheIncome()
        Contract()
        Env.Exec("INSERT INTO 家賃収入情報 (家賃収入№, 賃貸契約№, 更新回数, 入金日, 管理項目コード, データ区分, 入金金額) VALUES (7, 1, 0, '20260131', 1, 8, 99999)")
        ' Year 00 sends the cursor straight to the confirm box; confirming deletes row 7, writes
        ' no income, stores the 5000 balance and leaves the counter at 50.
        Type("1", "00", "5000", "00")
        Assert.Equal("Text_kaku", Ui.Get(Function() Ui.Form("YK1M08F").ActiveControl.Name))
        Type("1")
        Assert.Empty(Income())
        Assert.Equal(5000D, CDec(Env.Value("SELECT 預り金残高 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1")))
        Assert.Equal(50, CInt(Env.Value("SELECT 家賃収入№ FROM システムコントロール情報")))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub TheTenthAmountLeftEmptyIsSavedAsZero()
        Contract(TenItems:=True)
        ' The ten rows take 50 to 59, so code 19 at position 10 gets 59 with amount 0.
        Type("1", "00", "", "08", "07", "01", "70000", "", "", "", "", "", "", "", "", "", "1")
        Assert.Equal(10, Income().Length)
        Assert.Equal("59 19 0", String.Join(" ", Env.Rows("SELECT 家賃収入№, 管理項目コード, 入金金額 FROM 家賃収入情報 WHERE 管理項目コード = 19")(0)))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RefusesADateOutsideThePeriodOrNotInTheCalendar()
        Contract()
        ' 07/12/31 is 20251231, before the period: the year stays, month and day are cleared and
        ' the cursor goes back to the month.
        Type("1", "00", "", "07", "12", "31")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answered())
        Assert.Equal({"07", "", "", "Text_MM"}, {Text("Text_YY"), Text("Text_MM"), Text("Text_DD"), Ui.Get(Function() Ui.Form("YK1M08F").ActiveControl.Name)})
        Type("02", "30")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answered())
        Assert.Equal({"02", ""}, {Text("Text_MM"), Text("Text_DD")})
        Ui.Quit()
        ' Neither refused date wrote a balance row.
        Assert.Empty(Income())
    End Sub

    <Fact>
    Public Sub RefusesAContractNotOnFile()
        Contract()
        Type("9", "00")
        Assert.Equal("賃貸契約ヘッダー情報は存在しません。", Ui.Answered())
        Assert.Equal("Text_KaiSu", Ui.Get(Function() Ui.Form("YK1M08F").ActiveControl.Name))
        Assert.Equal("", Text("Label_Keiyaku_Kikan"))
        Ui.Quit()
    End Sub

End Class
