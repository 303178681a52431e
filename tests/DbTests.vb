Imports GarneNo

''' <summary>
''' xUnit runs the tests of one collection one at a time. These tests share Env's folder, current
''' directory and database file with GarneNoTests.
''' </summary>
<Collection("UI")>
Public Class DbTests

    <Fact>
    Public Sub EveryTableHasTheColumnsTheCodeReads()
        Env.NewDb()
        Dim Expected = "賃貸契約ヘッダー情報 24;賃貸契約ディテール情報 16;物件ヘッダー情報 18;物件デｨテール１情報 9;物件デｨテール２情報 14;契約者情報 24;入金予定情報 25;家賃収入情報 29;入金口座情報 11;管理項目情報 10;物件項目情報 11;システムコントロール情報 24;オーナー基本情報 19;システム導入マスタ 4;メッセージテーブル 7;物件情報一覧表 11;物件明細一覧表 18;契約者一覧表 8;物件別契約者一覧表 7;物件別契約状況一覧表 13;空状況一覧表 7;滞納一覧表 9;保証金敷金管理表 14;入金実績一覧表 23;不動産取得収入内訳表 23"
        For Each T In Expected.Split(";"c)
            Dim Part = T.Split(" "c)
            Assert.Equal(CLng(Part(1)), CLng(Env.Value("SELECT COUNT(*) FROM pragma_table_info('" & Part(0) & "')")))
        Next
    End Sub

    <Fact>
    Public Sub SeedRowsReadBackAsTheScreensReadThem()
        Env.NewDb()
        Dim Read As New ClassDbIndxMSTRead
        Dim Trial As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM システム導入マスタ WHERE ＫＥＹ = 1 ORDER BY ＫＥＹ", "T", "")
        Assert.Equal({"00000000", "00000000", "30"}, {Trial(1), Trial(2), Trial(3)})
        Dim SysCon As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1", "T", "")
        ' Slot 18 must match the INI's Wareki_Sta_yy, so the seed and COMMON.INI have to agree.
        ' GarneNoTests expects "2018" there.
        Assert.Equal({"R", "令和", New ClassIni().ComminiRard("Wareki_Sta_yy"), "1", "1", "1"}, {SysCon(16), SysCon(17), SysCon(18), SysCon(19), SysCon(20), SysCon(21)})
        Assert.Equal(0.1D, CDec(SysCon(22)))
        Dim Owner As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1", "T", "")
        ' The strings are compared ordinally. Because yyyyMMdd text sorts like dates, slots 8 and
        ' 9 must bracket today.
        Assert.InRange(Today(), Owner(8), Owner(9))
        Assert.Equal({"0", "1", "0", "30"}, {Owner(11), Owner(12), Owner(13), Owner(14)})
        Dim Item As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM 管理項目情報 WHERE 管理項目コード = 1", "T", "")
        Assert.Equal({"1", "1"}, {Item(4), Item(5)})
        Dim Msg As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM メッセージテーブル WHERE コード = 'SYS998'", "T", "")
        Assert.Equal(CInt(MsgBoxStyle.YesNo), CInt(Msg(5)))
        ' The seed must hold at least one positioned item for kind 1, 1, 1.
        Assert.NotEqual(0L, CLng(Env.Value("SELECT COUNT(*) FROM 物件項目情報 WHERE 物件区分 = 1 AND 貸付区分 = 1 AND 入金管理区分 = 1 AND 表示位置 > 0")))
    End Sub

End Class
