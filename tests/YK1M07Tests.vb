''' <summary>
''' YK1M07 賃貸契約入力: a contract typed on YK1M07F, as its own start opens it, and the rows it writes.
''' </summary>
<Collection("UI")>
Public Class YK1M07Tests

    ' What YK1M06, YK1M05 and YK1M04 would have entered: tenant 1 (with an address) and 2 (without),
    ' account 01, property 100 (建物/部屋, 2 years) with unit 101 (賃貸料, 敷金, 消費税) and 102.
    Private Const Masters As String =
        "INSERT INTO 契約者情報 VALUES (1,'山田太郎','ヤマダタロウ',1,1,'','','1000001','東京都千代田区1-1','','山田花子','','','','','0000000','','','','','',0,'20261201','120000');" &
        "INSERT INTO 契約者情報 VALUES (2,'鈴木次郎','スズキジロウ',1,1,'','','','','','鈴木次郎','','','','','0000000','','','','','',0,'20261201','120000');" &
        "INSERT INTO 入金口座情報 VALUES (1,'テスト口座',1,'テスト銀行',10,'本店',1,1234567,'','20261201','120000');" &
        "INSERT INTO 物件ヘッダー情報 VALUES (100,1,1,'テストハイツ','""','テスト','1234567','東京都港区2-2','ハイツ','00000000',1,'002','0025.250','000000050.500','00055000',2,'20261201','120000');" &
        "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,101,30.5,'00000000','00000000','20261201','120000');" &
        "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,102,20,'00000000','00000000','20261201','120000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,101,1,1,'賃貸料',50000,1,1,1,'00000000','20261201','120000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,101,2,6,'敷金',100000,1,0,0,'00000000','20261201','120000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,101,10,19,'消費税',0,1,1,1,'00000000','20261201','120000');"

    ' Contract 1 of tenant 1 on unit 101 (令和08/12/01–10/11/30, 外税, 当月家賃, monthly) as YK1M07 writes
    ' it, its 202612 month paid and 202701 not yet; the counters after it.
    Private Const Contract As String =
        "INSERT INTO 賃貸契約ヘッダー情報 VALUES (1,0,1,100,1,1,101,1,2,'20261201','20281130',1,0,'00000000','00000000',1,'00000000',0,'山田花子','20261201','120000',0.1,2,5);" &
        "INSERT INTO 賃貸契約ディテール情報 VALUES (1,0,1,1,100,1,1,101,'賃貸料',50000,1,1,1,1,'20261201','120000');" &
        "INSERT INTO 賃貸契約ディテール情報 VALUES (1,0,6,1,100,1,1,101,'敷金',100000,2,1,0,0,'20261201','120000');" &
        "INSERT INTO 賃貸契約ディテール情報 VALUES (1,0,19,1,100,1,1,101,'消費税',0,10,1,1,1,'20261201','120000');" &
        "INSERT INTO 入金予定情報 VALUES (1,1,0,202612,1,1,100,1,1,101,'賃貸料',55000,1,202612,'20261210',1,1,0,55000,1,'20261201','120000',50000,5000,2);" &
        "INSERT INTO 入金予定情報 VALUES (2,1,0,202612,6,1,100,1,1,101,'敷金',100000,2,202612,'20261210',1,1,0,100000,1,'20261201','120000',100000,0,2);" &
        "INSERT INTO 入金予定情報 VALUES (3,1,0,202612,19,1,100,1,1,101,'消費税',5000,10,202612,'20261210',1,1,0,5000,1,'20261201','120000',5000,0,2);" &
        "INSERT INTO 入金予定情報 VALUES (4,1,0,202701,1,1,100,1,1,101,'賃貸料',55000,1,202701,'00000000',1,2,0,0,0,'20261201','120000',50000,5000,2);" &
        "INSERT INTO 入金予定情報 VALUES (5,1,0,202701,19,1,100,1,1,101,'消費税',5000,10,202701,'00000000',1,2,0,0,0,'20261201','120000',5000,0,2);" &
        "UPDATE 物件デｨテール１情報 SET 空室年月日 = '20281130' WHERE 契約№ = 101;" &
        "UPDATE システムコントロール情報 SET 賃貸契約№ = 2, 入金予定№ = 6;"

    Private Form As Form

    Private Sub Open(ByVal Fixture As String)
        Env.NewDb()
        Env.Exec(Fixture)
        Ui.Start("YK1M07")
        Form = Ui.WaitForm("YK1M07F")
        Assert.True(Form IsNot Nothing, Ui.State())
    End Sub

    ''' <summary>Types each entry into the field that has the focus then, as a user types field by field.</summary>
    Private Sub Type(ByVal ParamArray Entries() As String)
        For Each E In Entries
            Ui.Keys(E)
        Next
    End Sub

    Private Function Shown(ByVal Name As String) As String
        Return Ui.Get(Function() Form.Controls.Find(Name, True)(0).Text)
    End Function



    Private Function Values(ByVal Sql As String) As String
        Return String.Join("|", Env.Rows(Sql).Select(Function(r) String.Join(",", r.Select(Function(v) Convert.ToString(v)))))
    End Function

    <Fact>
    Public Sub NewContractWritesHeaderFeeLinesScheduleVacancyAddressAndCounters()
        Open(Masters)
        ' 賃貸契約№ and 更新回数 empty (new); tenant, property and unit picked with the F9 guides.
        Type("{ENTER}", "{ENTER}", "{F9}", "{DOWN}", "{F9}")
        Assert.Equal("鈴木次郎", Shown("Labe_Name"))
        Type("{ENTER}", "{F9}", "{F9}", "{F9}", "{F9}")
        Assert.Equal({"000100", "000101", "50,000", "100,000"}, {Shown("Text_BuKenCD"), Shown("Text_KeiYakuNo"), Shown("Text_Kin01"), Shown("Text_Kin02")})
        ' 使用区分 1, 外税, from 令和08/12/01 (the end 10/11/30 follows from the property's 2 years).
        Type("1{ENTER}", "2{ENTER}", "08{ENTER}", "12{ENTER}", "01{ENTER}")
        Assert.Equal("10/11/30", Shown("Text_YY_t") & "/" & Shown("Text_MM_t") & "/" & Shown("Text_DD_t"))
        Type("{ENTER}", "{ENTER}", "{ENTER}", "2{ENTER}", "{F9}", "{F9}", "01{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "1{ENTER}")

        Assert.Equal("1,0,2,100,1,1,101,1,2,20261201,20281130,1,1,鈴木次郎,0.1,2,5",
                     Values("SELECT 賃貸契約№,更新回数,契約者№,物件コード,物件区分,貸付区分,契約№,使用区分,入金区分,契約期間FROM,契約期間TO,入金口座番号,入金サイクル,使用者,消費税税率,消費税区分,消費税端数区分 FROM 賃貸契約ヘッダー情報"))
        Assert.Equal("1,賃貸料,50000|6,敷金,100000|19,消費税,0", Values("SELECT 管理項目コード,管理項目名,契約金額 FROM 賃貸契約ディテール情報 WHERE 賃貸契約№ = 1 ORDER BY 表示位置"))
        ' Every month from 202612 to 202811: the first with 敷金 (untaxed), 賃貸料 + 10% and the month's tax line.
        Assert.Equal("24,49", Values("SELECT COUNT(DISTINCT 入金予定年月), COUNT(*) FROM 入金予定情報 WHERE 賃貸契約№ = 1"))
        Assert.Equal("1,202612,1,55000,50000,5000,1|2,202612,6,100000,100000,0,1|3,202612,19,5000,5000,0,1|4,202701,1,55000,50000,5000,2|6,202701,19,5000,5000,0,2",
                     Values("SELECT 入金予定№,処理月,管理項目コード,入金予定金額,税抜き金額,消費税金額,データ区分 FROM 入金予定情報 WHERE 入金予定年月 <= 202701 ORDER BY 入金予定№"))
        Assert.Equal("20281130", Values("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 101"))
        Assert.Equal("1234567,東京都港区2-2,ハイツ", Values("SELECT 郵便番号,住所１,住所２ FROM 契約者情報 WHERE 契約者№ = 2"))
        Assert.Equal("2,73", Values("SELECT 賃貸契約№,入金予定№ FROM システムコントロール情報"))
        Assert.Equal("", Shown("Text_TinKeiNo"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ChangeRebuildsFeeLinesAndTheUnpaidMonths()
        Open(Masters & Contract)
        ' The contract typed by its number and 更新回数 loads and the cursor goes to 使用区分.
        Type("1{ENTER}", "00{ENTER}")
        Assert.Equal({"000001", "住宅用", "Text_SiyouKbn"}, {Shown("Text_KeiYakuShyaNo"), Shown("Labe_SiyouKbnNm"), Ui.Get(Function() Form.ActiveControl.Name)})
        Type("{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}")
        Type("{DEL}{DEL}{DEL}{DEL}{DEL}52000{ENTER}", "{ENTER}", "{ENTER}", "1{ENTER}")

        Assert.Equal("52000", Values("SELECT 契約金額 FROM 賃貸契約ディテール情報 WHERE 管理項目コード = 1"))
        ' The paid month stays; 202701–202811 are made again from 入金予定№ 6 on.
        Assert.Equal("202612,3,3,20261210", Values("SELECT MIN(入金予定年月),MAX(入金予定№),COUNT(*),MIN(入金日) FROM 入金予定情報 WHERE 入金日 <> '00000000'"))
        Assert.Equal("202701,202811,46,6,51", Values("SELECT MIN(入金予定年月),MAX(入金予定年月),COUNT(*),MIN(入金予定№),MAX(入金予定№) FROM 入金予定情報 WHERE 入金日 = '00000000'"))
        Assert.Equal("1,57200,52000,5200,2|19,5200,5200,0,2", Values("SELECT 管理項目コード,入金予定金額,税抜き金額,消費税金額,データ区分 FROM 入金予定情報 WHERE 入金予定年月 = 202701"))
        Assert.Equal("2,52", Values("SELECT 賃貸契約№,入金予定№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheContractUnlessAMonthIsPaid()
        Open(Masters & Contract)
        ' Picked in the contract guide, then Ctrl+X in 確認.
        Type("{F9}", "{F9}")
        Assert.Equal("00000001", Shown("Text_TinKeiNo"))
        For I = 1 To 14
            Type("{ENTER}")
        Next
        Ui.Keys("^x")
        Assert.Equal("入金済みデータが有り、削除出来ません。", Ui.Answer())
        Assert.Equal("1,3,5", Values("SELECT (SELECT COUNT(*) FROM 賃貸契約ヘッダー情報),(SELECT COUNT(*) FROM 賃貸契約ディテール情報),(SELECT COUNT(*) FROM 入金予定情報)"))

        Env.Exec("UPDATE 入金予定情報 SET 入金日 = '00000000'")
        Ui.Keys("^x")
        Assert.Equal("0,0,0", Values("SELECT (SELECT COUNT(*) FROM 賃貸契約ヘッダー情報),(SELECT COUNT(*) FROM 賃貸契約ディテール情報),(SELECT COUNT(*) FROM 入金予定情報)"))
        Assert.Equal("00000000", Values("SELECT 空室年月日 FROM 物件デｨテール１情報 WHERE 契約№ = 101"))
        Assert.Equal("2,6", Values("SELECT 賃貸契約№,入金予定№ FROM システムコントロール情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub MissingTenantOrAccountAndWrongDatesAreRefused()
        Open(Masters & Contract)
        Type("{ENTER}", "{ENTER}", "99{ENTER}")
        Assert.Equal("契約者情報は存在しません。", Ui.Answer())
        Type("2{ENTER}", "{ENTER}", "100{ENTER}", "1{ENTER}", "1{ENTER}", "101{ENTER}", "1{ENTER}", "0{ENTER}", "08{ENTER}", "02{ENTER}", "30{ENTER}")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        ' A real date, but before the unit is free (20281130).
        Type("01{ENTER}")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Type("{UP}", "{UP}", "10{ENTER}", "12{ENTER}", "01{ENTER}", "{ENTER}", "{ENTER}", "{ENTER}", "2{ENTER}", "99{ENTER}")
        Assert.Equal("入金口座情報は存在しません。", Ui.Answer())
        Assert.Equal("1", Values("SELECT COUNT(*) FROM 賃貸契約ヘッダー情報"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub TenFeeItemsAreAllSavedAndNoneIsLeftForTheNextUnit()
        ' Unit 301 bills ten items, unit 302 the same but 共益費.
        Open(Masters &
             "INSERT INTO 管理項目情報 VALUES (12,'共益費',4170,'受取共益費',1,9,9,9,'00000000','000000');" &
             "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,301,40,'00000000','00000000','20261201','120000');" &
             "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,302,40,'00000000','00000000','20261201','120000');" &
             "INSERT INTO 物件デｨテール２情報 SELECT 100,1,1,301,入金処理表示位置,管理項目コード,管理項目名,1000,1,1,1,'00000000','20261201','120000' FROM 管理項目情報;" &
             "INSERT INTO 物件デｨテール２情報 SELECT 100,1,1,302,入金処理表示位置,管理項目コード,管理項目名,1000,1,1,1,'00000000','20261201','120000' FROM 管理項目情報 WHERE 管理項目コード <> 12;")
        Type("{ENTER}", "{ENTER}", "1{ENTER}", "{ENTER}", "100{ENTER}", "1{ENTER}", "1{ENTER}", "301{ENTER}", "5{ENTER}", "0{ENTER}", "08{ENTER}", "12{ENTER}", "01{ENTER}",
             "{ENTER}", "{ENTER}", "{ENTER}", "2{ENTER}", "01{ENTER}", "01{ENTER}")
        For I = 1 To 9
            Type("{ENTER}")
        Next
        ' The tenth box emptied becomes 0 on leaving, as the other nine do.
        Type("{DEL}{DEL}{DEL}{DEL}{DEL}{BS}{ENTER}")
        Assert.Equal("0", Shown("Text_kin10"))
        Type("1{ENTER}")
        Assert.Equal("10,9000,消費税", Values("SELECT COUNT(*),SUM(契約金額),MAX(CASE WHEN 表示位置 = 10 THEN 管理項目名 END) FROM 賃貸契約ディテール情報"))

        ' The same tenant and unit again: the contract loads with its 使用区分 5 named.
        Type("{ENTER}", "{ENTER}", "1{ENTER}", "{ENTER}", "100{ENTER}", "1{ENTER}", "1{ENTER}", "301{ENTER}")
        Assert.Equal({"00000001", "店舗併用住宅"}, {Shown("Text_TinKeiNo"), Shown("Labe_SiyouKbnNm")})
        ' Unit 302 shows its nine items only.
        Type("{UP}", "302{ENTER}")
        Assert.Equal({"消費税", ""}, {Shown("Labe_KinNM09"), Shown("Labe_KinNM10")})
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ARenewalFollowingThePreviousPeriodCanBeChangedButNotMadeToOverlap()
        ' Contract 1 renewed twice as YK1I05 renews: each period starts the day after the last one ends.
        Open(Masters & Contract &
             "INSERT INTO 賃貸契約ヘッダー情報 SELECT 賃貸契約№,1,契約者№,物件コード,物件区分,貸付区分,契約№,使用区分,入金区分,'20281201','20301130',入金口座番号,0,解約日,精算日,入金サイクル,'20281130',精算金,使用者,ＵＰＤ日付,ＵＰＤ時間,消費税税率,消費税区分,消費税端数区分 FROM 賃貸契約ヘッダー情報;" &
             "INSERT INTO 賃貸契約ヘッダー情報 SELECT 賃貸契約№,2,契約者№,物件コード,物件区分,貸付区分,契約№,使用区分,入金区分,'20301201','20321130',入金口座番号,0,解約日,精算日,入金サイクル,'20301130',精算金,使用者,ＵＰＤ日付,ＵＰＤ時間,消費税税率,消費税区分,消費税端数区分 FROM 賃貸契約ヘッダー情報 WHERE 更新回数 = 0;" &
             "INSERT INTO 賃貸契約ディテール情報 SELECT 賃貸契約№,1,管理項目コード,契約者№,物件コード,物件区分,貸付区分,契約№,管理項目名,契約金額,表示位置,新規出力区分,通常出力区分,更新出力区分,ＵＰＤ日付,ＵＰＤ時間 FROM 賃貸契約ディテール情報;")
        Type("1{ENTER}", "01{ENTER}")
        For I = 1 To 14
            Type("{ENTER}")
        Next
        Type("1{ENTER}")
        ' Its first month is billed as a renewal (データ区分 3, no 敷金).
        Assert.Equal("202812,203011,48", Values("SELECT MIN(入金予定年月),MAX(入金予定年月),COUNT(*) FROM 入金予定情報 WHERE 更新回数 = 1"))
        Assert.Equal("1,3|19,3", Values("SELECT 管理項目コード,データ区分 FROM 入金予定情報 WHERE 更新回数 = 1 AND 入金予定年月 = 202812"))

        ' A start inside the previous period, or an end inside the next one, is a date error.
        Type("1{ENTER}", "01{ENTER}", "{ENTER}", "{ENTER}", "10{ENTER}", "11{ENTER}", "01{ENTER}")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Type("{UP}", "12{ENTER}", "01{ENTER}", "13{ENTER}", "01{ENTER}", "31{ENTER}")
        Assert.Equal("日付の入力に誤りがあります。正しい日付を入力してください。", Ui.Answer())
        Ui.Quit()
    End Sub

End Class
