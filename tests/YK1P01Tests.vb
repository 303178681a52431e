''' <summary>
''' Drives the YK1P01 property list from a fresh database holding the ListReports.Insert fixture or
''' 1,002 generated properties. Each test types a starting 物件コード, checks the grid's row count, then
''' reads back 物件情報一覧表 and the report shown. An empty code takes every property, while a code above
''' the highest is answered with no data and the focus returns to the code box. Every test ends with
''' ESC and expects the program ended and Env.Errors empty.
''' </summary>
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
        ' 3 then Enter produces the preview; each list row ends with the value from Made().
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
        ' 000003 is above both fixture properties.
        Ui.Keys("000003{ENTER}")
        Assert.Equal(" データが存在しません。", Ui.Answer())
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_BukenCd"), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub MoreThanAThousandPropertiesAreListed()
        ' The hidden table behind the grid held 1,001 rows, and the 1,002nd property stopped the listing.
        Env.NewDb()
        ' The recursive query makes codes 1 to 1002, each named 物件 plus its number, so the list
        ' must run past 1,000 rows.
        Env.Exec("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 1002)
INSERT INTO 物件ヘッダー情報 SELECT i,1,1,'物件' || i,'','','1000001','東京都','','00000000',1,'001','0010.000','000000010.000','00050000',2,'20240101','000000' FROM n;")
        Ui.Start("YK1P01")
        Dim F = Ui.WaitForm("YK1P01F")
        Ui.Keys("{ENTER}")
        Assert.Equal(1002, Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).RowCount))
        Ui.Keys("3{ENTER}")
        ' Reading only codes above 001000 returns 001001 and 001002, the last two listed.
        Assert.Equal({"001001|物件1001", "001002|物件1002"}, Lines("SELECT 物件コード, 物件名 FROM 物件情報一覧表 WHERE 物件コード > '001000'"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Class
