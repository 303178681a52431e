''' <summary>
''' YK1I05 契約更新入力: contracts ending in the month before the renewal month are listed, one is renewed.
''' Contracts 2 (unit 102, 外税, 賃貸料/更新料/消費税) and 3 (parking '2号駐車場') end 20260331; contract 1
''' ends 2027 and contract 6 is cancelled, so neither is listed. The seed's owner period starts 20260101.
''' </summary>
<Collection("UI")>
Public Class YK1I05Tests

    ''' <summary>
    ''' Seeds a fresh database and then opens YK1I05, so each test starts at the renewal-month entry
    ''' with the same rows; call it before any Type or Ui call.
    ''' </summary>
    Private Sub Contracts()
        Env.NewDb()
        Env.Exec("
INSERT INTO 契約者情報 VALUES (1, '山田太郎', '', 1, 1, '', '', '', '', '', '山田太郎', '', '', '', '', '', '', '', '', '', '', 0, '00000000', '000000');
INSERT INTO 契約者情報 VALUES (2, '鈴木花子', '', 2, 1, '', '', '', '', '', '鈴木一郎', '', '', '', '', '', '', '', '', '', '', 0, '00000000', '000000');
INSERT INTO 物件ヘッダー情報 VALUES (1, 1, 1, 'テストハイツ', '', '', '', '', '', '00000000', 1, '', '', '', '', 2, '00000000', '000000');
INSERT INTO 物件ヘッダー情報 VALUES (2, 2, 0, '2号駐車場', '', '', '', '', '', '00000000', 1, '', '', '', '', 1, '00000000', '000000');
INSERT INTO 物件デｨテール１情報 VALUES (1, 1, 1, 102, 30, '20260331', '00000000', '00000000', '000000');
INSERT INTO 物件デｨテール１情報 VALUES (2, 2, 0, 201, 10, '20260331', '00000000', '00000000', '000000');
INSERT INTO 物件デｨテール２情報 VALUES (1, 1, 1, 102, 1, 1, '賃貸料', 80000, 1, 1, 1, '00000000', '00000000', '000000');
INSERT INTO 物件デｨテール２情報 VALUES (1, 1, 1, 102, 6, 9, '更新料', 80000, 0, 0, 1, '00000000', '00000000', '000000');
INSERT INTO 物件デｨテール２情報 VALUES (1, 1, 1, 102, 10, 19, '消費税', 0, 1, 1, 1, '00000000', '00000000', '000000');
INSERT INTO 物件デｨテール２情報 VALUES (2, 2, 0, 201, 1, 1, '賃貸料', 10000, 1, 1, 1, '00000000', '00000000', '000000');
INSERT INTO 賃貸契約ヘッダー情報 VALUES (1, 0, 1, 1, 1, 1, 101, 1, 2, '20250401', '20270331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '山田太郎', '00000000', '000000', 0.1, 0, 5);
INSERT INTO 賃貸契約ヘッダー情報 VALUES (2, 0, 2, 1, 1, 1, 102, 1, 2, '20240401', '20260331', 1, 50000, '00000000', '00000000', 1, '00000000', 0, '鈴木一郎', '00000000', '000000', 0.1, 2, 5);
INSERT INTO 賃貸契約ヘッダー情報 VALUES (3, 0, 1, 2, 2, 0, 201, 2, 1, '20250401', '20260331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '山田太郎', '00000000', '000000', 0.1, 0, 5);
INSERT INTO 賃貸契約ヘッダー情報 VALUES (6, 0, 1, 1, 1, 1, 103, 1, 2, '20240401', '20260331', 1, 0, '20260301', '00000000', 1, '00000000', 0, '山田太郎', '00000000', '000000', 0.1, 0, 5);
INSERT INTO 賃貸契約ディテール情報 VALUES (2, 0, 1, 2, 1, 1, 1, 102, '賃貸料', 80000, 1, 1, 1, 1, '00000000', '000000');
UPDATE システムコントロール情報 SET 入金予定№ = 100;")
        ' The program starts only after the seed is written, because the list it shows is read
        ' from these rows.
        Ui.Start("YK1I05")
        Assert.True(Ui.WaitForm("YK1I05F") IsNot Nothing, Ui.State())
    End Sub


    ''' <summary>
    ''' Reads through Ui.Get; Find searches nested containers too, and indexing (0) throws if no
    ''' control has that name.
    ''' </summary>
    Private Function Text(ByVal Name As String) As String
        Return Ui.Get(Function() Ui.Form("YK1I05F").Controls.Find(Name, True)(0).Text)
    End Function

    Private Function Focused() As String
        Return Ui.Get(Function() Ui.Form("YK1I05F").ActiveControl.Name)
    End Function

    ''' <summary>
    ''' Turns each row into one space-separated string, so a whole result set can be checked with a
    ''' single Assert.Equal.
    ''' </summary>
    Private Function Lines(ByVal Sql As String) As String()
        Return Env.Rows(Sql).Select(Function(R) String.Join(" ", R)).ToArray()
    End Function




    <Fact>
    Public Sub ListsTheContractsEndingTheMonthBeforeTheRenewalMonth()
        Contracts()
        ' Renewal month 08/04: contracts 2 and 3 end 20260331, contract 1 ends later and contract
        ' 6 has a 解約日, so two rows are expected.
        Type("08", "04")
        Dim Grid = Ui.Get(Function() Ui.Form("YK1I05F").Controls.Find("DataGridViewEX1", True)(0))
        ' Cells 0, 2 and 6 hold the property name, 契約№ and 賃貸契約№, with both numbers zero-padded to
        ' six digits.
        Assert.Equal({"テストハイツ 000102 000002", "2号駐車場 000201 000003"}, Ui.Get(Function() CType(Grid, DataGridView).Rows.Cast(Of DataGridViewRow)().Select(Function(R) R.Cells(0).Value & " " & R.Cells(2).Value & " " & R.Cells(6).Value).ToArray()))
        Assert.Equal("Text_BuKenCD", Focused())
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RenewsAContract()
        Contracts()
        ' The property code narrows the list to contract 2, which is loaded with the new period prefilled.
        Type("08", "04", "1")
        ' The new period is prefilled from the renewal month's first day to two years on, less a
        ' day: 08/04/01 to 10/03/31.
        Assert.Equal({"01", "000102", "08", "04", "01", "10", "03", "31"}, {"Labe_KouSu", "Text_KeiYakuNo", "Text_YY_f", "Text_MM_f", "Text_DD_f", "Text_YY_t", "Text_MM_t", "Text_DD_t"}.Select(AddressOf Text).ToArray())
        ' One year instead of two; the rent 85,000 (the loaded amount is deleted before typing).
        Type("", "", "", "09", "", "", "{DEL}{DEL}{DEL}{DEL}{DEL}85000", "", "", "1")
        ' The old generation (更新回数 0) gets today's 更新日; the new one copies the 預り金残高 of 50,000 and
        ' the 外税 消費税区分 2.
        Assert.Equal(Env.Today(), Env.Value("SELECT 更新日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 2 AND 更新回数 = 0"))
        Assert.Equal({"2 1 102 20260401 20270331 50000 00000000 00000000 00000000 2"}, Lines("SELECT 契約者№, 物件コード, 契約№, 契約期間FROM, 契約期間TO, 預り金残高, 解約日, 精算日, 更新日, 消費税区分 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 2 AND 更新回数 = 1"))
        ' Only the rent changes, while 更新料 and 消費税 keep 表示位置 6 and 10. In the schedule below, the
        ' first month's 消費税 of 16,500 is the tax on the rent (8,500) plus the tax on the fee
        ' (8,000).
        Assert.Equal({"1 85000 1 1", "9 80000 6 1", "19 0 10 1"}, Lines("SELECT 管理項目コード, 契約金額, 表示位置, 更新出力区分 FROM 賃貸契約ディテール情報 WHERE 賃貸契約№ = 2 AND 更新回数 = 1 ORDER BY 表示位置"))
        ' First month データ区分 3 with the renewal fee; then 賃貸料 and its month's tax only.
        Assert.Equal({"100 202604 202604 1 93500 85000 3", "101 202604 202604 9 88000 80000 3", "102 202604 202604 19 16500 16500 3",
                      "103 202605 202605 1 93500 85000 2", "105 202605 202605 19 8500 8500 2"},
                     Lines("SELECT 入金予定№, 処理月, 入金予定年月, 管理項目コード, 入金予定金額, 税抜き金額, データ区分 FROM 入金予定情報 WHERE 賃貸契約№ = 2 AND 更新回数 = 1 AND 入金予定年月 <= 202605 ORDER BY 入金予定№"))
        ' 25 rows are expected: 3 in the first month, then 賃貸料 and 消費税 for each of the 11 months
        ' 202605–202703. Each later 消費税 is 10 % of 85,000.
        Assert.Equal({"25 202703 8500"}, Lines("SELECT COUNT(*), MAX(入金予定年月), MAX(CASE WHEN データ区分 = 2 AND 管理項目コード = 19 THEN 入金予定金額 END) FROM 入金予定情報 WHERE 賃貸契約№ = 2 AND 更新回数 = 1"))
        Assert.Equal("20270331", Env.Value("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 102"))
        ' Numbers step by three a month, one per detail line, so 12 months use 100–135. 更新料's slot
        ' goes unused after April, which is why 104 is absent above.
        Assert.Equal(136, CInt(Env.Value("SELECT 入金予定№ FROM システムコントロール情報")))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub NoContractEndingTheMonthBeforeShowsSYS034()
        Contracts()
        Type("08", "05")
        ' Month 05 finds no contract ending in April, so the message appears and focus stays on
        ' the month for another try.
        Assert.Equal("該当データが存在しません。(賃貸契約ヘッダー情報)", Ui.Answered())
        Assert.Equal("Text_KouMM", Focused())
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RefusesARenewalMonthBeforeThePeriodAndAnEndBeforeTheStart()
        Contracts()
        ' 07/12 falls before the owner period that starts 20260101, so the month is cleared and
        ' stays focused.
        Type("07", "12")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answered())
        Assert.Equal({"", "Text_KouMM"}, {Text("Text_KouMM"), Focused()})
        Ui.Keys("{UP}")
        ' An end year of 08 makes the end 08/03/31, which is before the 08/04/01 start; only the
        ' day is cleared, and focus stays on it.
        Type("08", "04", "1", "", "", "", "08", "", "")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answered())
        Assert.Equal({"08", "03", "", "Text_DD_t"}, {Text("Text_YY_t"), Text("Text_MM_t"), Text("Text_DD_t"), Focused()})
        Ui.Quit()
        ' No renewal generation is written when either date is refused.
        Assert.Equal(0L, Env.Value("SELECT COUNT(*) FROM 賃貸契約ヘッダー情報 WHERE 更新回数 = 1"))
    End Sub

End Class
