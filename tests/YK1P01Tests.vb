<Collection("UI")>
Public Class YK1P01Tests

    <Fact>
    Public Sub PreviewListsThePropertiesFromTheCodeTyped()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P01")
        Dim F = Ui.WaitForm("YK1P01F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("{ENTER}")
        Assert.Equal(2, Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).RowCount))
        Ui.Keys("3{ENTER}")
        Assert.Equal({"000001|テストハイツ|東京都千代田区1-1|テストビル|部　屋　|アパート　|2|51|25.5|80000|" & Made(),
                      "000002|第二駐車場|東京都千代田区2-2||駐車場　|駐車場|1|12|12|10000|" & Made()},
                     Lines("SELECT * FROM 物件情報一覧表 ORDER BY 物件コード"))
        Assert.Equal(Report("YK1P01P.rpt"), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub ACodeAboveEveryPropertyIsAnsweredWithNoDataAndTheCodeAgain()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P01")
        Dim F = Ui.WaitForm("YK1P01F")
        Ui.Keys("000003{ENTER}")
        Assert.Equal(" データが存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_BukenCd"), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
