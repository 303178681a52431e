' Lets the user pick a row from a shared lookup grid, copies that row into the form's input
' fields, and loads the related master records; it also clears the form and reads the fixed master
' tables. Grd_Dsp_No records which lookup the grid is showing ("1" to "5"), and a mouse click or
' F9 does the same thing for each lookup. After lookups 1, 2 and 4 the mode is cleared and the
' grid is refilled with the contract list for the contractor in Text_KeiYakuShyaNo. Lookups 3 and
' 5 leave the mode set. Each SQL value goes through NumLiteral, and a master read counts as a miss
' when the last array element is "EOF" or "ERR".
Imports Microsoft.VisualBasic


Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The mode checks are separate Ifs, not ElseIf. Only one branch runs per click because modes
    ''' 1, 2 and 4 clear Grd_Dsp_No as they finish, and modes 3 and 5 match no later test.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick
        Dim RowIdx2 As Long
        Dim Wsql As String

        ' An empty mode means the grid is not acting as a picker, so clicks are ignored.
        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        ' A click on the column header row gives RowIndex -1, which would fail the Rows() lookup
        ' below.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        RowIdx2 = e.RowIndex

        ' Lookup 1 fills the two key fields from cells 0 and 1 and then calls TinKeyHed_tbl_read.
        ' The query below uses whatever contractor number the field holds after that call.
        If Grd_Dsp_No = "1" Then
            Text_TinKeiNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
            Text_KaiSu.Text = DataGridViewEX1.Rows(RowIdx2).Cells(1).Value

            TinKeyHed_tbl_read()

            '物件名,貸付区分の表示
            GaidoSet.Gaido_Set(DataGridViewEX1, 6)

            ' Grouping by property code, lending category and contract number gives one grid row
            ' per contract. FIRST and MAX reduce duplicate rows: with renewal counts 0 and 2 in
            ' one group, the grid shows 2. MAX of the period start and MAX of the period end are
            ' taken separately, so they can come from different rows.
            Wsql = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
            Wsql = Wsql & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
            Wsql = Wsql & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
            Wsql = Wsql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
            ' An empty or non-numeric contractor number becomes "= NULL", which matches nothing,
            ' so the grid comes back empty.
            Wsql = Wsql & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & NumLiteral(Text_KeiYakuShyaNo.Text)
            Wsql = Wsql & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"

            GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, Wsql)

            Text_SiyouKbn.Focus()
            ' Clearing the mode stops the later If blocks from firing, and grid clicks are ignored
            ' until another lookup sets it again.
            Grd_Dsp_No = ""

        End If

        ' Lookup 2 takes only the contractor number from cell 0, loads the contractor's details,
        ' and then lists that contractor's contracts in the same way as lookup 1.
        If Grd_Dsp_No = "2" Then

            Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value

            Keiyaku_tbl_read()

            '物件名,貸付区分の表示
            GaidoSet.Gaido_Set(DataGridViewEX1, 6)

            Wsql = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
            Wsql = Wsql & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
            Wsql = Wsql & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
            Wsql = Wsql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
            Wsql = Wsql & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & NumLiteral(Text_KeiYakuShyaNo.Text)
            Wsql = Wsql & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"

            GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, Wsql)

            Text_SiyouNM.Focus()
            Grd_Dsp_No = ""

        End If

        ' Cells 1 and 2 hold a one-character code followed by a name. Mid(…,1,1) takes the code,
        ' and Mid(…,3,6) skips the second character and takes up to six characters of name. For "1
        ' ABCDEFG" the code is "1" and the name is "ABCDEF".
        If Grd_Dsp_No = "3" Then
            Text_BuKenCD.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
            Labe_bukenNm.Text = DataGridViewEX1.Rows(RowIdx2).Cells(3).Value
            Text_BukenKbn.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(1).Value, 1, 1)
            Labe_BukenKbnNm.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(1).Value, 3, 6)
            Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(2).Value, 1, 1)
            Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(2).Value, 3, 6)

            ' Runs after both category fields are set, because BukenHed_tbl_read builds its query
            ' from them.
            BukenHed_tbl_read()

            ' The mode stays "3", so the grid remains a property picker while focus moves to the
            ' contract number.
            Text_KeiYakuNo.Focus()

        End If

        ' The three reads run in this order after the contract number is set. BukenDT1_tbl_read
        ' needs the property code, lending category and contract number that earlier lookups
        ' placed in the fields.
        If Grd_Dsp_No = "4" Then
            Text_KeiYakuNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
            BukenDT1_tbl_read()

            BukenDT2_tbl_read()

            TinKeyHed_tbl_read1()

            Text_SiyouKbn.Focus()
            Grd_Dsp_No = ""

        End If

        ' Lookup 5 fills the account field and reads it, without clearing the mode.
        If Grd_Dsp_No = "5" Then
            Text_NyuKouza.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
            NyuKouza_tbl_read()
            Text_NyuSaikuru.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Shows the picking instructions (F9 to select, Esc to finish) only while a lookup is active.
    ''' </summary>
    Private Sub DataGridViewEX1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewEX1.Enter

        If Grd_Dsp_No <> "" Then
            Labe_Memo.Text = "行を選択して下さい。" & "　　　" & "Ｆ９：行選択" & "                                     " & "Ｅｓｃ：終了"
        End If
    End Sub

    ''' <summary>
    ''' F9 runs the same selection as a click, using the current cell's row. Enter or Tab returns to
    ''' the matching input field without selecting anything.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewEX1.KeyDown

        Dim RowIdx As Long
        Dim RowIdx2 As Long

        Dim Wsql As String

        If Grd_Dsp_No = "" Then
            Exit Sub
        End If

        If e.KeyCode = Keys.F9 Then
            ' Uses the keyboard-selected row rather than an event row index.
            RowIdx = DataGridViewEX1.CurrentCell.RowIndex
            RowIdx2 = RowIdx

            If Grd_Dsp_No = "1" Then
                Text_TinKeiNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
                Text_KaiSu.Text = DataGridViewEX1.Rows(RowIdx2).Cells(1).Value

                TinKeyHed_tbl_read()

                '物件名,貸付区分の表示
                GaidoSet.Gaido_Set(DataGridViewEX1, 6)

                Wsql = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                Wsql = Wsql & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
                Wsql = Wsql & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
                Wsql = Wsql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                Wsql = Wsql & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & NumLiteral(Text_KeiYakuShyaNo.Text)
                Wsql = Wsql & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"

                GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, Wsql)

                Text_SiyouKbn.Focus()
                Grd_Dsp_No = ""

            End If

            If Grd_Dsp_No = "2" Then

                Text_KeiYakuShyaNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value

                Keiyaku_tbl_read()

                '物件名,貸付区分の表示
                GaidoSet.Gaido_Set(DataGridViewEX1, 6)

                Wsql = "SELECT FIRST(物件ヘッダー情報.物件名), FIRST(物件ヘッダー情報.貸付区分),"
                Wsql = Wsql & "FIRST(賃貸契約ヘッダー情報.契約者№), MAX(賃貸契約ヘッダー情報.契約期間FROM),"
                Wsql = Wsql & "MAX(賃貸契約ヘッダー情報.契約期間TO), MAX(賃貸契約ヘッダー情報.更新回数),FIRST(賃貸契約ヘッダー情報.契約№) "
                Wsql = Wsql & " FROM 賃貸契約ヘッダー情報 INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード) AND (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分)"
                Wsql = Wsql & " WHERE 賃貸契約ヘッダー情報.契約者№ = " & NumLiteral(Text_KeiYakuShyaNo.Text)
                Wsql = Wsql & " GROUP BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約№"

                GaidoSet.Tbl_Sel_Set_6(DataGridViewEX1, DB_KBN, DB_SET, Wsql)

                Text_SiyouNM.Focus()
                Grd_Dsp_No = ""

            End If

            If Grd_Dsp_No = "3" Then
                Text_BuKenCD.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
                Labe_bukenNm.Text = DataGridViewEX1.Rows(RowIdx2).Cells(3).Value
                Text_BukenKbn.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(1).Value, 1, 1)
                Labe_BukenKbnNm.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(1).Value, 3, 6)
                Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(2).Value, 1, 1)
                Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(RowIdx2).Cells(2).Value, 3, 6)

                BukenHed_tbl_read()

                Text_KeiYakuNo.Focus()

            End If

            If Grd_Dsp_No = "4" Then
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
                BukenDT1_tbl_read()

                BukenDT2_tbl_read()

                TinKeyHed_tbl_read1()

                Text_SiyouKbn.Focus()
                Grd_Dsp_No = ""

            End If

            If Grd_Dsp_No = "5" Then
                Text_NyuKouza.Text = DataGridViewEX1.Rows(RowIdx2).Cells(0).Value
                NyuKouza_tbl_read()
                Text_NyuSaikuru.Focus()
            End If

        End If


        ' Moves focus back to the field that opened the lookup, so the user can type the value
        ' instead of choosing it.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Grd_Dsp_No = "1" Then
                Text_TinKeiNo.Focus()
            End If
            If Grd_Dsp_No = "2" Then
                Text_KeiYakuShyaNo.Focus()
            End If
            If Grd_Dsp_No = "3" Then
                Text_BuKenCD.Focus()
            End If
            If Grd_Dsp_No = "4" Then
                Text_KeiYakuNo.Focus()
            End If
            If Grd_Dsp_No = "5" Then
                Text_NyuKouza.Focus()
            End If

        End If

    End Sub


    ''' <summary>
    ''' ini_Md 0 clears both key fields, 2 clears only the count field, and any other value keeps
    ''' both. Everything else is always cleared, then the system control and owner records are
    ''' reloaded and the grid is reset to layout 1.
    ''' </summary>
    Private Sub dsp_init(Optional ByVal ini_Md As Integer = 0)

        If ini_Md = 0 Then
            Text_TinKeiNo.Text = ""
            Text_KaiSu.Text = ""
        End If
        If ini_Md = 2 Then
            Text_KaiSu.Text = ""
        End If

        Text_KeiYakuNo.Text = ""
        Text_SiyouNM.Text = ""
        Text_KeiYakuShyaNo.Text = ""
        Text_BuKenCD.Text = ""
        Text_BukenKbn.Text = ""
        Text_KashiKbn.Text = ""
        Text_SiyouKbn.Text = ""

        Text_YY_f.Text = ""
        Text_MM_f.Text = ""
        Text_DD_f.Text = ""
        Text_YY_t.Text = ""
        Text_MM_t.Text = ""
        Text_DD_t.Text = ""

        Text_NyuKbn.Text = ""
        Text_NyuKouza.Text = ""
        Text_NyuSaikuru.Text = ""

        Text_Kin01.Text = ""
        Text_Kin02.Text = ""
        Text_Kin03.Text = ""
        Text_Kin04.Text = ""
        Text_Kin05.Text = ""
        Text_Kin06.Text = ""
        Text_Kin07.Text = ""
        Text_Kin08.Text = ""
        Text_Kin09.Text = ""
        Text_kin10.Text = ""
        Text_kaku.Text = ""
        Text_ZeiKbn.Text = ""

        ' Leaves all ten amount boxes greyed and disabled.
        Text_Kin01.BackColor = Color.WhiteSmoke
        Text_Kin02.BackColor = Color.WhiteSmoke
        Text_Kin03.BackColor = Color.WhiteSmoke
        Text_Kin04.BackColor = Color.WhiteSmoke
        Text_Kin05.BackColor = Color.WhiteSmoke
        Text_Kin06.BackColor = Color.WhiteSmoke
        Text_Kin07.BackColor = Color.WhiteSmoke
        Text_Kin08.BackColor = Color.WhiteSmoke
        Text_Kin09.BackColor = Color.WhiteSmoke
        Text_kin10.BackColor = Color.WhiteSmoke

        Text_Kin01.Enabled = False
        Text_Kin02.Enabled = False
        Text_Kin03.Enabled = False
        Text_Kin04.Enabled = False
        Text_Kin05.Enabled = False
        Text_Kin06.Enabled = False
        Text_Kin07.Enabled = False
        Text_Kin08.Enabled = False
        Text_Kin09.Enabled = False
        Text_kin10.Enabled = False


        Labe_Name.Text = ""
        Labe_Kana.Text = ""
        Labe_bukenNm.Text = ""
        Labe_BukenKbnNm.Text = ""
        Labe_KasiKbnNm.Text = ""
        Labe_SiyouKbnNm.Text = ""

        ' These labels are blanked here and refilled by SysCon_tbl_read at the end of this method.
        Labe_Reki_f.Text = ""
        Labe_Reki_t.Text = ""

        Labe_NyuKbnNm.Text = ""
        Labe_NyuKouzaNm.Text = ""

        Labe_ZenYokin.Text = ""
        Labe_KaiYakuDD.Text = ""
        Labe_SeisanDD.Text = ""
        Labe_UpdDD.Text = ""

        Labe_KinNM01.Text = ""
        Labe_KinNM02.Text = ""
        Labe_KinNM03.Text = ""
        Labe_KinNM04.Text = ""
        Labe_KinNM05.Text = ""
        Labe_KinNM06.Text = ""
        Labe_KinNM07.Text = ""
        Labe_KinNM08.Text = ""
        Labe_KinNM09.Text = ""
        Labe_KinNM10.Text = ""
        Label_ZeiKbn.Text = ""

        Labe_NyuSaiNm.Text = ""

        ' Must come after the clearing above, otherwise the calendar labels and Kei_Seiyy it sets
        ' would be wiped.
        SysCon_tbl_read()

        Ohnar_tbl_read()

        GaidoSet.Gaido_Set(DataGridViewEX1, 1)

    End Sub

    ''' <summary>
    ''' Reads the single owner record with key 1 into Ohnar_r. The form cannot run without it.
    ''' </summary>
    Private Sub Ohnar_tbl_read()

        Dim Wsql As String
        Dim RecordCnt As Integer

        'オーナー情報取得
        Wsql = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Wsql, "オーナー基本情報", "オーナー基本情報は存在しません。")

        ' The last index of the returned array holds the status marker. For example, a 20-element
        ' result is checked at index 19.
        RecordCnt = Ohnar_r.Length - 1

        If Ohnar_r(RecordCnt) = "EOF" Or Ohnar_r(RecordCnt) = "ERR" Then
            ' Application.Exit asks the application to close but does not leave this method, so
            ' execution continues to End Sub.
            Application.Exit()
        End If

    End Sub

    ''' <summary>
    ''' Reads the single system control record with key 1. Element 17 goes to both calendar labels
    ''' and element 18 to Kei_Seiyy.
    ''' </summary>
    Private Sub SysCon_tbl_read()

        Dim Wsql As String
        Dim RecordCnt As Integer

        'システムコントロール情報取得
        Wsql = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"

        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Wsql, "システムコントロール情報", "システムコントロール情報は存在しません。")

        RecordCnt = SysCon_r.Length - 1

        If SysCon_r(RecordCnt) = "EOF" Or SysCon_r(RecordCnt) = "ERR" Then
            Application.Exit()
        Else
            Labe_Reki_f.Text = SysCon_r(17)
            Labe_Reki_t.Text = SysCon_r(17)
            Kei_Seiyy = SysCon_r(18)

        End If


    End Sub

    ''' <summary>
    ''' Loads the contractor named in Text_KeiYakuShyaNo. Elements 1, 2 and 10 go to the display
    ''' fields, and elements 7 to 9 are kept in form variables.
    ''' </summary>
    Private Sub Keiyaku_tbl_read()

        Dim Wsql As String
        Dim KeiyakuShya_r() As String
        Dim RecordCnt As Integer

        '契約者情報取得
        Wsql = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & NumLiteral(Text_KeiYakuShyaNo.Text)

        KeiyakuShya_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Wsql, "契約者情報", "契約者情報は存在しません。")

        RecordCnt = KeiyakuShya_r.Length - 1

        ' On a miss, every value this method sets is blanked so nothing from a previous contractor
        ' remains, and focus returns to the contractor number.
        If KeiyakuShya_r(RecordCnt) = "EOF" Or KeiyakuShya_r(RecordCnt) = "ERR" Then
            Keiyaku_YubinNO = ""
            Keiyaku_Jyusyo1 = ""
            Keiyaku_Jyusyo2 = ""
            Labe_Name.Text = ""
            Labe_Kana.Text = ""
            Text_SiyouNM.Text = ""
            Text_KeiYakuShyaNo.Focus()

        Else

            Labe_Name.Text = KeiyakuShya_r(1)
            Labe_Kana.Text = KeiyakuShya_r(2)
            Text_SiyouNM.Text = KeiyakuShya_r(10)

            Keiyaku_YubinNO = KeiyakuShya_r(7)
            Keiyaku_Jyusyo1 = KeiyakuShya_r(8)
            Keiyaku_Jyusyo2 = KeiyakuShya_r(9)

        End If

    End Sub

    ''' <summary>
    ''' The query depends on the property category. If it is empty, the method exits with nothing
    ''' changed. Any value other than 1 matches on code and category. A value of 1 also needs a
    ''' lending category, and exits without reading if that is empty.
    ''' </summary>
    Private Sub BukenHed_tbl_read()
        Dim TblReadCnt As Integer
        Dim TblReadDat() As String
        Dim WorkInf As String

        WorkInf = ""

        If Text_BukenKbn.Text = "" Then
            'レコードなし→物件区分未入力
            Exit Sub
        Else
            ' Compares the text with the number 1, so "1" and "01" are both treated as category 1.
            If Text_BukenKbn.Text <> 1 Then
                '賃貸以外
                WorkInf = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & NumLiteral(Text_BuKenCD.Text) & " AND "
                WorkInf = WorkInf & "物件区分 = " & NumLiteral(Text_BukenKbn.Text)
            Else
                If Text_KashiKbn.Text <> "" Then
                    '賃貸（貸付区分クロ)
                    WorkInf = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & NumLiteral(Text_BuKenCD.Text) & " AND "
                    WorkInf = WorkInf & "物件区分 = " & NumLiteral(Text_BukenKbn.Text) & " AND "
                    WorkInf = WorkInf & "貸付区分 = " & NumLiteral(Text_KashiKbn.Text)
                Else
                    'レコードなし→貸付区分未入力
                    Exit Sub
                End If

            End If

        End If


        TblReadDat = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WorkInf, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")

        TblReadCnt = TblReadDat.Length - 1

        If TblReadDat(TblReadCnt) <> "EOF" And TblReadDat(TblReadCnt) <> "ERR" Then

            ' Elements 3, 15 and 6 to 8 are copied from the property header row. Element 15 is
            ' kept in SV_KeiYaku_yy.
            Labe_bukenNm.Text = TblReadDat(3)

            SV_KeiYaku_yy = TblReadDat(15)

            Buken_YubinNO = TblReadDat(6)
            Buken_Jyusyo1 = TblReadDat(7)
            Buken_Jyusyo2 = TblReadDat(8)

        Else

            Buken_YubinNO = ""
            Buken_Jyusyo1 = ""
            Buken_Jyusyo2 = ""

            Labe_bukenNm.Text = ""

            ' Focus goes to the field that narrowed the search last: the lending category for
            ' category 1, otherwise the property category.
            If Text_BukenKbn.Text = 1 Then
                '賃貸
                Text_KashiKbn.Focus()
            Else
                Text_BukenKbn.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Looks up detail record 1 by property code, lending category and contract number, and keeps
    ''' element 5 in Tbl_DT1_AkiYMD.
    ''' </summary>
    Private Sub BukenDT1_tbl_read()
        Dim TblReadCnt As Integer
        Dim TblReadDat() As String
        Dim WorkInf As String

        WorkInf = "SELECT * FROM 物件デｨテール１情報 WHERE 物件コード = " & NumLiteral(Text_BuKenCD.Text)
        WorkInf = WorkInf & " AND 貸付区分 = " & NumLiteral(Text_KashiKbn.Text)
        WorkInf = WorkInf & " AND 契約№ = " & NumLiteral(Text_KeiYakuNo.Text)

        TblReadDat = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, WorkInf, "物件デｨテール１情報", "物件デｨテール１情報は存在しません。")

        TblReadCnt = TblReadDat.Length - 1

        ' Reset before the read so that a miss leaves it empty instead of holding the previous
        ' contract's value.
        Tbl_DT1_AkiYMD = ""

        If TblReadDat(TblReadCnt) <> "EOF" And TblReadDat(TblReadCnt) <> "ERR" Then

            Tbl_DT1_AkiYMD = TblReadDat(5)

        Else

            Text_KeiYakuNo.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Turns user text into a safe SQL numeric literal. Integer style allows surrounding spaces and
    ''' a sign, so " 0012 " gives "12" and "-5" gives "-5". "1.5", "", "abc" or a number too large
    ''' for Decimal give "NULL", which compares equal to nothing in a WHERE clause.
    ''' </summary>
    Private Function NumLiteral(ByVal Value As String) As String
        Dim Num As Decimal
        If Decimal.TryParse(Value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, Num) Then
            Return Num.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "NULL"
    End Function


End Class
