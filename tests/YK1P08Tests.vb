<Collection("UI")>
Public Class YK1P08Tests

    Private Shared Function Cell(ByVal F As Form, ByVal Name As String) As String
        Return Ui.Get(Function() F.Controls.Find(Name, True)(0).Text)
    End Function

    <Fact>
    Public Sub ArrearsUpToTheMonthGoToTheWorkTable()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P08")
        Dim F = Ui.WaitForm("YK1P08F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("08{ENTER}06{ENTER}")
        Assert.Equal("95,000", Cell(F, "Labe_MiNyuGouKei"))
        Ui.Keys("3{ENTER}")
        Assert.Equal({"令和０８年０６月分家賃現在|000042|山田 太郎|テストハイツ|アパート|部屋|000102|80000|" & Made(),
                      "令和０８年０６月分家賃現在|000043|佐藤商事|第二駐車場|駐車場|駐車場|000001|15000|" & Made()},
                     Lines("SELECT * FROM 滞納一覧表 ORDER BY 契約者№"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub PaidUpContractsAreLeftOutAndAMonthWithoutArrearsIsRefused()
        Env.NewDb()
        ReportRows.Insert()
        Ui.Start("YK1P08")
        Dim F = Ui.WaitForm("YK1P08F")
        Ui.Keys("08{ENTER}05{ENTER}1{ENTER}")
        Assert.Equal({"令和０８年０５月分家賃現在|000043|佐藤商事|第二駐車場|駐車場|駐車場|000001|5000|" & Made()},
                     Lines("SELECT * FROM 滞納一覧表"))
        Ui.Keys("08{ENTER}03{ENTER}")
        Assert.Equal("該当条件のデータは存在しません。", Ui.Answer())
        Ui.Keys("{DOWN}3{ENTER}")
        Assert.Equal("Text_kaku", Ui.Get(Function() F.ActiveControl.Name))
        Assert.Equal(1, Lines("SELECT * FROM 滞納一覧表").Count)
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
