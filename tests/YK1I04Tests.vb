<Collection("UI")>
Public Class YK1I04Tests

    ''' <summary>
    ''' Contract A of YK1I03Tests cancelled on 2026/11/10, settled on 2026/11/30 as this program settles it: 修繕負担
    ''' 10,000, 敷金償却 50,000 and the month's 賃貸料 30,000 against the 敷金 of 180,000, 90,000 paid back.
    ''' </summary>
    Private Shared Sub SettledA()
        YK1I03Tests.Contracts() : YK1I03Tests.CancelledA()
        Env.Exec("INSERT INTO 家賃収入情報 VALUES
 (5000, 1, 0, 202611, '20261130', 11, 1, 1, 1, 1, 101, '修繕負担', 1, 0, 0, 1, 9, 180000, 10000, 0, 4150, 3, 0, 0, 90000, '20261110', 0, '', ''),
 (5001, 1, 0, 202611, '20261130', 17, 1, 1, 1, 1, 101, '敷金償却', 2, 0, 0, 1, 9, 180000, 50000, 0, 4160, 3, 0, 0, 90000, '20261110', 0, '', ''),
 (5002, 1, 0, 202611, '20261130', 1, 1, 1, 1, 1, 101, '賃貸料', 3, 30000, 202611, 1, 9, 180000, 30000, 0, 4110, 1, 0, 0, 90000, '20261110', 1038, '', '');
UPDATE 入金予定情報 SET 入金日 = '20261130', 預かり金 = 180000, 入金金額 = 30000, 入金完了区分 = 9 WHERE 入金予定№ = 1038;
UPDATE 賃貸契約ヘッダー情報 SET 精算日 = '20261130', 精算金 = 90000 WHERE 賃貸契約№ = 1;
UPDATE システムコントロール情報 SET 家賃収入№ = 5003;")
    End Sub

    ''' <summary>After SettledA, A's additional settlement on 2026/12/10: 修繕負担 5,000 and 賃貸料 1,000 against the 90,000 paid back, 84,000 left.</summary>
    Private Shared Sub AddedA()
        Env.Exec("INSERT INTO 家賃収入情報 VALUES
 (5003, 1, 0, 202611, '20261210', 11, 1, 1, 1, 1, 101, '修繕負担', 1, 0, 0, 1, 9, 90000, 5000, 0, 4150, 3, 0, 0, 84000, '20261110', 0, '', ''),
 (5004, 1, 0, 202611, '20261210', 17, 1, 1, 1, 1, 101, '敷金償却', 2, 0, 0, 1, 9, 90000, 0, 0, 4160, 3, 0, 0, 84000, '20261110', 0, '', ''),
 (5005, 1, 0, 202611, '20261210', 1, 1, 1, 1, 1, 101, '賃貸料', 3, 30000, 202611, 1, 9, 90000, 1000, 0, 4110, 1, 0, 0, 84000, '20261110', 1038, '', '');
UPDATE 入金予定情報 SET 入金日 = '20261210', 入金金額 = 31000 WHERE 入金予定№ = 1038;
UPDATE 賃貸契約ヘッダー情報 SET 精算日 = '20261210', 精算金 = 84000 WHERE 賃貸契約№ = 1;
UPDATE システムコントロール情報 SET 家賃収入№ = 5006;")
    End Sub

    ''' <summary>Starts YK1I04, picks line 1 of the list of cancelled contracts and types the 精算日.</summary>
    Private Sub Open(ByVal Mm As String, ByVal Dd As String)
        Ui.Start("YK1I04")
        Assert.True(Ui.WaitForm("YK1I04F") IsNot Nothing, Ui.State())
        Ui.Type("1", "08", Mm, Dd)
    End Sub


    ''' <summary>A settlement's 家賃収入 rows: 管理項目 名 入金金額 預かり金 精算金 入金予定№, a row a line.</summary>
    Private Function Settlement(ByVal Day As String) As String
        Return String.Join(vbLf, Rows("SELECT 管理項目コード, 管理項目名, 入金金額, 預かり金, 精算金, 入金予定№ FROM 家賃収入情報 WHERE データ区分 = 9 AND 入金日 = '" &
            Day & "' ORDER BY 家賃収入№").Select(Function(r) String.Join(" ", r)))
    End Function

    ''' <summary>The 精算日 and 精算金 of A's header, then 入金日, 入金金額 and 入金完了区分 of its 2026/11 賃貸料, then the next 家賃収入№.</summary>
    Private Function State() As String
        Return String.Join(" ", Rows("SELECT 精算日, 精算金 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1")(0).Concat(
            Rows("SELECT 入金日, 入金金額, 入金完了区分 FROM 入金予定情報 WHERE 入金予定№ = 1038")(0)).Concat({Value("SELECT 家賃収入№ FROM システムコントロール情報")}))
    End Function

    <Fact>
    Public Sub NewSettlementBooksRepairsDepositAmortisationAndTheLastMonth()
        Env.NewDb() : YK1I03Tests.Contracts() : YK1I03Tests.CancelledA()
        Open("11", "30")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() CType(Ui.Item(Ui.Form("YK1I04F"), "ToolStripStatusLabel1"), ToolStripItem).Text).StartsWith("令和")), "clock")
        Ui.Type("10000", "50000", "", "1")
        Ui.Quit()
        Assert.Equal("11 修繕負担 10000 180000 90000 0" & vbLf & "17 敷金償却 50000 180000 90000 0" & vbLf & "1 賃貸料 30000 180000 90000 1038", Settlement("20261130"))
        Assert.Equal("20261130 90000 20261130 30000 9 5003", State())
    End Sub

    <Fact>
    Public Sub AnInclusiveTaxRentLineIsPaidUpByItsAmountWithoutTax()
        Env.NewDb() : YK1I03Tests.Contracts() : YK1I03Tests.CancelledA()
        ' A 内税 as YK1I03 leaves it: 30,000 is 27,273 and 2,727 消費税, which the 消費税 line takes.
        Env.Exec("UPDATE 入金予定情報 SET 税抜き金額 = 27273, 消費税金額 = 2727, 消費税区分 = 1 WHERE 入金予定№ = 1038;
INSERT INTO 入金予定情報 VALUES (1039, 1, 0, 202611, 19, 1, 1, 1, 1, 101, '消費税', 2727, 10, 202611, '00000000', 1, 9, 0, 0, 0, '', '', 2727, 0, 1);")
        Open("11", "30")
        Ui.Type("0", "0", "", "", "1")
        Ui.Quit()
        Assert.Equal({"27273|9", "2727|9"}, Lines("SELECT 入金金額, 入金完了区分 FROM 入金予定情報 WHERE 入金予定№ IN (1038, 1039) ORDER BY 入金予定№"))
    End Sub

    <Fact>
    Public Sub AdditionalSettlementAddsToWhatTheMonthHasHad()
        Env.NewDb() : SettledA()
        Open("12", "10")
        Ui.Type("5000", "", "1000", "1")
        Ui.Quit()
        Assert.Equal("11 修繕負担 5000 90000 84000 0" & vbLf & "17 敷金償却 0 90000 84000 0" & vbLf & "1 賃貸料 1000 90000 84000 1038", Settlement("20261210"))
        Assert.Equal("20261210 84000 20261210 31000 9 5006", State())
    End Sub

    <Fact>
    Public Sub AnAdditionalSettlementThatCollectsIsStoredAndReadBackAsACollection()
        Env.NewDb() : SettledA()
        Open("12", "10")
        Ui.Type("100000", "", "", "1")
        Ui.Quit()
        ' 90,000 paid back less 100,000 of repairs: 10,000 to collect.
        Assert.Equal("11 修繕負担 100000 90000 -10000 0" & vbLf & "17 敷金償却 0 90000 -10000 0" & vbLf & "1 賃貸料 0 90000 -10000 1038", Settlement("20261210"))
        Assert.Equal("20261210 -10000 20261210 30000 9 5006", State())
        Open("12", "20")
        Dim F = Ui.Form("YK1I04F")
        Assert.Equal({"-10,000", "10,000", "0"}, Ui.Get(Function() {"Labe_Yokin", "Label_Tyousyu", "Label_Siharai"}.Select(Function(n) CType(Ui.Item(F, n), Label).Text).ToArray()))
        ' The first Esc only ends the edit of the amount cell the date moved to.
        Ui.Keys("{ESC}")
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ReEditingTheLatestSettlementReplacesItsRows()
        Env.NewDb() : SettledA() : AddedA()
        Open("12", "10")
        Ui.Type("8000", "", "", "1")
        Ui.Quit()
        Assert.Equal("11 修繕負担 8000 90000 81000 0" & vbLf & "17 敷金償却 0 90000 81000 0" & vbLf & "1 賃貸料 1000 90000 81000 1038", Settlement("20261210"))
        ' The 1,000 of the replaced rows is taken off the month's payment before the new 1,000 is added.
        Assert.Equal("20261210 81000 20261210 31000 9 5009", State())
        Assert.Equal(3L, Value("SELECT COUNT(*) FROM 家賃収入情報 WHERE 入金日 = '20261130'"))
    End Sub

    <Fact>
    Public Sub ZeroAmountsDeleteTheSettlement()
        Env.NewDb() : SettledA()
        Open("11", "30")
        Ui.Type("0", "0", "0", "1")
        Ui.Quit()
        Assert.Equal("", Settlement("20261130"))
        Assert.Equal("00000000 0 00000000 0 0 5003", State())
    End Sub

    <Fact>
    Public Sub ZeroAmountsOnTheLatestSettlementGoBackToTheOneBefore()
        Env.NewDb() : SettledA() : AddedA()
        Open("12", "10")
        Ui.Type("0", "0", "0", "1")
        Ui.Quit()
        Assert.Equal("", Settlement("20261210"))
        Assert.Equal("20261130 90000 20261130 30000 9 5006", State())
        Assert.Equal(180000D, Value("SELECT 預かり金 FROM 入金予定情報 WHERE 入金予定№ = 1038"))
    End Sub

    <Fact>
    Public Sub ADateBeforeTheLastSettlementOrAnImpossibleDateIsRefused()
        Env.NewDb() : SettledA()
        Open("11", "20")
        Assert.Equal("前回精算日より大きい日付のみ入力可能です。", Ui.Answer())
        Dim F = Ui.Form("YK1I04F")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.ActiveControl.Name) = "Text_DD"), Ui.State())
        Ui.Type("31")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Ui.Quit()
        Assert.Equal("20261130 90000 20261130 30000 9 5003", State())
    End Sub

End Class
