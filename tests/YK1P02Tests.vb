''' <summary>
''' Drives the YK1P02 unit list: a 物件コード and a 貸付区分 select a property's units, shown in the grid and
''' written to 物件明細一覧表 before preview with 3. The report also receives ten item name parameters, the
''' unused ones empty. A property without units leaves the table as it was and shows nothing, and an
''' unknown header is answered with the focus kept on 貸付区分.
''' </summary>
<Collection("UI")>
Public Class YK1P02Tests

    <Fact>
    Public Sub PreviewListsTheUnitsOfThePropertyWithTheirItems()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P02")
        Dim F = Ui.WaitForm("YK1P02F")
        Assert.True(F IsNot Nothing, Ui.State())
        Ui.Keys("000001{ENTER}")
        Ui.Keys("1{ENTER}")
        Ui.Keys("3{ENTER}")
        Assert.Equal({"1|テストハイツ|アパート|部屋　|000101|25.5|令和 06年 03月 31日|80000|160000|0|0|0|0|0|0|0|0|" & Made(),
                      "1|テストハイツ|アパート|部屋　|000102|25.5|令和 81年 12月 31日|82000|164000|0|0|0|0|0|0|0|0|" & Made()},
                     Lines("SELECT * FROM 物件明細一覧表 ORDER BY 契約№"))
        ' Seven items are named, so 項目名０８ to １０ stay empty.
        Assert.Equal(Report("YK1P02P.rpt", "項目名０１=賃貸料", "項目名０２=敷金", "項目名０３=保証金", "項目名０４=礼金", "項目名０５=権利金",
                            "項目名０６=更新料", "項目名０７=消費税", "項目名０８=", "項目名０９=", "項目名１０="), Shown(F))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub APropertyWithoutUnitsIsNotOutputAndAnUnknownOneIsAnswered()
        Env.NewDb()
        ListReports.Insert()
        ' A leftover row that must still be there when nothing is output.
        Env.Exec("INSERT INTO 物件明細一覧表 (物件コード, 契約№) VALUES (9, '000009')")
        Ui.Start("YK1P02")
        Dim F = Ui.WaitForm("YK1P02F")
        Ui.Keys("000002{ENTER}")
        Ui.Keys("0{ENTER}")
        Ui.Keys("3{ENTER}")
        Assert.Equal({"9|000009"}, Lines("SELECT 物件コード, 契約№ FROM 物件明細一覧表"))
        Assert.Null(Shown(F))
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_BukenCd"), Ui.State())
        Ui.Keys("000001{ENTER}")
        Ui.Keys("2{ENTER}")
        Assert.Equal("物件ヘッダー情報が存在しません。", Ui.Answer())
        ' The refused 貸付区分 keeps the focus.
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_KasitukeKbn"), Ui.State())
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub AnotherCodeLeftWithTheDownArrowIsReadBeforeOutput()
        Env.NewDb()
        ListReports.Insert()
        Ui.Start("YK1P02")
        Dim F = Ui.WaitForm("YK1P02F")
        Dim Rows = Function() Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView).RowCount)
        Ui.Keys("000001{ENTER}")
        Ui.Keys("1{ENTER}")
        Assert.Equal(2, Rows())
        Ui.Keys("{UP}")
        Ui.Keys("{UP}")
        ' Leaving both fields with the down arrow re-reads the grid, which empties for 000002/0.
        Ui.Keys("000002{DOWN}")
        Ui.Keys("0{DOWN}")
        Assert.Equal(0, Rows())
        Ui.Keys("3{ENTER}")
        ' The output uses the codes left by arrow, not the earlier 000001/1, so nothing is written
        ' and the code box gets the focus.
        Assert.Empty(Lines("SELECT * FROM 物件明細一覧表"))
        Assert.True(Ui.WaitFor(Function() Focused(F) = "Text_BukenCd"), Ui.State())
        Ui.Quit()
    End Sub

End Class
