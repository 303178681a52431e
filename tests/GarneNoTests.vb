Imports GarneNo

<Collection("UI")>
Public Class GarneNoTests

    ''' <summary>
    ''' The log is written in Env.Folder, which Env makes the current directory. The read test
    ''' deletes it first, so the Contains check only sees this run's entry.
    ''' </summary>
    Private ReadOnly Log As String = Path.Combine(Env.Folder, "SystemErrLog.txt")

    <Fact>
    Public Sub ClassIniTakesTheFirstMatchingKeyAndGivesEmptyWhenMissing()
        Env.NewDb()
        Dim Ini = Path.Combine(Env.Folder, "COMMON.INI")
        Dim Saved = File.ReadAllText(Ini)
        Try
            ' The appended Version%9.99 comes after the file's own Version line. Getting "1.00"
            ' therefore shows that the first match wins. Finally restores the file because the
            ' other tests read the same INI.
            File.AppendAllText(Ini, "Version%9.99" & vbLf)
            Assert.Equal("1.00", New ClassIni().ComminiRard("Version"))
            Assert.Equal("", New ClassIni().ComminiRard("NoSuchKey"))
            ' Without the INI file, a lookup gives an empty string rather than an exception.
            File.Delete(Ini)
            Assert.Equal("", New ClassIni().ComminiRard("Version"))
        Finally
            File.WriteAllText(Ini, Saved)
        End Try
    End Sub

    <Fact>
    Public Sub MasterReadGivesTheRowOrEofOrErrWithItsLogEntry()
        Env.NewDb()
        If File.Exists(Log) Then File.Delete(Log)
        Dim Read As New ClassDbIndxMSTRead
        Dim Row As String() = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1", "T", "")
        ' システムコントロール情報 has 24 columns, so slots 0 to 23 hold them and slot 24 holds the status.
        ' That status is "" for a found row and "EOF" when no row matches.
        Assert.Equal({"令和", "2018", "1", ""}, {Row(17), Row(18), Row(19), Row(24)})
        Row = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 2", "T", "")
        Assert.Equal("EOF", Row(24))
        Row = Read.DbIndxMSTReadFuc("MDB", "YKDB", "SELECT * FROM 存在しない表", "T", "")
        ' For a failing query, "ERR" sits in the array's last slot, and the failed SQL must appear
        ' in the log, read as Shift-JIS.
        Assert.Equal("ERR", Row(Row.Length - 1))
        Assert.Contains("SELECT * FROM 存在しない表", File.ReadAllText(Log, Text.Encoding.GetEncoding("Shift-JIS")))
    End Sub

    <Fact>
    Public Sub UpdatesCommitOrRollTheWholeBatchBack()
        Env.NewDb()
        Dim Batch As New ClassDbIndxMltKou
        Assert.Equal("True", Batch.DbIndxMltKouOpenFuc("MDB", "YKDB"))
        Assert.Equal("True", Batch.DbIndxMltKouFuc("MDB", "UPDATE システムコントロール情報 SET 賃貸契約№ = 5"))
        ' The failing statement returns "False" and undoes the whole batch, so the earlier SET 5
        ' is lost and the seeded 1 remains.
        Assert.Equal("False", Batch.DbIndxMltKouFuc("MDB", "UPDATE 存在しない表 SET x = 1"))
        Assert.Equal(1L, Env.Value("SELECT 賃貸契約№ FROM システムコントロール情報"))
        Batch = New ClassDbIndxMltKou
        Batch.DbIndxMltKouOpenFuc("MDB", "YKDB")
        Batch.DbIndxMltKouFuc("MDB", "UPDATE システムコントロール情報 SET 賃貸契約№ = 5")
        ' The 5 only reaches the file once Close returns "True".
        Assert.Equal("True", Batch.DbIndxMltKouCloseFuc("MDB"))
        Assert.Equal(5L, Env.Value("SELECT 賃貸契約№ FROM システムコントロール情報"))
        Dim One As New ClassDbIndxMSTKou
        Assert.Equal("True", One.DbIndxMSTKouFuc("MDB", "YKDB", "UPDATE システムコントロール情報 SET 入金予定№ = 7"))
        Assert.Equal(7L, Env.Value("SELECT 入金予定№ FROM システムコントロール情報"))
        ' A single update commits on its own; a bad table gives "False".
        Assert.Equal("False", One.DbIndxMSTKouFuc("MDB", "YKDB", "UPDATE 存在しない表 SET x = 1"))
    End Sub

    <Fact>
    Public Sub MultiRowReadHandsOnRowsAfterTheCountAndJetFirstLastWork()
        Env.NewDb()
        Dim Read As New ClassDbIndxMltRade
        Dim Sql = "SELECT 管理項目コード, 管理項目名 FROM 管理項目情報 ORDER BY 管理項目コード"
        Dim Count = CLng(Env.Value("SELECT COUNT(*) FROM 管理項目情報"))
        ' Open gives the row count in slot 2. Each read then gives a row with "" in slot 2 until
        ' "EOF".
        Assert.Equal(CStr(Count), Read.DbIndxMltRadeOpenFnc("MDB", "YKDB", Sql, "T")(2))
        Dim Codes As New List(Of String)
        Dim Row = Read.DbIndxMltReadFuc("MDB")
        Do While Row(2) = ""
            Codes.Add(Row(0))
            Row = Read.DbIndxMltReadFuc("MDB")
        Loop
        Assert.Equal("EOF", Row(2))
        Assert.Equal(Rows(Sql).Select(Function(r) CStr(r(0))), Codes)
        Assert.Equal("EOF", Read.DbIndxMltRadeOpenFnc("MDB", "YKDB", Sql.Replace("ORDER", "WHERE 管理項目コード < 0 ORDER"), "T")(2))
        ' FIRST and LAST are the aggregates OleDbConnection registers. The test expects them to
        ' equal the first and last names in 管理項目コード order.
        Dim FirstLast = Read.DbIndxMltRadeOpenFnc("MDB", "YKDB", "SELECT FIRST(管理項目名), LAST(管理項目名) FROM 管理項目情報", "T")
        Row = Read.DbIndxMltReadFuc("MDB")
        Assert.Equal({CStr(Rows(Sql)(0)(1)), CStr(Rows(Sql).Last()(1))}, {Row(0), Row(1)})
    End Sub

    <Fact>
    Public Sub MessagesComeFromTheTableWithTheCallersText()
        Env.NewDb()
        Dim Result As String = Nothing
        Ui.Post(Sub() Result = New ClassMsgBox().MsgBoxSetFunc("SYS998", "解約しますか？"))
        ' The text shown comes from the caller, not the table. Answering Yes makes the function
        ' return CStr(MsgBoxResult.Yes).
        Assert.Equal("解約しますか？", Ui.Answer(DialogResult.Yes))
        Assert.True(Ui.WaitFor(Function() Result IsNot Nothing))
        Assert.Equal(CStr(MsgBoxResult.Yes), Result)
        Ui.Post(Sub() Call New ClassMsgBox().MsgBoxSetFunc("SYS000", "x"))
        ' A code missing from メッセージテーブル shows this fixed text instead of the caller's "x".
        Assert.Equal("メッセージテーブルに存在しないエラーを指定されました。", Ui.Answer())
    End Sub

End Class
