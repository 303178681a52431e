''' <summary>
''' Rows the reports read, as the maintenance and payment jobs leave them: two properties, two tenants,
''' two contracts from April 2026 (owner's year 2026 = 令和08), their schedules and the payments made.
''' 山田 太郎 (contract 1, room 102): rent 80,000, deposit 160,000 and key money 80,000 paid in April,
''' rent paid in May, June and July unpaid. 佐藤商事 (contract 2, parking 1, opening deposit balance
''' 20,000): rent 10,000 paid in April (9,560 + 440 fee) with a 30,000 guarantee, 5,000 paid of May's
''' rent plus a 3,000 repair charge (item 11), June unpaid.
''' </summary>
Public Module ReportRows

    Public Sub Insert()
        Env.Exec("
INSERT INTO 物件ヘッダー情報 VALUES (1,1,1,'テストハイツ','てすとはいつ','テスト','1000001','東京都千代田区1-1','テストビル','00000000',1,'002','0025.500','000000051.000','00080000',2,'20260301','000000');
INSERT INTO 物件ヘッダー情報 VALUES (2,2,0,'第二駐車場','だいにちゅうしゃじょう','駐車','1000001','東京都千代田区2-2','','00000000',3,'001','0012.000','000000012.000','00010000',1,'20260301','000000');
INSERT INTO 物件デｨテール１情報 VALUES (1,1,1,102,25.5,'20280331','00000000','20260301','000000');
INSERT INTO 物件デｨテール１情報 VALUES (2,2,0,1,12,'20270331','00000000','20260301','000000');
INSERT INTO 契約者情報 VALUES (42,'山田 太郎','やまだ たろう',1,1,'03-1234-5678','090-1111-2222','1600001','東京都新宿区2-2','','山田 花子','','','山田 一郎','','','','','','','',0,'20260301','000000');
INSERT INTO 契約者情報 VALUES (43,'佐藤商事','さとうしょうじ',0,2,'03-9999-0000','','1000002','東京都港区3-3','','','','','','','','','','','','',0,'20260301','000000');
INSERT INTO 賃貸契約ヘッダー情報 VALUES (1,0,42,1,1,1,102,1,1,'20260401','20280331',1,0,'00000000','00000000',1,'00000000',0,'山田 花子','20260401','000000',0.10,0,0);
INSERT INTO 賃貸契約ヘッダー情報 VALUES (2,0,43,2,2,0,1,2,1,'20260401','20270331',1,20000,'00000000','00000000',1,'00000000',0,'','20260401','000000',0.10,0,0);
INSERT INTO 入金予定情報 VALUES (1,1,0,202604,1,42,1,1,1,102,'賃貸料',80000,1,202604,'20260405',1,1,0,80000,1,'20260405','000000',80000,0,0);
INSERT INTO 入金予定情報 VALUES (2,1,0,202604,6,42,1,1,1,102,'敷金',160000,2,202604,'20260405',1,1,0,160000,1,'20260405','000000',160000,0,0);
INSERT INTO 入金予定情報 VALUES (3,1,0,202604,8,42,1,1,1,102,'礼金',80000,4,202604,'20260405',1,1,0,80000,1,'20260405','000000',80000,0,0);
INSERT INTO 入金予定情報 VALUES (4,1,0,202605,1,42,1,1,1,102,'賃貸料',80000,1,202605,'20260507',1,1,0,80000,1,'20260507','000000',80000,0,0);
INSERT INTO 入金予定情報 VALUES (5,1,0,202606,1,42,1,1,1,102,'賃貸料',80000,1,202606,'00000000',1,1,0,0,0,'20260401','000000',80000,0,0);
INSERT INTO 入金予定情報 VALUES (6,1,0,202607,1,42,1,1,1,102,'賃貸料',80000,1,202607,'00000000',1,1,0,0,0,'20260401','000000',80000,0,0);
INSERT INTO 入金予定情報 VALUES (7,2,0,202604,1,43,2,2,0,1,'賃貸料',10000,1,202604,'20260410',1,1,0,10000,1,'20260410','000000',10000,0,0);
INSERT INTO 入金予定情報 VALUES (8,2,0,202605,1,43,2,2,0,1,'賃貸料',10000,1,202605,'20260512',1,1,0,5000,0,'20260512','000000',10000,0,0);
INSERT INTO 入金予定情報 VALUES (9,2,0,202606,1,43,2,2,0,1,'賃貸料',10000,1,202606,'00000000',1,1,0,0,0,'20260401','000000',10000,0,0);
INSERT INTO 家賃収入情報 VALUES (1,1,0,202604,'20260405',1,42,1,1,1,102,'賃貸料',1,80000,202604,1,1,0,80000,0,4110,1,0,1,0,'00000000',1,'20260405','000000');
INSERT INTO 家賃収入情報 VALUES (2,1,0,202604,'20260405',6,42,1,1,1,102,'敷金',2,160000,202604,1,1,0,160000,0,2310,4,0,1,0,'00000000',2,'20260405','000000');
INSERT INTO 家賃収入情報 VALUES (3,1,0,202604,'20260405',8,42,1,1,1,102,'礼金',4,80000,202604,1,1,0,80000,0,4120,2,0,1,0,'00000000',3,'20260405','000000');
INSERT INTO 家賃収入情報 VALUES (4,1,0,202605,'20260507',1,42,1,1,1,102,'賃貸料',1,80000,202605,1,1,0,80000,0,4110,1,0,1,0,'00000000',4,'20260507','000000');
INSERT INTO 家賃収入情報 VALUES (5,2,0,202604,'20260410',1,43,2,2,0,1,'賃貸料',1,10000,202604,1,1,0,9560,440,4110,1,0,1,0,'00000000',7,'20260410','000000');
INSERT INTO 家賃収入情報 VALUES (6,2,0,202604,'20260410',7,43,2,2,0,1,'保証金',3,30000,202604,1,1,0,30000,0,2320,4,0,1,0,'00000000',7,'20260410','000000');
INSERT INTO 家賃収入情報 VALUES (7,2,0,202605,'20260512',1,43,2,2,0,1,'賃貸料',1,10000,202605,1,1,0,5000,0,4110,1,0,1,0,'00000000',8,'20260512','000000');
INSERT INTO 家賃収入情報 VALUES (8,2,0,202605,'20260512',11,43,2,2,0,1,'修繕負担',7,3000,202605,1,1,0,3000,0,4150,3,0,1,0,'00000000',0,'20260512','000000');
")
    End Sub

    ''' <summary>
    ''' F9 on 物件コード To of a report for 令和08年04月: the property guide (000001, 000002), then F9 on its first
    ''' line. To becomes 000001, the focus goes to 印刷, and 3 + Enter writes only that property's lines.
    ''' </summary>
    Public Sub PickTheLastPropertyInTheGuide(ByVal Program As String, ByVal Sql As String, ParamArray Expected() As String)
        Env.NewDb()
        Insert()
        Ui.Start(Program)
        Dim F = Ui.WaitForm(Program & "F")
        Ui.Keys("{UP}{UP}08{ENTER}04{ENTER}{ENTER}{F9}")
        Dim Codes = Ui.Get(Function()
                               Dim G = CType(F.Controls.Find("DataGridViewEX1", True)(0), DataGridView)
                               Return String.Join("|", G.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
                           End Function)
        Assert.Equal("000001|000002", Codes)
        Ui.Keys("{F9}")
        Assert.Equal("000001", Ui.Get(Function() F.Controls.Find("Text_BukencD_T", True)(0).Text))
        Assert.Equal("Text_kaku", Focused(F))
        Ui.Keys("3{ENTER}")
        Assert.Equal(Expected, Lines(Sql))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

End Module
