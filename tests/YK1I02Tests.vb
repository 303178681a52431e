Imports System.Reflection

<Collection("UI")>
Public Class YK1I02Tests

    ''' <summary>
    ''' The contracts of YK1I01Tests with payments registered on 2026-12-10 as YK1I01 leaves them: tenant 1
    ''' paid 202612 in full (94,560 + fee 440 → 家賃収入 500/501) and 202701 in part (50,000 → 502/503);
    ''' tenant 2 paid 202612 (10,000 → 504). The counter stands at 505.
    ''' </summary>
    Private Shared Sub Payments()
        YK1I01Tests.Contracts()
        Exec(YK1I01Tests.Income(500, 1, 1, 1, 101, 202612, 1, "賃貸料", 1, 89560, 440, 104) & YK1I01Tests.Income(501, 1, 1, 1, 101, 202612, 11, "修繕負担", 7, 5000, 0, 105) &
             YK1I01Tests.Income(502, 1, 1, 1, 101, 202701, 1, "賃貸料", 1, 50000, 0, 106) & YK1I01Tests.Income(503, 1, 1, 1, 101, 202701, 11, "修繕負担", 7, 0, 0, 107) &
             YK1I01Tests.Income(504, 2, 2, 2, 201, 202612, 1, "賃貸料", 1, 10000, 0, 200) & "
             UPDATE 入金予定情報 SET 入金日 = '20261210', 入金金額 = 税抜き金額, 入金完了区分 = 9 WHERE 入金予定№ IN (104, 105, 200);
             UPDATE 入金予定情報 SET 入金日 = '20261210', 入金金額 = 50000 WHERE 入金予定№ = 106;
             UPDATE 入金予定情報 SET 入金日 = '20261210' WHERE 入金予定№ = 107;
             UPDATE システムコントロール情報 SET 家賃収入№ = 505 WHERE ＫＥＹ = 1;")
    End Sub

    Private Shared Function Open() As Form
        Ui.Start("YK1I02")
        Dim F = Ui.WaitForm("YK1I02F")
        Assert.True(F IsNot Nothing, Ui.State())
        Return F
    End Function

    ''' <summary>処理, no property, tenant and 入金日 2026-12-10: the day's payments are listed.</summary>
    Private Shared Sub Find(Mode As String, Tenant As String)
        YK1I01Tests.K(Mode & "{ENTER}", "{ENTER}", Tenant & "{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}")
    End Sub

    Private Shared Function Income(Where As String) As String()
        Return YK1I01Tests.Texts("SELECT 家賃収入№, 処理月, 入金日, 管理項目コード, 入金金額, 振込手数料, 入金予定№ FROM 家賃収入情報 WHERE " & Where & " ORDER BY 1")
    End Function

    Private Shared Function Plan(Nos As String) As String()
        Return YK1I01Tests.Texts("SELECT 入金予定№, 入金日, 入金金額, 入金完了区分 FROM 入金予定情報 WHERE 入金予定№ IN (" & Nos & ") ORDER BY 1")
    End Function

    <Fact>
    Public Sub ChangeReplacesThePaymentsRowsAndCorrectsTheSchedule()
        Payments()
        ' 202612's rent is 内税: 99,000 with tax, 90,000 without (税抜き金額), so it stays paid in full.
        Exec("UPDATE 入金予定情報 SET 入金予定金額 = 99000, 消費税金額 = 9000, 消費税区分 = 1 WHERE 入金予定№ = 104;")
        Dim F = Open()
        Find("1", "1")
        Assert.Equal("DataGridViewEX2", Ui.Get(Function() F.ActiveControl.Name))
        ' F9 picks the first line (202612, 95,000); 入金金額 93,560 + 440 and 修繕負担 4,000 in the grid,
        ' whose Enter on the one contract's row goes on to 確認 over the totals row.
        YK1I01Tests.K("{F9}", "{DEL}{DEL}{DEL}{DEL}{DEL}93560{ENTER}", "{ENTER}", "{TAB}", "4000", "{ENTER}", "1{ENTER}")
        Assert.Equal({"505|202612|20261210|1|89560|440|104", "506|202612|20261210|11|4000|0|105"}, Income("処理月 = 202612 AND 契約者№ = 1"))
        Assert.Equal({"104|20261210|90000|9", "105|20261210|4000|0"}, Plan("104, 105"))
        Assert.Equal(507, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Assert.Equal(3L, Value("SELECT COUNT(*) FROM 家賃収入情報 WHERE 家賃収入№ IN (502, 503, 504)"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteRemovesThePaymentAndTakesBackTheSchedule()
        Payments()
        Dim F = Open()
        YK1I01Tests.K("3{ENTER}", "{ENTER}", "1{ENTER}", "08{ENTER}", "12{ENTER}", "11{ENTER}")
        YK1I01Tests.Said("入金該当データはありません。")
        YK1I01Tests.K("10{ENTER}", "{F9}")
        Assert.Equal("Text_kaku", Ui.Get(Function() F.ActiveControl.Name))
        YK1I01Tests.K("1{ENTER}")
        Assert.Equal({"502|202701|20261210|1|50000|0|106", "503|202701|20261210|11|0|0|107"}, Income("契約者№ = 1"))
        Assert.Equal({"104|00000000|0|0", "105|00000000|0|0"}, Plan("104, 105"))
        Assert.Equal(505, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub TwoChangesOfOnePaymentInOneRunEachGiveTheRightRows()
        Payments()
        Dim F = Open()
        ' Tenant 2's one-item payment is changed to 9,000 and then, in the same run, to 8,000.
        For Each Amount In {"9000", "8000"}
            Find("1", "2")
            YK1I01Tests.K("{F9}", "{DEL}{DEL}{DEL}{DEL}{DEL}" & Amount & "{ENTER}", "{ENTER}", Amount, "{ENTER}", "1{ENTER}")
            YK1I01Tests.K("{UP}", "{UP}", "{UP}")
        Next
        Assert.Equal({"506|202612|20261210|1|8000|0|200"}, Income("契約者№ = 2"))
        Assert.Equal({"200|20261210|8000|0"}, Plan("200"))
        Assert.Equal(507, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub PaymentsMadeInTwoPartsOrOverTwoContractsAreChangedCellByCell()
        YK1I01Tests.Contracts()
        ' Tenant 1 paid 202702 in two parts on the same day, and 202703 together with a new parking
        ' contract (301) billed 賃貸料 and 保証金 (display order 3) in its first month.
        Exec("INSERT INTO 物件ヘッダー情報 (物件コード, 物件区分, 貸付区分, 物件名, 物件削除日, 契約期間) VALUES (3, 1, 2, 'テストハイツ駐車場', '00000000', 2);" &
             YK1I01Tests.Schedule(300, 3, 1, 3, 301, 202703, 1, "賃貸料", 8000, 1) & YK1I01Tests.Schedule(301, 3, 1, 3, 301, 202703, 7, "保証金", 20000, 3) &
             "UPDATE 入金予定情報 SET 物件区分 = 1, 貸付区分 = 2 WHERE 賃貸契約№ = 3;" &
             YK1I01Tests.Income(500, 1, 1, 1, 101, 202702, 1, "賃貸料", 1, 50000, 0, 108) & YK1I01Tests.Income(501, 1, 1, 1, 101, 202702, 11, "修繕負担", 7, 0, 0, 109) &
             YK1I01Tests.Income(502, 1, 1, 1, 101, 202702, 1, "賃貸料", 1, 40000, 0, 108) & YK1I01Tests.Income(503, 1, 1, 1, 101, 202702, 11, "修繕負担", 7, 5000, 0, 109) &
             YK1I01Tests.Income(504, 1, 1, 1, 101, 202703, 1, "賃貸料", 1, 90000, 0, 110) & YK1I01Tests.Income(505, 1, 1, 1, 101, 202703, 11, "修繕負担", 7, 5000, 0, 111) &
             YK1I01Tests.Income(506, 3, 1, 3, 301, 202703, 1, "賃貸料", 1, 8000, 0, 300) & YK1I01Tests.Income(507, 3, 1, 3, 301, 202703, 7, "保証金", 3, 20000, 0, 301) & "
             UPDATE 家賃収入情報 SET 物件区分 = 1, 貸付区分 = 2 WHERE 賃貸契約№ = 3;
             UPDATE 入金予定情報 SET 入金日 = '20261210', 入金金額 = 税抜き金額, 入金完了区分 = 9 WHERE 入金予定№ IN (108, 109, 110, 111, 300, 301);
             UPDATE システムコントロール情報 SET 家賃収入№ = 508 WHERE ＫＥＹ = 1;")
        Dim F = Open()
        ' Both are saved unchanged: 202702 picked with F9, 202703 with a click after going back up
        ' from 入金金額 (which leaves the grid without its unused columns).
        Find("1", "1")
        YK1I01Tests.K("{F9}", "{ENTER}", "{ENTER}", "1{ENTER}")
        Assert.True(WaitRows("家賃収入№ >= 508", 2), "the change of 202702 did not finish")
        YK1I01Tests.K("{ENTER}", "08{ENTER}", "12{ENTER}", "10{ENTER}", "{F9}", "{UP}", "10{ENTER}")
        Dim List = CType(F.Controls.Find("DataGridViewEX2", True)(0), DataGridView)
        Ui.Do(Sub() GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(List, {New DataGridViewCellEventArgs(0, 1)}))
        YK1I01Tests.K("{ENTER}", "{ENTER}", "1{ENTER}")
        Assert.True(WaitRows("家賃収入№ >= 510", 4), "the change of 202703 did not finish")
        Assert.Equal({"508|202702|20261210|1|90000|0|108", "509|202702|20261210|11|5000|0|109",
                      "510|202703|20261210|1|90000|0|110", "511|202703|20261210|11|5000|0|111",
                      "512|202703|20261210|1|8000|0|300", "513|202703|20261210|7|20000|0|301"}, Income("1 = 1"))
        Assert.Equal({"108|20261210|90000|9", "109|20261210|5000|9", "110|20261210|90000|9", "111|20261210|5000|9", "300|20261210|8000|9", "301|20261210|20000|9"}, Plan("108, 109, 110, 111, 300, 301"))
        Assert.Equal(514, Value("SELECT 家賃収入№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    ''' <summary>Waits for rows written by a save without asking the UI thread, which a save that never ends would block.</summary>
    Private Shared Function WaitRows(Where As String, Count As Integer) As Boolean
        Dim Limit = Date.Now.AddSeconds(15)
        Do Until CLng(Value("SELECT COUNT(*) FROM 家賃収入情報 WHERE " & Where)) = Count
            If Date.Now > Limit Then Return False
            Threading.Thread.Sleep(200)
        Loop
        Return True
    End Function

End Class
