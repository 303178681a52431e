Imports System.Text.RegularExpressions

''' <summary>
''' YK1M05 物件情報設定: a property (物件ヘッダー情報) with its unit lines (物件デｨテール１情報) and each unit's
''' billing items (物件デｨテール２情報, the 物件項目情報 of its 物件区分/貸付区分), typed in as a user does.
''' </summary>
<Collection("UI")>
Public Class YK1M05Tests

    ' A building (100, 建物/部屋) with rooms 101 and 102 and two of their billing items, as YK1M05 stores them.
    Private Const Building As String =
        "INSERT INTO 物件ヘッダー情報 VALUES (100,1,1,'Ｓａｋｕｒａ','','','1234567','Ｃｈｉｙｏｄａ','','00000000',1,'002','0025.250','000000050.500','00055000',2,'20260101','000000');" &
        "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,101,30.5,'00000000','00000000','20260101','000000');" &
        "INSERT INTO 物件デｨテール１情報 VALUES (100,1,1,102,20,'00000000','00000000','20260101','000000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,101,1,1,'賃貸料',50000,1,1,1,'00000000','20260101','000000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,101,2,6,'敷金',100000,1,0,0,'00000000','20260101','000000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,102,1,1,'賃貸料',60000,1,1,1,'00000000','20260101','000000');" &
        "INSERT INTO 物件デｨテール２情報 VALUES (100,1,1,102,2,6,'敷金',120000,1,0,0,'00000000','20260101','000000');"

    Private Shared F As Form

    Private Sub Start(Optional ByVal Fixture As String = "")
        Env.NewDb()
        If Fixture <> "" Then Env.Exec(Fixture)
        Ui.Start("YK1M05")
        F = Ui.WaitForm("YK1M05F")
        Assert.True(F IsNot Nothing, Ui.State())
    End Sub

    ' Ui.Keys types into the control that has the focus when it starts, and the character the message
    ' loop makes of {BS} comes after the keys typed with it: the keys go one field or key at a time.
    Private Sub Keys(ByVal Text As String)
        For Each Part In Regex.Split(Text, "(?<=\{ENTER\}|\{UP\}|\{DOWN\}|\{BS\}|\{F\d+\}|\^x)")
            If Part <> "" Then Ui.Keys(Part)
        Next
    End Sub

    Private Function Text(ByVal Name As String) As String
        Return Ui.Get(Function() F.Controls.Find(Name, True)(0).Text)
    End Function

    Private Function Focused() As String
        Return Ui.Get(Function() F.ActiveControl.Name)
    End Function

    ' The focus is set once the program's own focus move is over (after a message box, a little later).
    Private Sub FocusIs(ByVal Name As String)
        Assert.True(Ui.WaitFor(Function() Focused() = Name, 5), Focused())
    End Sub


    Private Function Header(ByVal Code As Integer) As String
        Return String.Join("|", Rows("SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Code)(0).Take(16))
    End Function

    Private Function Units(ByVal Code As Integer) As String
        Return String.Join(" ", Rows("SELECT 契約№, 貸付面積, 空室年月日 FROM 物件デｨテール１情報 WHERE 物件コード = " & Code & " ORDER BY 契約№").Select(Function(r) String.Join("/", r)))
    End Function

    Private Function Items(ByVal Code As Integer) As String
        Return String.Join(" ", Rows("SELECT 契約№, 表示位置, 管理項目コード, 契約金額, 新規出力区分, 通常出力区分, 更新出力区分 FROM 物件デｨテール２情報 WHERE 物件コード = " & Code & " ORDER BY 契約№, 表示位置").Select(Function(r) String.Join("/", r)))
    End Function

    <Fact>
    Public Sub RegisterABuildingWithTwoRooms()
        Start()
        Keys("000100{ENTER}1{ENTER}1{ENTER}")
        Assert.Equal("賃貸料", Text("Label_koumoku01"))
        Keys("Sakura Heights{ENTER}Sakura{ENTER}123{ENTER}4567{ENTER}Chiyoda 1{ENTER}{ENTER}1{ENTER}02{ENTER}00{ENTER}")
        FocusIs("Text_KeiyakuNo")
        ' Room 101: area, 賃貸料, 敷金, 保証金, 礼金, then 権利金/更新料/消費税 left empty (0).
        Keys("101{ENTER}30.5{ENTER}50000{ENTER}100000{ENTER}0{ENTER}50000{ENTER}{ENTER}{ENTER}{ENTER}")
        FocusIs("Text_KeiyakuNo")
        ' Room 102: empty 保証金 to 消費税 take room 101's values.
        Keys("102{ENTER}20{ENTER}60000{ENTER}120000{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}")
        Keys("{F12}")
        FocusIs("Text_kaku")
        Keys("1{ENTER}")
        Assert.Equal("100|1|1|Ｓａｋｕｒａ　Ｈｅｉｇｈｔｓ|""|Ｓａｋｕｒａ|1234567|Ｃｈｉｙｏｄａ　１||00000000|1|002|0025.250|000000050.500|00055000|2", Header(100))
        Assert.Equal("101/30.5/00000000 102/20/00000000", Units(100))
        Assert.Equal("101/1/1/50000/1/1/1 101/2/6/100000/1/0/0 101/3/7/0/1/0/0 101/4/8/50000/1/0/0 101/5/16/0/1/0/0 101/6/9/0/0/0/1 101/10/19/0/1/1/1 " &
                     "102/1/1/60000/1/1/1 102/2/6/120000/1/0/0 102/3/7/0/1/0/0 102/4/8/50000/1/0/0 102/5/16/0/1/0/0 102/6/9/0/0/0/1 102/10/19/0/1/1/1", Items(100))
        Assert.Equal("000000", Text("Text_Buken_Cd"))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RegisterACarParkWithAnEmptyRenewalPeriod()
        Start()
        Keys("000200{ENTER}2{ENTER}")
        FocusIs("Text_Buken_Nm")
        Assert.False(Ui.Get(Function() F.Controls.Find("Text_Kasituke_Kbn", True)(0).Enabled))
        ' 契約更新期間 emptied: it becomes 01 years.
        Keys("Sakura Parking{ENTER}{ENTER}{ENTER}{ENTER}Chiyoda 2{ENTER}{ENTER}3{ENTER}{BS}{BS}{ENTER}")
        Assert.Equal("01", Text("Text_KeiyakuNensu"))
        Assert.Equal("00", Text("Text_DelYY"))
        ' Spaces 1 and 2: area, 賃貸料, 保証金, 更新料, 消費税.
        Keys("00{ENTER}1{ENTER}12.5{ENTER}10000{ENTER}20000{ENTER}{ENTER}{ENTER}2{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{F12}1{ENTER}")
        Assert.Equal("200|2|0|Ｓａｋｕｒａ　Ｐａｒｋｉｎｇ|""||0000000|Ｃｈｉｙｏｄａ　２||00000000|3|002|0012.500|000000025.000|00010000|1", Header(200))
        Assert.Equal("1/12.5/00000000 2/12.5/00000000", Units(200))
        Assert.Equal("1/1/1/10000/1/1/1 1/3/7/20000/1/0/0 1/6/9/0/0/0/1 1/10/19/0/1/1/1 2/1/1/10000/1/1/1 2/3/7/20000/1/0/0 2/6/9/0/0/0/1 2/10/19/0/1/1/1", Items(200))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub ChangeARoomAndAddOne()
        Start(Building)
        Keys("000100{ENTER}1{ENTER}1{ENTER}")
        Assert.Equal("Ｓａｋｕｒａ", Text("Text_Buken_Nm"))
        Assert.Equal(2, Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX2", True)(0), DataGridView).RowCount))
        Keys("{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}")
        ' Room 102 loads into the boxes; its 賃貸料 becomes 65000.
        Keys("102{ENTER}")
        Assert.Equal("20.00", Text("Text_Kasituke"))
        Keys("{ENTER}65000{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}")
        ' New room 103: 敷金 onwards are taken from room 102.
        Keys("103{ENTER}25{ENTER}70000{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{F12}1{ENTER}")
        Assert.Equal("100|1|1|Ｓａｋｕｒａ|||1234567|Ｃｈｉｙｏｄａ||00000000|1|003|0025.167|000000075.500|00061667|2", Header(100))
        Assert.Equal("101/30.5/00000000 102/20/00000000 103/25/00000000", Units(100))
        Assert.Equal("101/1/1/50000/1/1/1 101/2/6/100000/1/0/0 101/3/7/0/1/0/0 101/4/8/0/1/0/0 101/5/16/0/1/0/0 101/6/9/0/0/0/1 101/10/19/0/1/1/1 " &
                     "102/1/1/65000/1/1/1 102/2/6/120000/1/0/0 102/3/7/0/1/0/0 102/4/8/0/1/0/0 102/5/16/0/1/0/0 102/6/9/0/0/0/1 102/10/19/0/1/1/1 " &
                     "103/1/1/70000/1/1/1 103/2/6/120000/1/0/0 103/3/7/0/1/0/0 103/4/8/0/1/0/0 103/5/16/0/1/0/0 103/6/9/0/0/0/1 103/10/19/0/1/1/1", Items(100))
        ' The changed header keeps its update time's six digits (a time before 10:00 has a leading zero).
        Assert.Equal(6, Len(Value("SELECT ＵＰＤ時間 FROM 物件ヘッダー情報 WHERE 物件コード = 100")))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileAContractExistsThenRemovesAllRows()
        Start(Building & "INSERT INTO 賃貸契約ヘッダー情報 (物件コード, 物件区分, 貸付区分, 契約№) VALUES (100, 1, 1, 101);")
        Keys("000100{ENTER}1{ENTER}1{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{F12}^x")
        Assert.Equal("賃貸契約情報が有り、削除出来ません。", Ui.Answer())
        Assert.Equal("1 2 4", String.Join(" ", {"物件ヘッダー情報", "物件デｨテール１情報", "物件デｨテール２情報"}.Select(Function(t) Value("SELECT COUNT(*) FROM " & t))))
        Env.Exec("DELETE FROM 賃貸契約ヘッダー情報")
        Keys("000100{ENTER}1{ENTER}1{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{F12}^x")
        Assert.Equal("0 0 0", String.Join(" ", {"物件ヘッダー情報", "物件デｨテール１情報", "物件デｨテール２情報"}.Select(Function(t) Value("SELECT COUNT(*) FROM " & t))))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub GuidePicksThePropertyAndUnitLinesArePickedAndDeleted()
        Start(Building)
        Keys("{F9}")
        FocusIs("DataGridViewEX1")
        Keys("{F9}")
        FocusIs("Text_Buken_Nm")
        Assert.Equal("Ｓａｋｕｒａ", Text("Text_Buken_Nm"))
        Keys("{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{ENTER}{F9}")
        FocusIs("DataGridViewEX2")
        ' F9 on the second line copies it into the boxes; F4 then deletes it.
        Keys("{DOWN}{F9}")
        Assert.Equal({"Text_KeiyakuNo", "102", "20.00", "60,000"}, {Focused(), Text("Text_KeiyakuNo"), Text("Text_Kasituke"), Text("Text_kingaku01")})
        Keys("{F4}")
        Assert.Equal(1, Ui.Get(Function() CType(F.Controls.Find("DataGridViewEX2", True)(0), DataGridView).RowCount))
        Keys("{F12}1{ENTER}")
        Assert.Equal("001", Value("SELECT 区分け数 FROM 物件ヘッダー情報"))
        Assert.Equal("101/30.5/00000000", Units(100))
        Ui.Quit()
    End Sub

    <Fact>
    Public Sub RefusedWithoutBillingItemsOrUnitLines()
        Start()
        ' 建物 with 貸付区分 3 has no 物件項目情報: the message, and the cursor stays on 貸付区分.
        Keys("000300{ENTER}1{ENTER}3{ENTER}")
        Assert.Equal("該当物件項目情報はありません。", Ui.Answer())
        FocusIs("Text_Kasituke_Kbn")
        Keys("1{ENTER}Minami{ENTER}{ENTER}{ENTER}{ENTER}Minato{ENTER}{ENTER}2{ENTER}02{ENTER}00{ENTER}")
        ' An empty 契約№ keeps the cursor; F12 without a line is refused.
        Keys("{ENTER}")
        FocusIs("Text_KeiyakuNo")
        Keys("{F12}")
        Assert.Equal("明細行が存在しません。", Ui.Answer())
        ' A 削除日 leads straight to 確認; saving there without a line is refused the same way.
        Keys("{UP}07{ENTER}01{ENTER}15{ENTER}")
        FocusIs("Text_kaku")
        Keys("1{ENTER}")
        Assert.Equal("明細行が存在しません。", Ui.Answer())
        FocusIs("Text_KeiyakuNo")
        Assert.Equal(0L, Value("SELECT COUNT(*) FROM 物件ヘッダー情報"))
        Ui.Quit()
    End Sub

End Class
