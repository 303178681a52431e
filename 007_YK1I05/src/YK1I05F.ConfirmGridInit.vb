' Confirms and saves a lease period entry, then lists the lease contracts whose period ends in the
' month before the entered month, so the next one can be picked. Leaving the confirm field checks
' the input, turns the entered from and to years into four-digit dates using Kei_Seiyy, writes
' through File_INS_UP_Proc, then resets the detail area and reloads the grid. Grd_Dsp_No holds the
' grid's pick mode ("2", "3", "4" or "10"). CellClick and the F9 key read the chosen row into the
' form and clear that mode. Kei_Seiyy comes from SysCon_tbl_read, so that read must happen before
' any date is converted.
Partial Public Class YK1I05F
    Inherits Form

    '確定ボタン押下処理
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave

        ' When either flag is "ON" the leave is ignored entirely, and even the timestamp below is
        ' not rebuilt.
        If Key_Dwn_Sw = "ON" Then Exit Sub
        If Key_Up_Sw = "ON" Then Exit Sub

        ' The strings are joined as zero-padded parts: a time of 9:07:02 gives UP_TIME "090702",
        ' and the date gives an eight-character yyyyMMdd UP_YMD.
        UP_YMD = Format(UP_YMD_TIME.Year, "0000") + Format(UP_YMD_TIME.Month, "00") + Format(UP_YMD_TIME.Day, "00")
        UP_TIME = Format(UP_YMD_TIME.Hour, "00") + Format(UP_YMD_TIME.Minute, "00") + Format(UP_YMD_TIME.Second, "00")

        '確定
        If Text_kaku.Text <> "1" And Text_kaku.Text <> "" Then
            ' Only "1" confirms; any other non-empty value keeps focus here until it is corrected
            ' or cleared.
            Text_kaku.Focus()
            Exit Sub
        End If

        If Text_kaku.Text = "" Then
            ' An empty confirm field means the user left without confirming, so nothing is checked
            ' or written.
            Exit Sub
        End If

        '入力チェック
        '①	入力条件が修正の場合修正する資料の存在するコードであること
        '②	入力条件が追加の場合、追加するコードの資料が存在しないこと
        If EntChk_Proc() = False Then Exit Sub
        ' The checks run in order: the entry check first, then the from date and then the to date,
        ' and each failure stops before any write. A failed date check puts focus on the year of
        ' the failing date.
        If EntChk_YMD_From() = False Then
            Text_YY_f.Focus()
            Exit Sub
        End If
        If EntChk_YMD_To() = False Then
            Text_YY_t.Focus()
            Exit Sub
        End If
        '更新
        Dim nen As String

        ' nen is a String, so the sum is turned back into text and then parsed again by Format.
        ' For example, year text "5" with Kei_Seiyy 2018, month "4" and day "1" gives "20230401".
        nen = CInt(Text_YY_f.Text) + Kei_Seiyy
        F_Kik_YYYYMMDD = Format(CInt(nen), "0000") &
                         Format(CInt(Text_MM_f.Text), "00") &
                         Format(CInt(Text_DD_f.Text), "00")

        nen = CInt(Text_YY_t.Text) + Kei_Seiyy
        T_Kik_YYYYMMDD = Format(CInt(nen), "0000") &
                         Format(CInt(Text_MM_t.Text), "00") &
                         Format(CInt(Text_DD_t.Text), "00")

        ' If the write fails, the form is not reset, so the same entry can be confirmed again.
        If File_INS_UP_Proc() = False Then
            Text_kaku.Focus()
            Exit Sub
        End If

        ' After a good write only the detail area is cleared. The month, contract and property
        ' keys stay for the query below. Both table reads end the application if their row is
        ' missing.
        Init_Mesai_Proc()
        SysCon_tbl_read()
        Ohnar_tbl_read()

        ' The grid is emptied first so the new query's rows do not mix with an earlier list.
        If DataGridViewEX1.RowCount > 0 Then DataGridViewEX1.RowCount = 0


        Dim SQLtxt As String = ""
        Dim WRKtxt As String = ""
        Dim sagaku As String = ""
        Dim kikan_yyyymmdd As DateTime
        Dim keiyaku_yyyymmdd As String = ""

        ' Dgex1_10_SW becomes "02" only when several rows are listed; the Enter/Tab branch in
        ' KeyDown uses it to pick where focus goes.
        Dgex1_10_SW = ""

        ' Sets up the grid for the mode-10 layout, the same call made after a mode-10 pick.
        GaidoSet.Gaido_Set(DataGridViewEX1, 10)

        ' Contracts are joined to their holder by contract-holder number and to the property by
        ' lending division plus property code. Rows with no match on either join are not listed.
        ' Rows are read back later by cell positions 2, 6 and 7, so the grid layout must keep
        ' those positions.
        SQLtxt = "SELECT 物件ヘッダー情報.物件名, 賃貸契約ヘッダー情報.貸付区分, 賃貸契約ヘッダー情報.契約№, 契約者情報.氏名, 契約者情報.使用者氏名,"
        SQLtxt = SQLtxt & " 賃貸契約ヘッダー情報.契約期間FROM, 賃貸契約ヘッダー情報.契約期間TO, 賃貸契約ヘッダー情報.物件コード, 賃貸契約ヘッダー情報.契約者№, 賃貸契約ヘッダー情報.解約日,"
        SQLtxt = SQLtxt & " 賃貸契約ヘッダー情報.賃貸契約№, 賃貸契約ヘッダー情報.更新回数"

        SQLtxt = SQLtxt & " FROM (賃貸契約ヘッダー情報 INNER JOIN 契約者情報 ON 賃貸契約ヘッダー情報.契約者№ = 契約者情報.契約者№) "
        SQLtxt = SQLtxt & " INNER JOIN 物件ヘッダー情報 ON (賃貸契約ヘッダー情報.貸付区分 = 物件ヘッダー情報.貸付区分) AND (賃貸契約ヘッダー情報.物件コード = 物件ヘッダー情報.物件コード)"
        '契約期間TOが直前月であるもの

        nen = CInt(Text_KouYY.Text) + Kei_Seiyy
        ' Day 1 of the entered month minus one day is the last day of the month before it, so
        ' month length and year rollover need no table. Month 1 gives the 31st of December of the
        ' year before, and month 3 gives the 28th or 29th of February.
        kikan_yyyymmdd = New DateTime(CInt(nen), CInt(Text_KouMM.Text), 1)
        kikan_yyyymmdd = kikan_yyyymmdd.AddDays(-1)
        keiyaku_yyyymmdd = Format(kikan_yyyymmdd, "yyyyMMdd")

        ' The first six characters are yyyyMM, so sagaku is day 1 of that same month, and the two
        ' bounds cover exactly that month.
        sagaku = Mid(Format(kikan_yyyymmdd, "yyyyMMdd"), 1, 6) & "01"


        ' The bounds are compared as text, which sorts correctly only because both sides are
        ' fixed-width, zero-padded yyyyMMdd.
        SQLtxt = SQLtxt & " WHERE 賃貸契約ヘッダー情報.契約期間TO >= '" & sagaku & "' AND "
        SQLtxt = SQLtxt & " 賃貸契約ヘッダー情報.契約期間TO <= '" & keiyaku_yyyymmdd & "' "

        '賃貸契約№の解約日が0であるもの
        SQLtxt = SQLtxt & " AND 賃貸契約ヘッダー情報.解約日 = '00000000' "
        ' The update date must also be all zeros, so contracts with an update date set are left
        ' out.
        SQLtxt = SQLtxt & " AND 賃貸契約ヘッダー情報.更新日 = '00000000' "

        SQLtxt = SQLtxt & " ORDER BY 賃貸契約ヘッダー情報.物件コード,賃貸契約ヘッダー情報.貸付区分,賃貸契約ヘッダー情報.契約期間TO,賃貸契約ヘッダー情報.契約№"

        ' A single match is picked at once without showing the list. Several matches leave the
        ' grid in mode 10 for a pick. Focus still goes to the property code when the list is shown
        ' or when nothing is found.
        If GaidoSet.Tbl_Sel_Set_10(DataGridViewEX1, DB_KBN, DB_SET, SQLtxt) = True Then
            If DataGridViewEX1.RowCount = 1 Then
                ' Cell 2 fills the contract field, and cells 6 and 7 supply the keys that
                ' TinKeyHed_tbl_read uses.
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(0).Cells.Item(2).Value
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(0).Cells.Item(6).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(0).Cells.Item(7).Value

                TinKeyHed_tbl_read()

                Text_YY_f.Focus()
                DataGridViewEX1.RowCount = 0
                Exit Sub
            End If

            ' Mode 10 lets CellClick or F9 take a row. Switch "02" sends Enter or Tab back to the
            ' property code.
            Grd_Dsp_No = 10
            Dgex1_10_SW = "02"

        End If

        Text_BuKenCD.Focus()

    End Sub

    ''' <summary>
    ''' Each branch clears Grd_Dsp_No, so only one branch can run per click. Clicks on the header
    ''' (row index below 0) and clicks outside a pick mode are ignored.
    ''' </summary>
    Private Sub DataGridViewEX1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewEX1.CellClick

        Dim int_ROW As Long   '行番

        If Grd_Dsp_No = "" Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub

        int_ROW = e.RowIndex

        If Grd_Dsp_No = "2" Then
            Label_KeiyakusyaNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
            Keiyaku_tbl_read()
            Text_YY_f.Focus()
            Grd_Dsp_No = ""
        End If
        If Grd_Dsp_No = "3" Then
            Text_BuKenCD.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
            Labe_bukenNm.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(3).Value
            ' The cell text is split by position: character 1 is the lending division code, and
            ' characters 3 to 8 are its name, taken as at most six characters.
            Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value, 1, 1)
            Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value, 3, 6)

            Text_KeiYakuNo.Focus()
            Grd_Dsp_No = ""
        End If

        If Grd_Dsp_No = "4" Then
            Text_KeiYakuNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
            Text_YY_f.Focus()
            Grd_Dsp_No = ""
        End If

        If Grd_Dsp_No = "10" Then
            Text_KeiYakuNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value
            Tintai_Keiyaku_No = DataGridViewEX1.Rows(int_ROW).Cells.Item(6).Value
            Kousin_Kaisu = DataGridViewEX1.Rows(int_ROW).Cells.Item(7).Value

            TinKeyHed_tbl_read()

            Text_YY_f.Focus()
            ' The grid is set back to the mode-10 layout after the pick, as the confirm handler
            ' does before loading.
            GaidoSet.Gaido_Set(DataGridViewEX1, 10)
            Grd_Dsp_No = ""
        End If

    End Sub

    Private Sub DataGridViewEX1_Enter(sender As Object, e As EventArgs) Handles DataGridViewEX1.Enter

        If Grd_Dsp_No <> "" Then
            ' The hint only appears while a pick mode is active.
            Labe_Memo.Text = "行を選択してください。　　　Ｆ９：行選択                                  Ｅｓｃ：終了"

        End If
    End Sub

    ''' <summary>
    ''' F9 takes the current row as CellClick does, except that mode 4 moves focus to the
    ''' contract-holder number. Because each F9 branch clears the mode, the Enter/Tab block below
    ''' then does nothing. Enter or Tab keeps the mode and moves focus back to an input field.
    ''' </summary>
    Private Sub DataGridViewEX1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewEX1.KeyDown

        Dim int_ROW As Long   '行番


        If Grd_Dsp_No = "" Then Exit Sub

        If e.KeyCode = Keys.F9 Then

            int_ROW = DataGridViewEX1.CurrentCell.RowIndex

            If Grd_Dsp_No = "2" Then
                Label_KeiyakusyaNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
                Keiyaku_tbl_read()
                Text_YY_f.Focus()
                Grd_Dsp_No = ""
            End If
            If Grd_Dsp_No = "3" Then
                Text_BuKenCD.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
                Labe_bukenNm.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(3).Value
                Text_KashiKbn.Text = Mid(DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value, 1, 1)
                Labe_KasiKbnNm.Text = Mid(DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value, 3, 6)

                Text_KeiYakuNo.Focus()
                Grd_Dsp_No = ""
            End If

            If Grd_Dsp_No = "4" Then
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(0).Value
                Text_KeiYakuShyaNo.Focus()
                Grd_Dsp_No = ""
            End If

            If Grd_Dsp_No = "10" Then
                Text_KeiYakuNo.Text = DataGridViewEX1.Rows(int_ROW).Cells.Item(2).Value
                Tintai_Keiyaku_No = DataGridViewEX1.Rows(int_ROW).Cells.Item(6).Value
                Kousin_Kaisu = DataGridViewEX1.Rows(int_ROW).Cells.Item(7).Value

                TinKeyHed_tbl_read()

                Text_YY_f.Focus()
                GaidoSet.Gaido_Set(DataGridViewEX1, 10)
                Grd_Dsp_No = ""
            End If

        End If

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            If Grd_Dsp_No = "2" Then Text_KeiYakuShyaNo.Focus()
            If Grd_Dsp_No = "3" Then Text_BuKenCD.Focus()
            If Grd_Dsp_No = "4" Then Text_KeiYakuNo.Focus()
            ' In mode 10, Dgex1_10_SW decides the target field: "04" goes to the contract number,
            ' "03" to the lending division, "02" to the property code, and any other value to the
            ' month.
            If Grd_Dsp_No = "10" Then
                If Dgex1_10_SW = "04" Then
                    Text_KeiYakuNo.Focus()
                ElseIf Dgex1_10_SW = "03" Then
                    Text_KashiKbn.Focus()
                ElseIf Dgex1_10_SW = "02" Then
                    Text_BuKenCD.Focus()
                Else
                    Text_KouMM.Focus()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Clears the whole screen, including the month, contract, property and division keys that
    ''' Init_Mesai_Proc keeps. It then rereads the system and owner rows, which sets Kei_Seiyy
    ''' before any date is converted, and empties the grid.
    ''' </summary>
    Private Sub dsp_init(Optional ini_Md As Integer = 0)

        '表示項目設定

        Text_KouYY.Text = ""
        Text_KouMM.Text = ""
        Text_KeiYakuNo.Text = ""
        Label_KeiyakusyaNo.Text = ""
        Text_BuKenCD.Text = ""
        Text_KashiKbn.Text = ""

        Text_YY_f.Text = ""
        Text_MM_f.Text = ""
        Text_DD_f.Text = ""
        Text_YY_t.Text = ""
        Text_MM_t.Text = ""
        Text_DD_t.Text = ""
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
        Labe_AzukariZan.Text = ""

        ' The amount fields are greyed and disabled together, so none of them takes input after a
        ' reset.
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
        Labe_SiyouNM.Text = ""
        Labe_bukenNm.Text = ""
        Labe_KasiKbnNm.Text = ""
        Labe_Reki_f.Text = ""
        Labe_Reki_t.Text = ""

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

        Labe_KouSu.Text = ""
        Labe_ZenKikan.Text = ""

        Labe_Kin01.Text = ""
        Labe_Kin02.Text = ""
        Labe_Kin03.Text = ""
        Labe_Kin04.Text = ""
        Labe_Kin05.Text = ""
        Labe_Kin06.Text = ""
        Labe_Kin07.Text = ""
        Labe_Kin08.Text = ""
        Labe_Kin09.Text = ""
        Labe_Kin10.Text = ""

        Labe_KinZNm01.Text = ""
        Labe_KinZNm02.Text = ""
        Labe_KinZNm03.Text = ""
        Labe_KinZNm04.Text = ""
        Labe_KinZNm05.Text = ""
        Labe_KinZNm06.Text = ""
        Labe_KinZNm07.Text = ""
        Labe_KinZNm08.Text = ""
        Labe_KinZNm09.Text = ""
        Labe_KinZNm10.Text = ""

        '表読込み
        SysCon_tbl_read()

        Ohnar_tbl_read()

        If DataGridViewEX1.RowCount > 0 Then DataGridViewEX1.RowCount = 0

    End Sub

    ''' <summary>
    ''' Clears only the detail entries and their labels and shows Wareki_NM. The search keys are
    ''' left as they are, so the confirm handler can run its next query with them.
    ''' </summary>
    Private Sub Init_Mesai_Proc()

        Labe_Reki.Text = Wareki_NM
        Label_KeiyakusyaNo.Text = ""
        Text_YY_f.Text = ""
        Text_MM_f.Text = ""
        Text_DD_f.Text = ""
        Text_YY_t.Text = ""
        Text_MM_t.Text = ""
        Text_DD_t.Text = ""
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
        Labe_AzukariZan.Text = ""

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
        Labe_SiyouNM.Text = ""
        Labe_bukenNm.Text = ""
        Labe_KasiKbnNm.Text = ""
        Labe_Reki_f.Text = ""
        Labe_Reki_t.Text = ""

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

        Labe_KouSu.Text = ""
        Labe_ZenKikan.Text = ""

        Labe_Kin01.Text = ""
        Labe_Kin02.Text = ""
        Labe_Kin03.Text = ""
        Labe_Kin04.Text = ""
        Labe_Kin05.Text = ""
        Labe_Kin06.Text = ""
        Labe_Kin07.Text = ""
        Labe_Kin08.Text = ""
        Labe_Kin09.Text = ""
        Labe_Kin10.Text = ""

        Labe_KinZNm01.Text = ""
        Labe_KinZNm02.Text = ""
        Labe_KinZNm03.Text = ""
        Labe_KinZNm04.Text = ""
        Labe_KinZNm05.Text = ""
        Labe_KinZNm06.Text = ""
        Labe_KinZNm07.Text = ""
        Labe_KinZNm08.Text = ""
        Labe_KinZNm09.Text = ""
        Labe_KinZNm10.Text = ""

    End Sub


    Private Sub Ohnar_tbl_read()

        Dim sqlTxt As String
        Dim i As Integer

        sqlTxt = "SELECT * FROM オーナー基本情報 WHERE ＫＥＹ = 1"

        ' The read returns an array whose last element is "EOF" or "ERR" when the row is missing
        ' or the read fails. Only that last element is checked.
        Ohnar_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sqlTxt, "オーナー基本情報", "オーナー基本情報は存在しません。")

        i = Ohnar_r.Length - 1
        If Ohnar_r(i) = "EOF" Or Ohnar_r(i) = "ERR" Then

            ' Without the owner row the application is closed.
            Application.Exit()
            Exit Sub

        End If

    End Sub

    Private Sub SysCon_tbl_read()

        Dim sqlTxt As String
        Dim i As Integer

        sqlTxt = "SELECT * FROM システムコントロール情報 WHERE ＫＥＹ = 1"
        SysCon_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sqlTxt, "システムコントロール情報", "システムコントロール情報は存在しません。")

        i = SysCon_r.Length - 1
        If SysCon_r(i) <> "EOF" And SysCon_r(i) <> "ERR" Then
            ' Element 17 is shown beside both the from and the to dates. Element 18 becomes
            ' Kei_Seiyy, the number added to each entered year to give a four-digit year.
            Labe_Reki_f.Text = SysCon_r(17)
            Labe_Reki_t.Text = SysCon_r(17)
            Kei_Seiyy = SysCon_r(18)
        Else
            ' A missing system row also closes the application, as the owner read does.
            Application.Exit()
            Exit Sub
        End If


    End Sub

    Private Sub BukenHed_tbl_read()

        Dim sqlTxt As String = ""
        Dim Tin_HedRr As String() = Nothing
        Dim i As Integer

        If Text_KashiKbn.Text <> "" Then
            ' Val turns the field text into a number, so text that is not numeric is searched as
            ' 0. Nothing is read when the lending division is empty.
            sqlTxt = "SELECT * FROM 物件ヘッダー情報 WHERE 物件コード = " & Val(Text_BuKenCD.Text) & " AND "
            sqlTxt = sqlTxt & "貸付区分 = " & Val(Text_KashiKbn.Text)
        Else
            Exit Sub
        End If
        Tin_HedRr = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sqlTxt, "物件ヘッダー情報", "物件ヘッダー情報は存在しません。")

        i = Tin_HedRr.Length - 1
        If Tin_HedRr(i) <> "EOF" And Tin_HedRr(i) <> "ERR" Then

            Labe_bukenNm.Text = Tin_HedRr(3)
            SV_KeiYaku_yy = Tin_HedRr(15)

            If Tin_HedRr(1) = 1 And Tin_HedRr(2) = 1 Then
                Labe_KasiKbnNm.Text = "部　屋"
            ElseIf Tin_HedRr(1) = 1 And Tin_HedRr(2) = 2 Then
                Labe_KasiKbnNm.Text = "駐車場"
            ElseIf Tin_HedRr(1) = 2 Then
                Labe_KasiKbnNm.Text = "駐車場"
            ElseIf Tin_HedRr(1) = 3 Then
                Labe_KasiKbnNm.Text = "土　地"
            Else
                Labe_KasiKbnNm.Text = ""
            End If

        Else

            ' When the property is not found, the contract field and the holder labels are cleared
            ' too, so no contract stays tied to a missing property.
            Labe_bukenNm.Text = ""
            Labe_KasiKbnNm.Text = ""
            Labe_Name.Text = ""
            Labe_SiyouNM.Text = ""
            Text_KeiYakuNo.Text = ""
            Label_KeiyakusyaNo.Text = ""

        End If

    End Sub

    Private Sub Keiyaku_tbl_read()

        Dim sqlTxt As String = ""
        Dim Keiyaku_r As String() = Nothing
        Dim i As Integer

        ' The holder number shown in the label is the key, so this read depends on a grid pick or
        ' other code having set that label first.
        sqlTxt = "SELECT * FROM 契約者情報 WHERE 契約者№ = " & Val(Label_KeiyakusyaNo.Text)
        Keiyaku_r = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, sqlTxt, "契約者情報", "契約者情報は存在しません。")

        i = Keiyaku_r.Length - 1
        If Keiyaku_r(i) <> "EOF" And Keiyaku_r(i) <> "ERR" Then

            ' Field 1 fills the holder name and field 10 fills the user name.
            Labe_Name.Text = Keiyaku_r(1)
            Labe_SiyouNM.Text = Keiyaku_r(10)

        Else

            Labe_Name.Text = ""
            Labe_SiyouNM.Text = ""
            ' When the holder is not found, both names are blanked and focus goes back to the
            ' holder number entry.
            Text_KeiYakuShyaNo.Focus()

        End If

    End Sub

End Class
