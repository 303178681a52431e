' Removes one contract holder's rent-income rows for a given payment date and processing month,
' after first taking the removed amounts back off the matching payment-schedule records.
' File_DEL_UP_Proc opens a connection on DB_KBN and reads the target rows sorted by
' payment-schedule number. It groups those rows using the form-level fields Nyj_No and New_Kin.
' Each time a group closes, it calls File_Nyj_UP_Proc, which reads those two fields to rewrite one
' schedule record. Only after every group is posted are the rows deleted and the connection
' closed; any failure shows a message and returns False.
Option Strict Off

Imports System
Imports GarneNo
Imports GarneNo.ClsStrings.ClassStrings

Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form

    ' 2015/08/26 家賃 入金予定№が異なっている時対応 -----ST-----
    ' 2015/08/26 -----ED-----

    '**************************************************
    '家賃収入ファイル削除処理(入金日単位)
    '**************************************************
    Private Function File_DEL_UP_Proc() '2015/08/26 戻り値変更

        Dim StrSQL As String = ""
        Dim ReadDATA() As String
        Dim SetYYyy As String = ""
        Dim Work_Sql As String = ""
        Dim TBL_Count As Integer = 0

        Dim WORK_SET_DD As String = "" '2015/08/26 処理日を追加 

        Dim KEKKA As String = ""

        SetYYyy = ""

        ' The reads, schedule updates and delete below all run on this connection; read and
        ' schedule-update failures roll it back.
        If MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            Return False
        End If

        '更新する処理月を作成
        SetYYyy = Format(CInt(Labe_YY_N.Text) + Kei_Seiyy, "0000") + Format(CInt(Labe_MM_N.Text), "00")

        '更新するキーを作成
        WORK_SET_DD = Format(CInt(Text_YY.Text) + Kei_Seiyy, "0000") + Format(CInt(Text_MM.Text), "00") + Format(CInt(Text_DD.Text), "00")

        TBL_Count = 0
        KEKKA = ""
        Work_Sql = ""

        ' The SELECT and the DELETE below use the same keys (SetYYyy as yyyyMM with the year
        ' shifted by Kei_Seiyy, WORK_SET_DD as yyyyMMdd), so the rows totalled are the rows
        ' removed; rows with data class 8 or 9 or a nonzero settlement flag are skipped by both.
        Work_Sql = "SELECT * FROM 家賃収入情報 "
        Work_Sql = Work_Sql & " WHERE "
        Work_Sql = Work_Sql & " 契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " AND "
        Work_Sql = Work_Sql & " 入金日 = '" & WORK_SET_DD & "' AND " '2015/08/26
        Work_Sql = Work_Sql & " 処理月 = " & SetYYyy & " AND"
        Work_Sql = Work_Sql & " データ区分 <> 9 AND "
        Work_Sql = Work_Sql & " データ区分 <> 8 AND "
        Work_Sql = Work_Sql & " 決算更新区分 = 0 "
        Work_Sql = Work_Sql & " ORDER BY 入金予定№"

        ReadDATA = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, Work_Sql, "家賃収入情報")
        ' The last element of each returned array is a status slot holding "EOF" or "ERR"; an
        ' empty result is treated as an error, so nothing is deleted when no row matches.
        TBL_Count = ReadDATA.Length - 1

        If ReadDATA(TBL_Count) = "EOF" Or ReadDATA(TBL_Count) = "ERR" Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(家賃収入情報)")
            Call MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
            Return False
        Else

            ' Control break over the sorted rows, with KEKKA set to "ON" once a group is open. For
            ' example, with schedule numbers 5, 5, 7: both 5 rows add columns 18 and 19 into
            ' New_Kin, the 7 row posts the 5 total and starts a new one, and EOF posts the 7
            ' total.
            Do
                ReadDATA = MltRead.DbIndxMltReadFuc(DB_KBN)
                If ReadDATA(TBL_Count) = "ERR" Then
                    Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(家賃収入情報)")
                    Call MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                    Return False
                End If
                If ReadDATA(TBL_Count) = "EOF" Or ReadDATA(TBL_Count) = "ERR" Then
                    If KEKKA = "ON" Then
                        If File_Nyj_UP_Proc() = False Then
                            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
                            Call MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                            Return False
                        End If
                    End If
                Else

                    If Nyj_No = ReadDATA(26) Then '入金予定№が同じ時

                        New_Kin = CDbl(New_Kin) + CDbl(ReadDATA(18)) + CDbl(ReadDATA(19))

                    Else

                        If KEKKA = "ON" Then '入金予定№が異なっている時
                            If File_Nyj_UP_Proc() = False Then
                                Call MltIO.DbIndxMltKouRollbackFuc(DB_KBN)
                                Return False
                            End If
                        End If

                        ' These are fields rather than locals because File_Nyj_UP_Proc reads them
                        ' to find and adjust the schedule record.
                        Nyj_No = ReadDATA(26)
                        New_Kin = CDbl(ReadDATA(18)) + CDbl(ReadDATA(19))

                        KEKKA = "ON"

                    End If

                End If

                ' EOF ends the loop, and the delete below then runs.
                If ReadDATA(TBL_Count) = "EOF" Or ReadDATA(TBL_Count) = "ERR" Then
                    Exit Do
                End If
            Loop

        End If

        StrSQL = ""

        ' Reached only after every group has been posted without error.
        StrSQL = StrSQL & "DELETE FROM 家賃収入情報 "
        StrSQL = StrSQL & " WHERE "
        StrSQL = StrSQL & " 契約者№ = " & Val(Text_KeiYakuShyaNo.Text) & " AND "
        StrSQL = StrSQL & " 入金日 = '" & WORK_SET_DD & "' AND " '2015/08/26
        StrSQL = StrSQL & " 処理月 = " & SetYYyy & " AND"
        StrSQL = StrSQL & " データ区分 <> 9 AND "
        StrSQL = StrSQL & " データ区分 <> 8 AND "
        StrSQL = StrSQL & " 決算更新区分 = 0 "

        If MltIO.DbIndxMltKouFuc(DB_KBN, StrSQL) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(家賃収入情報)")
            Return False
        End If

        If MltIO.DbIndxMltKouCloseFuc(DB_KBN) = False Then
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            Return False
        End If

        Return True

    End Function

    '==================================================================================
    '入金予定情報更新処理
    '==================================================================================
    Private Function File_Nyj_UP_Proc()

        Dim ReadDATA() As String

        Dim I_CNT As Integer = 0

        Dim AP_NyuSyuKin As String

        Dim Work_Sql As String = ""

        Work_Sql = ""

        ' Looks up the one schedule record for the group key that the caller left in Nyj_No.
        Work_Sql = "SELECT * FROM 入金予定情報 "
        Work_Sql = Work_Sql & " WHERE "
        Work_Sql = Work_Sql & " 入金予定№ = " & Nyj_No

        ReadDATA = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, Work_Sql, "入金予定情報", "")
        I_CNT = ReadDATA.Length - 1

        '入金金額を計算
        If ReadDATA(I_CNT) = "EOF" Or ReadDATA(I_CNT) = "ERR" Then
            ' Returns without a rollback; the caller rolls back when it sees False.
            Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,読込できませんでした。(入金予定情報)")
            Return False
        Else

            ' Subtracts the deleted total from the stored amount in column 18; for example, 50000
            ' minus a New_Kin of 20000 leaves 30000.
            AP_NyuSyuKin = CDbl(ReadDATA(18)) - CDbl(New_Kin)

            Work_Sql = ""
            Work_Sql = Work_Sql & "UPDATE 入金予定情報 SET "
            Work_Sql = Work_Sql & "入金金額 = " & AP_NyuSyuKin

            ' When nothing remains, the payment date is reset to '00000000'.
            If CDbl(AP_NyuSyuKin) = 0 Then
                Work_Sql = Work_Sql & ", 入金日 = '00000000'"
            End If

            ' The completion flag is recomputed on every call: 9 if the remaining amount still
            ' reaches column 22, otherwise 0, so a reversal can reopen a completed schedule.
            If CDbl(AP_NyuSyuKin) >= CDbl(ReadDATA(22)) Then
                Work_Sql = Work_Sql & ", 入金完了区分 = 9"
            Else
                Work_Sql = Work_Sql & ", 入金完了区分 = 0"
            End If

            Work_Sql = Work_Sql & ", ＵＰＤ日付 = '" & UP_YMD & "' "
            Work_Sql = Work_Sql & ", ＵＰＤ時間 = '" & UP_TIME & "' "
            Work_Sql = Work_Sql & " WHERE "
            Work_Sql = Work_Sql & " 入金予定№ = " & Nyj_No

            ' Runs on the caller's DB_KBN connection, together with the delete.
            If MltIO.DbIndxMltKouFuc(DB_KBN, Work_Sql) = False Then
                Call OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                Return False
            End If

        End If

        Return True

    End Function

End Class
