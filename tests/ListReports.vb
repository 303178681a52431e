Imports System.Reflection

''' <summary>
''' For the tests of the lists YK1P01–YK1P06: the rows they read, as the maintenance jobs leave them (two
''' properties, テストハイツ with rooms 101 and 102 and 第二駐車場 with space 1; two tenants; 山田 太郎 renting
''' 102 and 佐藤商事 renting 101 from April 2024, 佐藤商事's contract cancelled at the end of June 2024),
''' the work-table rows read back as text, and what a form handed to the Crystal Reports stand-in.
''' </summary>
Public Module ListReports

    Public Sub Insert()
        Env.Exec("
INSERT INTO 物件ヘッダー情報 VALUES (1,1,1,'テストハイツ','てすとはいつ','テスト','1000001','東京都千代田区1-1','テストビル','00000000',1,'002','0025.500','000000051.000','00080000',2,'20240101','000000');
INSERT INTO 物件ヘッダー情報 VALUES (2,2,0,'第二駐車場','だいにちゅうしゃじょう','駐車','1000001','東京都千代田区2-2','','00000000',3,'001','0012.000','000000012.000','00010000',1,'20240101','000000');
INSERT INTO 物件デｨテール１情報 VALUES (1,1,1,101,25.5,'20240331','00000000','20240101','000000');
INSERT INTO 物件デｨテール１情報 VALUES (1,1,1,102,25.5,'20991231','00000000','20240101','000000');
INSERT INTO 物件デｨテール１情報 VALUES (2,2,0,1,12,'20240131','00000000','20240101','000000');
INSERT INTO 物件デｨテール２情報 VALUES (1,1,1,101,1,1,'賃貸料',80000,1,1,1,'00000000','20240101','000000');
INSERT INTO 物件デｨテール２情報 VALUES (1,1,1,101,2,6,'敷金',160000,1,0,0,'00000000','20240101','000000');
INSERT INTO 物件デｨテール２情報 VALUES (1,1,1,102,1,1,'賃貸料',82000,1,1,1,'00000000','20240101','000000');
INSERT INTO 物件デｨテール２情報 VALUES (1,1,1,102,2,6,'敷金',164000,1,0,0,'00000000','20240101','000000');
INSERT INTO 契約者情報 VALUES (42,'山田 太郎','やまだ たろう',1,1,'03-1234-5678','090-1111-2222','1600001','東京都新宿区2-2','','山田 花子','','','山田 一郎','','','','','','','',0,'20240101','000000');
INSERT INTO 契約者情報 VALUES (43,'佐藤商事','さとうしょうじ',0,2,'03-9999-0000','','1600002','東京都新宿区3-3','','','','','','','','','','','','',0,'20240101','000000');
INSERT INTO 賃貸契約ヘッダー情報 VALUES (1,0,42,1,1,1,102,1,1,'20240401','20260331',1,0,'00000000','00000000',1,'00000000',0,'山田 花子','20240401','000000',0.10,1,5);
INSERT INTO 賃貸契約ヘッダー情報 VALUES (2,0,43,1,1,1,101,1,1,'20240401','20260331',1,0,'20240630','00000000',1,'00000000',0,'','20240401','000000',0.10,1,5);
")
    End Sub



    ''' <summary>What the report should be handed: CRYREP + file, RPT_DB and ODBC_NM as log-on, then name=value parameters.</summary>
    Public Function Report(ByVal Rpt As String, ParamArray Params() As String) As String
        Dim Ini = File.ReadAllLines(Path.Combine(Env.Folder, "COMMON.INI")).ToDictionary(Function(l) l.Split("%"c)(0), Function(l) l.Substring(l.IndexOf("%"c) + 1))
        Return String.Join("|", {Ini("CRYREP") & Rpt, Ini("RPT_DB"), Ini("ODBC_NM")}.Concat(Params))
    End Function

    ''' <summary>The report the form's viewer shows (preview) in the form Report gives; Nothing while none.</summary>
    Public Function Shown(ByVal F As Form) As String
        Return Ui.Get(Function()
                          Dim Viewer As Object = F.Controls.Find("CrystalReportViewer1", True)(0)
                          Dim Doc As Object = Viewer.ReportSource
                          If Doc Is Nothing Then Return Nothing
                          Dim T As Type = Doc.GetType()
                          Do While T.GetField("mFileName", BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
                              T = T.BaseType
                          Loop
                          Dim Ci As Object = Doc.Database.Tables(0).LogOnInfo.ConnectionInfo
                          Dim Parts As New List(Of String) From {CStr(T.GetField("mFileName", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Doc)), CStr(Ci.DatabaseName), CStr(Ci.ServerName)}
                          Dim Params = CType(T.GetField("mParameterValues", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Doc), Dictionary(Of String, Object))
                          Parts.AddRange(Params.Select(Function(p) p.Key & "=" & CStr(p.Value)))
                          Return String.Join("|", Parts)
                      End Function)
    End Function

    ''' <summary>The name of the focused control of the form.</summary>
    Public Function Focused(ByVal F As Form) As String
        Return Ui.Get(Function() F.ActiveControl?.Name)
    End Function

End Module
