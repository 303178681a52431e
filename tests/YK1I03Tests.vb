<Collection("UI")>
Public Class YK1I03Tests

    ''' <summary>
    ''' Two contracts, each alone on its 物件 (部屋), with the schedule YK1M07 makes for them:
    ''' A (賃貸契約№ 1, 物件 1, 契約№ 101, 契約者 1, 2025/04/01–2027/03/31, 入金区分 2 当月, no tax):
    ''' 賃貸料 90,000 a month and 敷金 180,000 in the first month, paid;
    ''' B (2, 物件 2, 契約№ 102, 契約者 2, 2026/01/01–2027/12/31, 入金区分 1 前家賃, 外税):
    ''' 賃貸料 50,000 and its 消費税 line. The owner prorates by a fixed 30 days (seed).
    ''' </summary>
    Friend Shared Sub Contracts()
        Env.Exec("
INSERT INTO 入金口座情報 (入金口座番号, 入金口座名) VALUES (1, 'テスト銀行');
INSERT INTO 契約者情報 (契約者№, 氏名, 使用者氏名, 削除日) VALUES (1, '山田太郎', '山田太郎', 0), (2, '佐藤花子', '佐藤花子', 0);
INSERT INTO 物件ヘッダー情報 (物件コード, 物件区分, 貸付区分, 物件名, 物件削除日, 契約期間) VALUES (1, 1, 1, 'テストハイツ', '00000000', 2), (2, 1, 1, 'テストコーポ', '00000000', 2);
INSERT INTO 物件デｨテール１情報 VALUES (1, 1, 1, 101, 30, '20270331', '00000000', '', ''), (2, 1, 1, 102, 30, '20271231', '00000000', '', '');
INSERT INTO 賃貸契約ヘッダー情報 VALUES
 (1, 0, 1, 1, 1, 1, 101, 1, 2, '20250401', '20270331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '山田太郎', '', '', 0.1, 0, 5),
 (2, 0, 2, 2, 1, 1, 102, 1, 1, '20260101', '20271231', 1, 0, '00000000', '00000000', 1, '00000000', 0, '佐藤花子', '', '', 0.1, 2, 5);
INSERT INTO 賃貸契約ディテール情報 VALUES
 (1, 0, 1, 1, 1, 1, 1, 101, '賃貸料', 90000, 1, 1, 1, 1, '', ''), (1, 0, 6, 1, 1, 1, 1, 101, '敷金', 180000, 2, 1, 0, 0, '', ''),
 (2, 0, 1, 2, 2, 1, 1, 102, '賃貸料', 50000, 1, 1, 1, 1, '', ''), (2, 0, 19, 2, 2, 1, 1, 102, '消費税', 0, 10, 1, 1, 1, '', '');
WITH RECURSIVE m(i, d) AS (SELECT 0, '2025-04-01' UNION ALL SELECT i + 1, date(d, '+1 month') FROM m WHERE i < 23)
INSERT INTO 入金予定情報 SELECT 1000 + i * 2, 1, 0, strftime('%Y%m', d), 1, 1, 1, 1, 1, 101, '賃貸料', 90000, 1,
  strftime('%Y%m', d), '00000000', 1, MIN(i + 1, 2), 0, 0, 0, '', '', 90000, 0, 0 FROM m;
INSERT INTO 入金予定情報 VALUES (1001, 1, 0, 202504, 6, 1, 1, 1, 1, 101, '敷金', 180000, 2, 202504, '20250401', 1, 1, 0, 180000, 9, '', '', 180000, 0, 0);
INSERT INTO 家賃収入情報 VALUES (4000, 1, 0, 202504, '20250401', 6, 1, 1, 1, 1, 101, '敷金', 2, 180000, 202504, 1, 1, 0, 180000, 0, 2310, 4, 0, 0, 0, '00000000', 1001, '', '');
WITH RECURSIVE m(i, d) AS (SELECT 0, '2025-12-01' UNION ALL SELECT i + 1, date(d, '+1 month') FROM m WHERE i < 23)
INSERT INTO 入金予定情報 SELECT 2000 + i * 2 + (c = 19), 2, 0, strftime('%Y%m', date(d, '+1 month')), c, 2, 2, 1, 1, 102, n,
  IIF(c = 1, 55000, 5000), IIF(c = 1, 1, 10), strftime('%Y%m', d), '00000000', 1, MIN(i + 1, 2), 0, 0, 0, '', '',
  IIF(c = 1, 50000, 5000), IIF(c = 1, 5000, 0), 2 FROM m, (SELECT 1 AS c, '賃貸料' AS n UNION ALL SELECT 19, '消費税');
UPDATE システムコントロール情報 SET 賃貸契約№ = 3, 入金予定№ = 3000, 家賃収入№ = 5000;")
    End Sub

    ''' <summary>A as this program leaves it cancelled on 2026/11/10: 2026/11 prorated (90,000 / 30 × 10), later months gone.</summary>
    Friend Shared Sub CancelledA()
        Env.Exec("UPDATE 賃貸契約ヘッダー情報 SET 解約日 = '20261110' WHERE 賃貸契約№ = 1;
UPDATE 物件デｨテール１情報 SET 空室年月日 = '20261110' WHERE 契約№ = 101;
DELETE FROM 入金予定情報 WHERE 賃貸契約№ = 1 AND 処理月 > 202611;
UPDATE 入金予定情報 SET 入金予定金額 = 30000, 税抜き金額 = 30000, 入金処理表示順番 = 3, データ区分 = 9 WHERE 賃貸契約№ = 1 AND 処理月 = 202611;")
    End Sub

    ''' <summary>Starts YK1I03 and types a 物件コード: its one contract is loaded.</summary>
    Private Sub Pick(ByVal Bukken As String)
        Ui.Start("YK1I03")
        Assert.True(Ui.WaitForm("YK1I03F") IsNot Nothing, Ui.State())
        Type(Bukken)
    End Sub

    ''' <summary>A contract's schedule from a month on: 処理月 管理項目 入金予定金額 税抜き金額 消費税金額 データ区分, a row a line.</summary>
    Friend Shared Function Schedule(ByVal Contract As Integer, ByVal FromMonth As Integer) As String
        Return String.Join(vbLf, Rows("SELECT 処理月, 管理項目コード, 入金予定金額, 税抜き金額, 消費税金額, データ区分 FROM 入金予定情報 WHERE 賃貸契約№ = " &
            Contract & " AND 処理月 >= " & FromMonth & " ORDER BY 処理月, 入金処理表示順番").Select(Function(r) String.Join(" ", r)))
    End Function


    <Fact>
    Public Sub CancelProratesTheMonthAndDropsTheMonthsAfter()
        Env.NewDb() : Contracts()
        Pick("2")
        Type("08", "12", "15", "1")
        Assert.Equal("解約します。" & vbCrLf & "よろしいですか？", Ui.Answer(DialogResult.Yes))
        Ui.Quit()
        Assert.Equal("20261215", Value("SELECT 解約日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 2"))
        Assert.Equal("20261215", Value("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 102"))
        ' 50,000 / 30 × 15 = 25,000 plus 10 % tax; the 消費税 line takes the month's tax.
        Assert.Equal("202611 1 55000 50000 5000 2" & vbLf & "202611 19 5000 5000 0 2" & vbLf &
                     "202612 1 27500 25000 2500 9" & vbLf & "202612 19 2500 2500 0 9", Schedule(2, 202611))
    End Sub

    <Fact>
    Public Sub ChangingTheDateRebuildsTheScheduleForTheNewDate()
        Env.NewDb() : Contracts() : CancelledA()
        Pick("1")
        Type("08", "12", "20", "1")
        Assert.Equal("解約日を変更します。" & vbCrLf & "よろしいですか？", Ui.Answer(DialogResult.Yes))
        Ui.Quit()
        Assert.Equal("20261220", Value("SELECT 解約日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1"))
        Assert.Equal("20261220", Value("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 101"))
        Assert.Equal("202610 1 90000 90000 0 2" & vbLf & "202611 1 90000 90000 0 2" & vbLf & "202612 1 60000 60000 0 9", Schedule(1, 202610))
        ' 2026/11 … 2027/03 were made again before the months after 2026/12 went.
        Assert.Equal(3005, Value("SELECT 入金予定№ FROM システムコントロール情報"))
    End Sub

    <Fact>
    Public Sub UndoingTheCancellationRegeneratesTheScheduleToTheContractEnd()
        Env.NewDb() : Contracts() : CancelledA()
        Pick("1")
        Type("00", "1")
        Assert.Equal("解約データをキャンセルします。" & vbCrLf & "よろしいですか？", Ui.Answer(DialogResult.Yes))
        Ui.Quit()
        Assert.Equal("00000000", Value("SELECT 解約日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1"))
        Assert.Equal("20270331", Value("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 101"))
        Assert.Equal(String.Join(vbLf, {202611, 202612, 202701, 202702, 202703}.Select(Function(m) m & " 1 90000 90000 0 2")), Schedule(1, 202611))
        Assert.Equal(3005, Value("SELECT 入金予定№ FROM システムコントロール情報"))
    End Sub

    <Fact>
    Public Sub NoToTheConfirmationChangesNothingAndGoesBackToTheDate()
        Env.NewDb() : Contracts() : CancelledA()
        Pick("1")
        Type("00", "1")
        Assert.Equal("解約データをキャンセルします。" & vbCrLf & "よろしいですか？", Ui.Answer(DialogResult.No))
        Assert.Null(Ui.Answer(Seconds:=2))
        Dim F = Ui.Form("YK1I03F")
        ' Back on the day with the contract and the date still on screen.
        Assert.Equal("Text_DD 000101 000001 00 00 00", Ui.Get(Function() F.ActiveControl.Name & " " & String.Join(" ",
            {"Text_KeiYakuNo", "Text_KeiYakuShyaNo", "Text_YY", "Text_MM", "Text_DD"}.Select(Function(n) F.Controls.Find(n, True)(0).Text))))
        Ui.Quit()
        Assert.Equal("20261110", Value("SELECT 解約日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1"))
        Assert.Equal("202610 1 90000 90000 0 2" & vbLf & "202611 1 30000 30000 0 9", Schedule(1, 202610))
    End Sub

    <Fact>
    Public Sub F9OnTheLendingTypeListsThePropertysContractsToPick()
        Env.NewDb() : Contracts()
        ' A second contract on 物件 1, so that its code leaves both in the list and goes on to 貸付区分.
        Env.Exec("INSERT INTO 賃貸契約ヘッダー情報 VALUES (3, 0, 2, 1, 1, 1, 103, 1, 1, '20260101', '20271231', 1, 0, '00000000', '00000000', 1, '00000000', 0, '佐藤花子', '', '', 0.1, 2, 5);")
        Pick("1")
        Dim F = Ui.Form("YK1I03F")
        Assert.Equal("Text_KashiKbn", Ui.Get(Function() F.ActiveControl.Name))
        ' The Leave that F9's move to the list raises looked the property up again with 貸付区分 0.
        Ui.Keys("{F9}")
        Assert.Null(Ui.Answer(Seconds:=2))
        Assert.Equal("DataGridViewEX1 2", Ui.Get(Function() F.ActiveControl.Name & " " & CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).RowCount))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub APaidMonthOrAnImpossibleDateIsRefused()
        Env.NewDb() : Contracts()
        Env.Exec("INSERT INTO 家賃収入情報 (家賃収入№, 賃貸契約№, 更新回数, 処理月, 入金日, 管理項目コード, 入金金額) VALUES (4001, 1, 0, 202611, '20261105', 1, 90000)")
        Pick("1")
        Type("08", "11", "10")
        Assert.Equal("8年11月分までの入金処理が終了しています。" & vbCrLf & "解約日を8年11月以上の日付に修正してください。", Ui.Answer())
        Dim F = Ui.Form("YK1I03F")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.ActiveControl.Name) = "Text_DD"), Ui.State())
        Type("31")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Ui.Quit()
        Assert.Equal("00000000", Value("SELECT 解約日 FROM 賃貸契約ヘッダー情報 WHERE 賃貸契約№ = 1"))
    End Sub

End Class
