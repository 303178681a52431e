<Collection("UI")>
Public Class YK1P09Tests

    Private Const Period As String = "令和０８年|令和０８年０１月０１日～令和０８年１２月３１日|"

    <Fact>
    Public Sub DepositsOfThePeriodGoToTheWorkTable()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P09")
        Assert.True(Ui.WaitForm("YK1P09F") IsNot Nothing, Ui.State())
        Ui.Keys("{ENTER}{ENTER}1{ENTER}")
        Assert.Equal({Period & "000001|テストハイツ|部屋|000102|000042|山田 太郎|0|160000|0|160000||" & Made(),
                      Period & "000002|第二駐車場|駐車場|000001|000043|佐藤商事|20000|30000|0|50000||" & Made()},
                     Lines("SELECT * FROM 保証金敷金管理表 ORDER BY 物件コード"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub OutputBeforeASearchIsRefusedAndTheGuideOnTheUpperCodeSearches()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P09")
        Dim F = Ui.WaitForm("YK1P09F")
        Ui.Keys("{UP}1{ENTER}")
        Assert.Equal("Text_kaku", Ui.Get(Function() F.ActiveControl.Name))
        Assert.Empty(Lines("SELECT * FROM 保証金敷金管理表"))
        Ui.Keys("{DOWN}{DOWN}{F9}")
        Assert.Equal("DataGridViewEX1", Ui.Get(Function() F.ActiveControl.Name))
        Ui.Keys("{F9}")
        Assert.Equal("Text_kaku", Ui.Get(Function() F.ActiveControl.Name))
        Ui.Keys("1{ENTER}")
        Assert.Equal({Period & "000001|テストハイツ|部屋|000102|000042|山田 太郎|0|160000|0|160000||" & Made()},
                     Lines("SELECT * FROM 保証金敷金管理表"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
