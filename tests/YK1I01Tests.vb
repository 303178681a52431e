Imports System.Reflection

''' <summary>
''' The tests drive YK1I01 by keys as a user would and then read the tables. They share the "UI"
''' collection so that xUnit runs them one after another, because the Ui module holds one UI thread
''' and one running program at a time.
''' </summary>
<Collection("UI")>
Public Class YK1I01Tests

    ''' <summary>
    ''' Tenant 1 (山田太郎) rents room 101 of property 1 (テストハイツ), paid into account 1: 賃貸料 90,000
    ''' (display order 1) and 修繕負担 5,000 (order 7) each month 202612-202703, 入金予定№ 104 upwards.
    ''' Tenant 2 (佐藤花子) has property 2's parking 201 at 賃貸料 10,000, 入金予定№ 200 upwards.
    ''' The 家賃収入№ counter stands at 500. This is what YK1M07 leaves for such contracts.
    ''' </summary>
    Friend Shared Sub Contracts()
        Env.NewDb()
        ' The UPDATE sets the 家賃収入№ counter to 500, so the rows a test's save writes are numbered
        ' 500 and 501, and the counter is expected at 502 afterwards.
        Dim Sql As New Text.StringBuilder("
            INSERT INTO 入金口座情報 (入金口座番号, 入金口座名) VALUES (1, 'テスト銀行');
            INSERT INTO 契約者情報 (契約者№, 氏名, 使用者氏名, 削除日) VALUES (1, '山田太郎', '山田太郎', 0), (2, '佐藤花子', '佐藤花子', 0);
            INSERT INTO 物件ヘッダー情報 (物件コード, 物件区分, 貸付区分, 物件名, 物件削除日, 契約期間) VALUES (1, 1, 1, 'テストハイツ', '00000000', 2), (2, 2, 2, 'テスト駐車場', '00000000', 1);
            INSERT INTO 賃貸契約ヘッダー情報 VALUES (1, 0, 1, 1, 1, 1, 101, 1, 2, '20260401', '20280331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '山田太郎', '20260401', '000000', 0.1, 0, 5);
            INSERT INTO 賃貸契約ヘッダー情報 VALUES (2, 0, 2, 2, 2, 2, 201, 2, 2, '20260401', '20270331', 1, 0, '00000000', '00000000', 1, '00000000', 0, '佐藤花子', '20260401', '000000', 0.1, 0, 5);
            UPDATE システムコントロール情報 SET 賃貸契約№ = 3, 入金予定№ = 300, 家賃収入№ = 500 WHERE ＫＥＹ = 1;")
        ' Tenant 1 takes two schedule numbers a month and tenant 2 one: 202612 gives 104, 105 and
        ' 200; 202701 gives 106, 107 and 201; 202702 gives 108, 109 and 202; 202703 gives 110, 111
        ' and 203.
        Dim No = 104
        For Each Ym In {202612, 202701, 202702, 202703}
            Sql.AppendLine(Schedule(No, 1, 1, 1, 101, Ym, 1, "賃貸料", 90000, 1))
            Sql.AppendLine(Schedule(No + 1, 1, 1, 1, 101, Ym, 11, "修繕負担", 5000, 7))
            Sql.AppendLine(Schedule(200 + (No - 104) \ 2, 2, 2, 2, 201, Ym, 1, "賃貸料", 10000, 1))
            No += 2
        Next
        Exec(Sql.ToString())
    End Sub

    Friend Shared Function Schedule(No As Integer, Contract As Integer, Tenant As Integer, Prop As Integer, ContractNo As Integer, Month As Integer, Item As Integer, Name As String, Amount As Integer, Order As Integer) As String
        ' The two kind columns follow the property header rows: property 1 is inserted with 1, 1
        ' and property 2 with 2, 2.
        Dim Kind = If(Prop = 1, "1, 1", "2, 2")
        ' The row starts unpaid, with a 00000000 payment date, nothing paid and completion flag 0;
        ' that is why the tests pick paid rows with 入金金額 <> 0.
        Return $"INSERT INTO 入金予定情報 VALUES ({No}, {Contract}, 0, {Month}, {Item}, {Tenant}, {Prop}, {Kind}, {ContractNo}, '{Name}', {Amount}, {Order}, {Month}, '00000000', 1, 2, 0, 0, 0, '20260401', '000000', {Amount}, 0, 0);"
    End Function

    ''' <summary>A 家賃収入情報 row as YK1I01 writes it (入金日 2026-12-10, account 1, データ区分 2).</summary>
    Friend Shared Function Income(No As Integer, Contract As Integer, Tenant As Integer, Prop As Integer, ContractNo As Integer, Month As Integer, Item As Integer, Name As String, Order As Integer, Paid As Integer, Fee As Integer, ScheduleNo As Integer) As String
        Dim Kind = If(Prop = 1, "1, 1", "2, 2")
        ' Paid and Fee land in 入金金額 and 振込手数料, and ScheduleNo ties the payment to its 入金予定№.
        Return $"INSERT INTO 家賃収入情報 VALUES ({No}, {Contract}, 0, {Month}, '20261210', {Item}, {Tenant}, {Prop}, {Kind}, {ContractNo}, '{Name}', {Order}, 0, {Month}, 1, 2, 0, {Paid}, {Fee}, 0, 0, 0, 0, 0, '00000000', {ScheduleNo}, '20261210', '000000');"
    End Function

    Friend Shared Function Texts(Sql As String) As String()
        ' Each row becomes one pipe-joined string, so that numbers and text compare in a single
        ' Assert.Equal.
        Return Rows(Sql).Select(Function(r) String.Join("|", r.Select(Function(v) Convert.ToString(v)))).ToArray()
    End Function

    Private Shared Function Focused(F As Form) As String
        ' This is read on the UI thread; the result is Nothing when no control has the focus.
        Return Ui.Get(Function() F.ActiveControl?.Name)
    End Function

    ''' <summary>Types each part into the control focused at that moment (a part's keys all go to one control).</summary>
    Friend Shared Sub K(ParamArray Parts() As String)
        For Each P In Parts
            ' Ui.Keys waits until the UI thread is idle, so each part reaches the control that the
            ' previous part's Enter moved the focus to.
            Ui.Keys(P)
        Next
    End Sub

    ''' <summary>Reads and answers the message box, then lets the program go on past it.</summary>
    Friend Shared Sub Said(Text As String)
        Assert.Equal(Text, Ui.Answer())
        ' The pause and Idle let the box close and the handler that raised it finish before the
        ' next keys are typed.
        Threading.Thread.Sleep(300)
        Ui.Idle()
    End Sub


    Private Shared Function Open() As Form
        Ui.Start("YK1I01")
        Dim F = Ui.WaitForm("YK1I01F")
        ' If the form never became visible, the failure message lists the open forms and the
        ' errors seen.
        Assert.True(F IsNot Nothing, Ui.State())
        Return F
    End Function

    <Fact>
    Public Sub FullPaymentThroughTheGuidesSkipsTheGridAndMarksTheMonthPaid()
        Contracts()
        Dim F = Open()
        ' Account, property and tenant are picked with F9 in their guides (5, 3 and 21).
        K("{F9}", "{F9}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{F9}", "{F9}")
        Assert.Equal("テストハイツ", Ui.Get(Function() F.Controls.Find("Labe_BukenNM", True)(0).Text))
        K("{F9}", "{F9}")
        Assert.Equal("000001 山田太郎", Ui.Get(Function() F.Controls.Find("Text_KeiYakuShyaNo", True)(0).Text & " " & F.Controls.Find("Labe_Name", True)(0).Text))
        ' 94,560 paid plus a 440 fee makes 95,000, which is 90,000 of rent plus 5,000 of repair
        ' for 202612 (schedules 104 and 105). Because the amounts match, the grid is skipped.
        K("94560{ENTER}", "440{ENTER}", "08{ENTER}", "12{ENTER}")
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("1{ENTER}")
        ' The fee stays on the rent line: 89,560 + 440 for row 500 and 5,000 with fee 0 for row
        ' 501.
        Assert.Equal({"500|202612|20261210|1|89560|440|104|1|2|4110|1", "501|202612|20261210|11|5000|0|105|1|2|4150|3"},
                     Texts("SELECT 家賃収入№, 処理月, 入金日, 管理項目コード, 入金金額, 振込手数料, 入金予定№, 入金口座, データ区分, 勘定科目ｺｰﾄﾞ, 集計区分 FROM 家賃収入情報 ORDER BY 1"))
        ' Both schedule rows carry their full amount and completion flag 9 once they are paid in
        ' full.
        Assert.Equal({"104|20261210|90000|9", "105|20261210|5000|9"}, Texts("SELECT 入金予定№, 入金日, 入金金額, 入金完了区分 FROM 入金予定情報 WHERE 入金金額 <> 0 ORDER BY 1"))
        Assert.Equal(502, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub PartialPaymentIsSplitInTheGridAndLeavesTheMonthOpen()
        Contracts()
        Dim F = Open()
        K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{ENTER}", "1{ENTER}", "50000{ENTER}", "0{ENTER}", "09{ENTER}", "01{ENTER}")
        Assert.Equal("DataGridViewEXA1", Focused(F))
        ' Of the 95,000 due for 202701, the whole 50,000 goes to the rent line and 0 goes to the
        ' repair line.
        K("50000", "{TAB}", "0", "{ENTER}")
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("1{ENTER}")
        Assert.Equal({"500|202701|50000|0|106", "501|202701|0|0|107"}, Texts("SELECT 家賃収入№, 処理月, 入金金額, 振込手数料, 入金予定№ FROM 家賃収入情報 ORDER BY 1"))
        ' With only part of the amount paid, completion stays 0 on both 106 and 107.
        Assert.Equal({"106|20261210|50000|0", "107|20261210|0|0"}, Texts("SELECT 入金予定№, 入金日, 入金金額, 入金完了区分 FROM 入金予定情報 WHERE 入金予定№ IN (106, 107) ORDER BY 1"))
        Assert.Equal(502, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub F5ShowsTheTenantsPaymentsOfTwelveMonthsAroundThePaymentDate()
        Contracts()
        ' Row 503 belongs to tenant 2, so it must not appear in tenant 1's guide.
        Exec(Income(500, 1, 1, 1, 101, 202612, 1, "賃貸料", 1, 89560, 440, 104) & Income(501, 1, 1, 1, 101, 202612, 11, "修繕負担", 7, 5000, 0, 105) &
             Income(502, 1, 1, 1, 101, 202701, 1, "賃貸料", 1, 50000, 0, 106) & Income(503, 2, 2, 2, 201, 202612, 1, "賃貸料", 1, 10000, 0, 200))
        Dim F = Open()
        K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{ENTER}", "1{F5}")
        Dim Guide = CType(F.Controls.Find("DataGridViewEX2", True)(0), DataGridView)
        Dim Shown = Ui.Get(Function() Guide.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Trim(Replace(CStr(c.Value), "　", ""))))).ToArray())
        Dim Heads = Ui.Get(Function() String.Join(" ", Guide.Columns.Cast(Of DataGridViewColumn).Skip(2).Select(Function(c) c.HeaderText)))
        ' The twelve months run from six before the payment month 08/12 to five after it.
        Assert.Equal("08/06 08/07 08/08 08/09 08/10 08/11 08/12 09/01 09/02 09/03 09/04 09/05", Heads)
        ' The 08/12 column sums paid amounts and fees: 89,560 + 440 + 5,000 = 95,000. The 09/01
        ' column holds the 50,000.
        Assert.Equal({"000001|山田太郎|0|0|0|0|0|0|95,000|50,000|0|0|0|0"}, Shown)
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub F5AfterThePropertyGuidePicksNoPropertyFromThePayments()
        Contracts()
        Dim F = Open()
        Dim Guide = CType(F.Controls.Find("DataGridViewEX2", True)(0), DataGridView)
        Exec(Income(500, 1, 1, 1, 101, 202612, 1, "賃貸料", 1, 89560, 440, 104))
        K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{F9}", "{ENTER}", "{F5}")
        Assert.Equal(1, Ui.Get(Function() Guide.RowCount))
        Ui.Do(Sub() Guide.Focus())
        K("{F9}")
        ' F9 on the payments guide must leave the property field empty rather than filling it from
        ' the payment row.
        Assert.Equal("", Ui.Get(Function() F.Controls.Find("Text_BukenCD", True)(0).Text))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub UnequalTotalsAreRefusedAndNothingIsWritten()
        Contracts()
        Dim F = Open()
        ' 1,000 is entered against the 95,000 scheduled for 202701, and the grid is left with its
        ' defaults, so the two totals differ.
        K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{ENTER}", "1{ENTER}", "1000{ENTER}", "0{ENTER}", "09{ENTER}", "01{ENTER}", "{ENTER}")
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("1{ENTER}")
        Said("入金合計と明細合計が違います。")
        Assert.Equal(0L, Value("SELECT COUNT(*) FROM 家賃収入情報"))
        Assert.Equal(0L, Value("SELECT COUNT(*) FROM 入金予定情報 WHERE 入金金額 <> 0"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub BadDatesUnknownTenantsAndMonthsWithoutScheduleAreRefused()
        Contracts()
        ' With the lock date at 20261201, 08/11/30 is refused like the impossible 08/11/31, while
        ' 08/12/10 passes.
        Exec("UPDATE オーナー基本情報 SET 入力ロック日 = 20261201")
        Dim F = Open()
        K("{ENTER}", "08{ENTER}", "11{ENTER}", "31{ENTER}")
        Said("日付の入力に誤りがあります。正しい日付を入力してください。")
        Assert.Equal("Text_DD", Focused(F))
        Ui.Keys("30{ENTER}")
        Said("日付の入力に誤りがあります。正しい日付を入力してください。")
        ' Tenant 9 has no 契約者情報 row.
        K("{UP}", "12{ENTER}", "10{ENTER}", "{ENTER}", "9{ENTER}")
        Said("契約者情報は存在しません。")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.Controls.Find("Labe_Name", True)(0).Text) = ""), Ui.State())
        ' The user clicks 契約者№ again (on X the program's own Focus() puts the caret there already).
        Ui.Do(Sub() F.Controls.Find("Text_KeiYakuShyaNo", True)(0).Focus())
        ' 09/05 is 202705, a month beyond the schedules that Contracts writes, which run only to
        ' 202703.
        K("1{ENTER}", "1000{ENTER}", "0{ENTER}", "09{ENTER}", "05{ENTER}")
        Said("該当入金予定データはありません。")
        Assert.True(Ui.WaitFor(Function() Ui.Get(Function() F.Controls.Find("Text_MM_N", True)(0).Text) = ""), Ui.State())
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ConfirmationWithoutAGridAndASaveThatFindsNoScheduleLeaveTheProgramAndDatabaseUsable()
        Contracts()
        Dim F = Open()
        ' 何月分 left blank: the grid is never built, and ↑ from 確認 moved to a cell that did not exist.
        K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{ENTER}", "1{ENTER}", "95000{ENTER}", "0{ENTER}", "{ENTER}", "{ENTER}")
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("{UP}")
        ' The form must still be shown with a focused control after ↑ from 確認.
        Assert.True(Ui.Get(Function() F.Visible AndAlso F.ActiveControl IsNot Nothing), Ui.State())
        ' The grid is built for the tenant's room; going round with ↑ to property 2 and back to 確認
        ' makes the save's schedule read find nothing, which left the database locked.
        K("{UP}", "09{ENTER}", "01{ENTER}")
        Assert.Equal("Text_kaku", Focused(F))
        K("{UP}", "{UP}", "{UP}", "{UP}", "{UP}", "2{UP}", "{UP}", "{UP}", "{UP}", "{UP}")
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("1{ENTER}")
        Assert.Equal(0L, Value("SELECT COUNT(*) FROM 家賃収入情報"))
        ' BEGIN IMMEDIATE takes SQLite's write lock, so it fails if the program still holds the
        ' database. The UPDATE also resets the counter.
        Exec("BEGIN IMMEDIATE; UPDATE システムコントロール情報 SET 家賃収入№ = 500; COMMIT;")
        Ui.Quit()
    End Sub

End Class
