' Loads and saves one rental contract's monthly rent-income breakdown (data kind 8 rows of 家賃収入情報)
' on this form. YatinSyunyu_tbl_read fills the amount boxes Text_Kin01 to Text_kin10 from stored
' rows. File_UPD_UP_Proc writes the boxes back as fresh rows. Both map a box to an item code by
' its slot index in the shared KIN_NM_CD array, and both key on the contract number and renewal
' count boxes. The year box holds a year offset by Kei_Seiyy: reading subtracts it and saving adds
' it back. EntChk_Proc checks that the key boxes are filled and is meant to run before saving.
Partial Public Class YK1M08F
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every kind 8 income row for the contract and renewal on screen. Each row's amount goes
    ''' into the box whose slot code matches the row's item code, and the running total goes into
    ''' Label_Syunyu_Goukei. Rows whose item code is not in KIN_NM_CD are neither shown nor counted.
    ''' </summary>
    Private Sub YatinSyunyu_tbl_read()
        Dim Daicho_SQL As String
        Dim SndDat() As String
        Dim Loop_Max As Integer
        Dim LoopCount As Integer
        Dim Sy_SYuu_Goukei As Integer

        '************家賃収入情報から月の家賃収入を抽出*************
        Daicho_SQL = "SELECT * FROM 家賃収入情報 "
        ' Val turns the box text into a number, taking its leading digits, so the keys are written
        ' into the SQL unquoted.
        Daicho_SQL = Daicho_SQL & " WHERE 賃貸契約№ = " & Val(Me.Text_TinKeiNo.Text) & " AND "
        Daicho_SQL = Daicho_SQL & " 更新回数 = " & Val(Me.Text_KaiSu.Text) & " AND "
        Daicho_SQL = Daicho_SQL & " データ区分 = 8"

        'ＤＢデータキー＋データ部取得
        SndDat = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Daicho_SQL, "家賃収入情報")

        ' The read helpers mark the end or a failure by putting "EOF" or "ERR" in the last array
        ' element. Loop_Max is taken from the open call's result and is reused for every later
        ' read.
        Loop_Max = SndDat.Length - 1

        If SndDat(Loop_Max) <> "EOF" And SndDat(Loop_Max) <> "ERR" Then

            While (SndDat(Loop_Max) <> "EOF") And _
                (SndDat(Loop_Max) <> "ERR")

                ' Each pass fetches the next record before processing it. The same sentinel test
                ' just below ends the loop once no record is left.
                SndDat = MltRead.DbIndxMltReadFuc(DB_KBN)               '変数クラスのreadFUNCTION

                If SndDat(Loop_Max) = "EOF" Or SndDat(Loop_Max) = "ERR" Then
                    Exit While
                End If

                LoopCount = 0

                ' The scan goes through KIN_NM_CD in slot order and stops at the first empty code,
                ' because the filled slots are contiguous.
                While (LoopCount <= 10)

                    If KIN_NM_CD(LoopCount) = "" Then
                        Exit While
                    End If

                    ' SndDat(5) is compared with the slot's code. On a match, SndDat(18) is shown
                    ' with thousands separators, so 150000 becomes "150,000".
                    If KIN_NM_CD(LoopCount) = SndDat(5) Then

                        ' Only the slot 0 row sets the date boxes. SndDat(4) is read as yyyyMMdd:
                        ' the first four characters minus Kei_Seiyy give the year box, characters
                        ' 5–6 the month and 7–8 the day.
                        If LoopCount = 0 Then
                            Me.Text_Kin01.Text = Format(CInt(SndDat(18)), "#,##0")
                            '入金予定年月度／年
                            Me.Text_YY.Text = Format(CInt(CDbl(Mid(SndDat(4), 1, 4)) - Kei_Seiyy), "00")

                            '入金予定年月度／月
                            Me.Text_MM.Text = Format(CInt(Mid(SndDat(4), 5, 2)), "00")

                            '入金予定年月度／日
                            Me.Text_DD.Text = Format(CInt(Mid(SndDat(4), 7, 2)), "00")
                            '年号
                            Me.Label_Wareki.Text = Wareki_NM
                        End If
                        If LoopCount = 1 Then
                            Me.Text_Kin02.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 2 Then
                            Me.Text_Kin03.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 3 Then
                            Me.Text_Kin04.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 4 Then
                            Me.Text_Kin05.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 5 Then
                            Me.Text_Kin06.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 6 Then
                            Me.Text_Kin07.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 7 Then
                            Me.Text_Kin08.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 8 Then
                            Me.Text_Kin09.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If
                        If LoopCount = 9 Then
                            Me.Text_kin10.Text = Format(CInt(SndDat(18)), "#,##0")
                        End If

                        ' The string field is converted implicitly to Integer before it is added.
                        ' The total therefore covers every matched row in every slot.
                        Sy_SYuu_Goukei = Sy_SYuu_Goukei + SndDat(18)

                        ' Setting 99 pushes the counter past the loop bound, so the scan stops
                        ' after the first matching slot.
                        LoopCount = 99
                    Else
                        LoopCount = LoopCount + 1
                    End If

                End While

                ' The label is rewritten after each record, so it ends holding the sum over all
                ' matched records.
                Me.Label_Syunyu_Goukei.Text() = Format(Sy_SYuu_Goukei, "#,##0")         '収入金合計

            End While

        End If

    End Sub

    ''' <summary>
    ''' Returns False and moves focus to the first of seven key boxes that is empty, checked in
    ''' screen order. Returns True when every box holds some text. Only emptiness is tested, not
    ''' whether the text is numeric.
    ''' </summary>
    Private Function EntChk_Proc()

        '----------------------------------------------------------------------------------
        '   入力チェック
        '----------------------------------------------------------------------------------
        If Me.Text_TinKeiNo.Text = "" Then
            Me.Text_TinKeiNo.Focus()
            Return False
        End If

        If Me.Text_KaiSu.Text = "" Then

            Me.Text_KaiSu.Focus()
            Return False
        End If

        If Me.Text_KeiYakuShyaNo.Text = "" Then
            Me.Text_KeiYakuShyaNo.Focus()
            Return False
        End If

        If Me.Text_BuKenCD.Text = "" Then
            Me.Text_BuKenCD.Focus()
            Return False
        End If

        If Me.Text_BukenKbn.Text = "" Then
            Me.Text_BukenKbn.Focus()
            Return False
        End If

        If Me.Text_KashiKbn.Text = "" Then
            Me.Text_KashiKbn.Focus()
            Return False
        End If

        If Me.Text_KeiYakuNo.Text = "" Then
            Me.Text_KeiYakuNo.Focus()
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Saves the screen in a fixed order: it opens the database, updates the header's deposit
    ''' balance, and deletes the old kind 8 rows. If a date was entered, it then inserts one row per
    ''' filled slot and advances the income number counter in システムコントロール情報, and finally closes the
    ''' database. Any failed step shows a message and returns False; a completed save returns True.
    ''' </summary>
    Private Function File_UPD_UP_Proc()

        Dim LoopCount As Integer
        Dim LoopMax As Integer
        Dim LoopMax_etc As Integer

        Dim SUTable_f() As String
        Dim SUTable() As String
        Dim SUTable_etc() As String

        Dim UPD_SQL As String
        Dim Daicho_SQL As String
        Dim Daicho_SQL_f As String

        Dim Fil_UPD_Kin01 As Double
        Dim Fil_UPD_Kin As Double
        Dim Fil_Kim As Integer
        Dim Key_Ich As String
        Dim Token_Flg As String
        Dim Sy_Nx_Dat As String
        Dim Sy_SYuu_Dat As String
        Dim Syori_Gekka As String
        Dim KANRINO As Double

        Dim aa As System.DateTime
        Dim Henkan_yy As String
        Dim Kei_4Keta As String                      '計上月
        Dim Kei_4Keta_ADD As String                      '計上月
        Dim new_Ji_Kei_yymm_f As String
        Dim Taiyo_MM_f As String

        UPD_SQL = ""
        Daicho_SQL = ""
        Daicho_SQL_f = ""
        LoopCount = 0
        SUTable = New String(9) {}
        KANRINO = 0
        Kei_4Keta = ""
        Kei_4Keta_ADD = ""
        Token_Flg = ""
        Sy_Nx_Dat = ""
        Sy_SYuu_Dat = ""
        Key_Ich = ""
        Fil_UPD_Kin = 0
        Fil_UPD_Kin01 = 0
        new_Ji_Kei_yymm_f = ""
        Taiyo_MM_f = ""
        LoopMax = 0
        LoopMax_etc = 0
        Syori_Gekka = ""

        ' Every later statement runs through the MltIO connection opened here under DB_KBN.
        If Not CBool(MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            GoTo NO_UPDATE_step
        End If

        UPD_SQL = ""
        UPD_SQL = UPD_SQL & "UPDATE 賃貸契約ヘッダー情報 SET "
        ' The balance is padded to nine digits, so 5000 becomes "000005000", which SQL reads as
        ' the number 5000. The text must parse as a Long.
        UPD_SQL = UPD_SQL & " 預り金残高 = " & Format(CLng(Me.Text_Zenki_Azukari.Text), "000000000") & ", "
        UPD_SQL = UPD_SQL & " ＵＰＤ日付 = '" & UP_YMD & "', "             ''up日付
        UPD_SQL = UPD_SQL & " ＵＰＤ時間 = '" & UP_TIME & "' "              ''up時間
        UPD_SQL = UPD_SQL & " WHERE "
        UPD_SQL = UPD_SQL & " 賃貸契約№ = " & Val(Me.Text_TinKeiNo.Text) & " AND "
        UPD_SQL = UPD_SQL & " 更新回数 = " & Val(Me.Text_KaiSu.Text) & " "
        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UPD_SQL)) Then

            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(賃貸契約ヘッダー情報)")
            GoTo NO_UPDATE_step
        End If

        ''**********************家賃収入情報削除**************************
        UPD_SQL = ""
        ' Removing all existing kind 8 rows first means that saving again replaces the breakdown
        ' instead of adding duplicates. When the year box is "00", the rows are deleted and none
        ' are inserted.
        UPD_SQL = "DELETE FROM 家賃収入情報 WHERE "
        UPD_SQL = UPD_SQL & "賃貸契約№ = " & Val(Me.Text_TinKeiNo.Text) & " AND "
        UPD_SQL = UPD_SQL & "更新回数 = " & Val(Me.Text_KaiSu.Text) & " AND "
        UPD_SQL = UPD_SQL & "データ区分 = 8 "

        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UPD_SQL)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
            GoTo NO_UPDATE_step
        End If
        '*********************************************


        '入金=====================================================================================

        If Me.Text_YY.Text <> "00" Then

            '=========================================================================================
            '   　賃貸契約ヘッダー読込み
            '=========================================================================================
            Daicho_SQL_f = ""
            ' The header record supplies the contract, renewal, contractor, property, loan kind,
            ' contract number and account values copied into each new row.
            Daicho_SQL_f = "SELECT * FROM 賃貸契約ヘッダー情報 "
            Daicho_SQL_f = Daicho_SQL_f & " WHERE 賃貸契約№ = " & Val(Me.Text_TinKeiNo.Text) & " AND "
            Daicho_SQL_f = Daicho_SQL_f & " 更新回数 = " & Val(Me.Text_KaiSu.Text)
            SUTable_f = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Daicho_SQL_f, "賃貸契約ヘッダー情報", "賃貸契約ヘッダー情報は存在しません。")

            LoopMax = SUTable_f.Length - 1

            If SUTable_f(LoopMax) <> "EOF" And SUTable_f(LoopMax) <> "ERR" Then

                ' The screen year is stored with Kei_Seiyy subtracted, so adding it back gives the
                ' calendar year used to build the payment date aa.
                Henkan_yy = CStr(CDbl(Me.Text_YY.Text) + Kei_Seiyy)
                aa = New System.DateTime(CInt(Henkan_yy), CInt(Me.Text_MM.Text), CInt(Me.Text_DD.Text))

                new_Ji_Kei_yymm_f = Mid(Format(aa, "yyyyMMdd"), 1, 6)

                ' When header field 8 is 1, the processing month is the month after the payment
                ' month. AddMonths carries a December date into January of the next year.
                If CDbl(SUTable_f(8)) = 1 Then
                    Taiyo_MM_f = Mid(Format(aa.AddMonths(1), "yyyyMMdd"), 1, 6)
                Else
                    Taiyo_MM_f = Mid(Format(aa, "yyyyMMdd"), 1, 6)
                End If

                LoopCount = 0

                ' Only slots 0–9 are saved, matching the ten amount boxes, and the loop stops at
                ' the first empty code.
                While (LoopCount <= 9)                                                              '家賃額のｶｳﾝﾄ
                    If KIN_NM_CD(LoopCount) = "" Then
                        Exit While
                    End If

                    If LoopCount = 0 Then
                        ' The box text, which may contain commas, goes through CDbl, a nine-digit
                        ' format and CInt. For example "150,000" gives 150000. Each box for a
                        ' filled slot must hold a number.
                        Fil_Kim = CInt(Format(CDbl(Text_Kin01.Text), "000000000"))
                    End If
                    If LoopCount = 1 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin02.Text), "000000000"))
                    End If
                    If LoopCount = 2 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin03.Text), "000000000"))
                    End If
                    If LoopCount = 3 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin04.Text), "000000000"))
                    End If
                    If LoopCount = 4 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin05.Text), "000000000"))
                    End If
                    If LoopCount = 5 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin06.Text), "000000000"))
                    End If
                    If LoopCount = 6 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin07.Text), "000000000"))
                    End If
                    If LoopCount = 7 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin08.Text), "000000000"))
                    End If
                    If LoopCount = 8 Then
                        Fil_Kim = CInt(Format(CDbl(Text_Kin09.Text), "000000000"))
                    End If
                    If LoopCount = 9 Then
                        Fil_Kim = CInt(Format(CDbl(Text_kin10.Text), "000000000"))
                    End If

                    '=========================================================================================
                    '  　管理項目情報
                    '=========================================================================================
                    Daicho_SQL_f = ""
                    Daicho_SQL_f = "SELECT * FROM 管理項目情報 "
                    ' The item's master row supplies the display order (field 5), the account code
                    ' (field 2) and the aggregation kind (field 4). A slot whose code has no
                    ' master row is skipped without inserting.
                    Daicho_SQL_f = Daicho_SQL_f & " WHERE 管理項目コード = " & KIN_NM_CD(LoopCount)
                    SUTable_etc = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Daicho_SQL_f, "管理項目情報", "管理項目情報は存在しません。")
                    LoopMax_etc = SUTable_etc.Length - 1

                    If SUTable_etc(LoopMax_etc) <> "EOF" And SUTable_etc(LoopMax_etc) <> "ERR" Then

                        ''**********************家賃収入情報挿入**************************

                        UPD_SQL = ""
                        ' A row is inserted for each slot that has a master row, including slots
                        ' with an amount of zero. The item name has its single quotes doubled so
                        ' the literal stays valid.
                        UPD_SQL = "INSERT INTO 家賃収入情報( "
                        UPD_SQL = UPD_SQL & "家賃収入№,"
                        UPD_SQL = UPD_SQL & "賃貸契約№,"
                        UPD_SQL = UPD_SQL & "更新回数,"
                        UPD_SQL = UPD_SQL & "処理月,"
                        UPD_SQL = UPD_SQL & "入金日,"
                        UPD_SQL = UPD_SQL & "管理項目コード,"
                        UPD_SQL = UPD_SQL & "契約者№,"
                        UPD_SQL = UPD_SQL & "物件コード,"
                        UPD_SQL = UPD_SQL & "物件区分,"
                        UPD_SQL = UPD_SQL & "貸付区分,"
                        UPD_SQL = UPD_SQL & "契約№,"
                        UPD_SQL = UPD_SQL & "管理項目名,"
                        UPD_SQL = UPD_SQL & "入金処理表示順番,"
                        UPD_SQL = UPD_SQL & "入金予定金額,"
                        UPD_SQL = UPD_SQL & "入金予定年月,"
                        UPD_SQL = UPD_SQL & "入金口座,"
                        UPD_SQL = UPD_SQL & "データ区分,"
                        UPD_SQL = UPD_SQL & "預かり金,"
                        UPD_SQL = UPD_SQL & "入金金額,"
                        UPD_SQL = UPD_SQL & "振込手数料,"
                        UPD_SQL = UPD_SQL & "勘定科目ｺｰﾄﾞ,"
                        UPD_SQL = UPD_SQL & "集計区分,"
                        UPD_SQL = UPD_SQL & "決算更新区分,"
                        UPD_SQL = UPD_SQL & "支払い方法,"
                        UPD_SQL = UPD_SQL & "精算金,"
                        UPD_SQL = UPD_SQL & "解約日,"
                        UPD_SQL = UPD_SQL & "入金予定№,"
                        UPD_SQL = UPD_SQL & "ＵＰＤ日付,"
                        UPD_SQL = UPD_SQL & "ＵＰＤ時間) "
                        UPD_SQL = UPD_SQL & "VALUES("
                        '家賃収入№
                        UPD_SQL = UPD_SQL & SysCon_r(21) & ","
                        '賃貸契約№
                        UPD_SQL = UPD_SQL & SUTable_f(0) & ","
                        '更新回数
                        UPD_SQL = UPD_SQL & SUTable_f(1) & ","
                        '処理月
                        UPD_SQL = UPD_SQL & Taiyo_MM_f & ","
                        '入金日
                        UPD_SQL = UPD_SQL & "'" & "" & Format(aa, "yyyyMMdd") & "',"
                        '管理項目コード
                        UPD_SQL = UPD_SQL & KIN_NM_CD(LoopCount) & ","
                        ''契約者№
                        UPD_SQL = UPD_SQL & SUTable_f(2) & ","
                        ''物件コード
                        UPD_SQL = UPD_SQL & SUTable_f(3) & ","
                        ''物件区分
                        UPD_SQL = UPD_SQL & SUTable_f(4) & ","
                        ''貸付区分
                        UPD_SQL = UPD_SQL & SUTable_f(5) & ","
                        ''契約№
                        UPD_SQL = UPD_SQL & SUTable_f(6) & ","
                        ''管理項目名
                        UPD_SQL = UPD_SQL & "'" & Replace(KIN_NM(LoopCount), "'", "''") & "',"
                        ''入金処理表示順番(管理項目情報、家賃月額No(内部管理)と同じ)
                        UPD_SQL = UPD_SQL & SUTable_etc(5) & ","
                        ' The scheduled amount is stored as 0, and the entered amount goes into
                        ' 入金金額 below.
                        UPD_SQL = UPD_SQL & "0,"        '入金予定金額

                        UPD_SQL = UPD_SQL & "" & new_Ji_Kei_yymm_f & ","        '入金予定年月
                        ''入金口座
                        UPD_SQL = UPD_SQL & SUTable_f(11) & ","
                        UPD_SQL = UPD_SQL & "8,"        ''データ区分
                        UPD_SQL = UPD_SQL & "0,"        ''預かり金
                        ' Fil_Kim is written as nine zero-padded digits, for example 150000
                        ' becomes "000150000".
                        UPD_SQL = UPD_SQL & "" & Format(CDbl(Fil_Kim), "000000000") & ","        ''入金金額
                        UPD_SQL = UPD_SQL & "0,"        ''振込手数料
                        UPD_SQL = UPD_SQL & "" & SUTable_etc(2) & ","        '勘定科目ｺｰﾄﾞ
                        UPD_SQL = UPD_SQL & "" & SUTable_etc(4) & ","        ''集計区分
                        UPD_SQL = UPD_SQL & "0,"        ''決算更新区分
                        UPD_SQL = UPD_SQL & "0,"        ''支払い方法
                        UPD_SQL = UPD_SQL & "0,"        ''精算金
                        UPD_SQL = UPD_SQL & "'00000000',"        ''解約日
                        UPD_SQL = UPD_SQL & "0,"        ''入金予定№
                        UPD_SQL = UPD_SQL & "'" & UP_YMD & "',"        ''ＵＰＤ日付
                        UPD_SQL = UPD_SQL & "'" & UP_TIME & "')"      ''ＵＰＤ時間

                        If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UPD_SQL)) Then
                            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                            GoTo NO_UPDATE_step
                        End If

                        ' The in-memory key counter SysCon_r(21) moves up by one after each
                        ' insert, so every row in this save gets its own 家賃収入№.
                        SysCon_r(21) = CStr(CDbl(SysCon_r(21)) + 1)       ''キー位置
                    End If
                    LoopCount = LoopCount + 1
                End While

            End If

            ' The value written to the control table is the counter after all inserts plus one.
            ' This step runs even when the header read returned no record.
            KANRINO = CDbl(SysCon_r(21))                                                    ''管理№
            KANRINO = KANRINO + 1
            UPD_SQL = ""
            UPD_SQL = UPD_SQL & "UPDATE システムコントロール情報 SET "
            UPD_SQL = UPD_SQL & " 家賃収入№ = " & KANRINO & " "
            UPD_SQL = UPD_SQL & " WHERE "
            UPD_SQL = UPD_SQL & " ＫＥＹ = 1"

            If Not CBool(MltIO.DbIndxMltKouFuc(DB_KBN, UPD_SQL)) Then

                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                GoTo NO_UPDATE_step

            End If

        End If

        ' A close failure is reported as a failed save, even though the updates before it have
        ' already been issued.
        If Not CBool(MltIO.DbIndxMltKouCloseFuc(DB_KBN)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            GoTo NO_UPDATE_step
        End If

        Return True

' Every failed step jumps here with its message already shown, so the caller only needs to test
' the return value.
NO_UPDATE_step:
        Return False

    End Function

End Class
