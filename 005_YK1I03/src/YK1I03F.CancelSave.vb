' Records the cancellation of a rental contract for the form's year, month and day fields, and
' rebuilds the payment schedule for the cancellation month. File_INS_UP_Proc opens one connection
' through MltIO and stamps the cancellation date on the contract header. It sets the vacancy date
' on the property detail row when read_T_Hed(10) is not below that row's field 5, deletes
' scheduled payments after the month, and recalculates each remaining row of that month with
' pro-rating and consumption tax. It relies on read_T_Hed, Kai_YMD, UP_YMD, UP_TIME, Ohnar_r and
' SysCon_r being loaded before the call. A failing step shows a SYS999 message, and the function
' then returns False.
Option Strict Off
Option Explicit On
Imports GarneNo
Partial Public Class YK1I03F
	Inherits System.Windows.Forms.Form
#Region "１．変数及び定数宣言"

#End Region

    ''' <summary>
    ''' Returns True when all updates and the close succeed, or when no property detail row matches;
    ''' otherwise it returns False through FIUP_SPC_ERR.
    ''' </summary>
    Private Function File_INS_UP_Proc() As Object

        Dim WrkDATE As Date

        Dim n3 As Double
        Dim n_Sykn_Ym As Double

        Dim Wrk_Year As String

        Dim ym_wk As String

        Dim DB_ACCR_RS() As String
        Dim DB_ACCR_Name As String

        Dim DB_ACCR_S_Name As String
        Dim sSQL As String
        Dim DB_NYUKIN_YOTEI_RS() As String

        Dim DB_NYUKIN_YOTEI_Rec As Integer

        Dim DB_KANRI_KOMOKU_RS() As String

        Dim Chk_kingk As String

        Dim tmp_ym As String
        Dim yr_wk As String
        Dim kai_ym As String
        Dim work_ym As String

        Dim Wrk_Syouhi_zei_r As Double
        Dim Zei_Kin_n As Double
        Dim Nyu_Kin_n As Integer

        sSQL = ""
        DB_ACCR_Name = ""

        Wrk_Year = ""
        ym_wk = ""

        tmp_ym = ""
        yr_wk = ""
        kai_ym = ""

        n3 = 0
        DB_NYUKIN_YOTEI_Rec = 0
        DB_ACCR_S_Name = ""
        n_Sykn_Ym = 0

        '* 入金予定情報 書き込み処理

        Wrk_Year = CStr(CInt(Me.Text_YY.Text) + Kei_Seiyy)
        ' Processing month key in yyyymm form: the year after adding Kei_Seiyy is padded to four
        ' digits and month 3 becomes 03, giving six characters that the delete and select below
        ' compare against 処理月.
        ym_wk = Format(CInt(Wrk_Year), "0000") & Format(CInt(Me.Text_MM.Text), "00")


        ' Opens the connection that every later update, read and the final close use through
        ' DB_KBN.
        If (MltIO.DbIndxMltKouOpenFuc(DB_KBN, DB_SET)) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＯＰＥＮエラーです。(賃貸管理)")
            GoTo FIUP_SPC_ERR
        End If

        ' 契約ヘッダーの書き込み
        '------------------------------------------------------------------------------------
        sSQL = ""

        sSQL = sSQL & "UPDATE 賃貸契約ヘッダー情報 SET "
        sSQL = sSQL & " 解約日 = '" & Kai_YMD & "', "
        sSQL = sSQL & " ＵＰＤ日付 = '" & UP_YMD & "', "
        sSQL = sSQL & " ＵＰＤ時間 = '" & UP_TIME & "' "
        sSQL = sSQL & " WHERE "
        ' The header is identified by contract number and renewal count, the same pair that scopes
        ' the payment schedule rows below.
        sSQL = sSQL & " 賃貸契約№ = " & read_T_Hed(0) & " AND "
        sSQL = sSQL & " 更新回数 = " & read_T_Hed(1)

        If (MltIO.DbIndxMltKouFuc(DB_KBN, sSQL)) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
            GoTo FIUP_SPC_ERR
        End If


        ' 物件ディテール情報処理
        '------------------------------------------------------------------

        DB_ACCR_Name = ""
        DB_ACCR_Name = "SELECT * FROM 物件デｨテール１情報 WHERE "
        DB_ACCR_Name = DB_ACCR_Name & "物件コード = " & CLng(Me.Text_BukenCD.Text) & " AND "
        DB_ACCR_Name = DB_ACCR_Name & "貸付区分 = " & CLng(Me.Text_KashiKbn.Text) & " AND "
        DB_ACCR_Name = DB_ACCR_Name & " 契約№ = " & CLng(Me.Text_KeiYakuNo.Text)
        DB_ACCR_Name = DB_ACCR_Name & " ORDER BY 物件コード"
        DB_ACCR_RS = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, DB_ACCR_Name, "物件デｨテール１情報", "")
        ' The last element of the returned array carries the status, so EOF or ERR there means no
        ' usable row.
        Dim i As Integer = DB_ACCR_RS.Length - 1
        ' With no property detail row the connection is closed and True is returned, so the
        ' vacancy date, deletion and recalculation steps are all skipped.
        If DB_ACCR_RS(i) = "EOF" Or DB_ACCR_RS(i) = "ERR" Then
            MltIO.DbIndxMltKouCloseFuc(DB_KBN)
            Return True
        End If


        ' The vacancy date is written only when this header value is not below field 5 of the
        ' property detail row.
        If read_T_Hed(10) >= DB_ACCR_RS(5) Then

            sSQL = ""

            sSQL = sSQL & "UPDATE 物件デｨテール１情報 SET "
            sSQL = sSQL & " 空室年月日 = '" & Kai_YMD & "', "
            sSQL = sSQL & " ＵＰＤ日付 = '" & UP_YMD & "', "
            sSQL = sSQL & " ＵＰＤ時間 = '" & UP_TIME & "' "
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " 物件コード = " & CLng(Me.Text_BukenCD.Text) & " AND "
            sSQL = sSQL & " 貸付区分 = " & CLng(Me.Text_KashiKbn.Text) & " AND "
            sSQL = sSQL & " 契約№ = " & CLng(Me.Text_KeiYakuNo.Text)


            If (MltIO.DbIndxMltKouFuc(DB_KBN, sSQL)) = False Then
                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール情報)")
                GoTo FIUP_SPC_ERR
            End If

        End If

        ' 入金予定金額を切る
        '-----------------------------------------------------------------


        sSQL = ""

        ' Scheduled payments for months after the cancellation month are removed; rows of the
        ' cancellation month itself stay and are recalculated below.
        sSQL = "DELETE FROM 入金予定情報 WHERE "
        sSQL = sSQL & "賃貸契約№ = " & read_T_Hed(0) & " AND "
        sSQL = sSQL & "更新回数 = " & read_T_Hed(1) & "" & " AND "
        sSQL = sSQL & "処理月 > " & ym_wk & " "

        If (MltIO.DbIndxMltKouFuc(DB_KBN, sSQL)) = False Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
            GoTo FIUP_SPC_ERR
        End If
        '------------------------------ 入金予定情報 再処理 START -------------------

        DB_NYUKIN_YOTEI_Rec = 0

        sSQL = ""

        sSQL = "SELECT *  FROM 入金予定情報 WHERE "
        sSQL = sSQL & "賃貸契約№ = " & read_T_Hed(0) + " AND "
        sSQL = sSQL & "更新回数 = " & read_T_Hed(1) + " AND "
        sSQL = sSQL & "処理月 = " & ym_wk
        sSQL = sSQL & " ORDER BY 入金処理表示順番"


        ' Ordering by display order matters because rows with item code 19 receive the tax
        ' accumulated from rows read before them.
        DB_NYUKIN_YOTEI_RS = MltRead.DbIndxMltRadeOpenFnc(DB_KBN, DB_SET, sSQL, "入金予定情報")
        Dim a As Integer = DB_NYUKIN_YOTEI_RS.Length - 1
        n_Sykn_Ym = 0

        ' The array from the open call only supplies the status flag; each pass fetches the next
        ' record first and stops at EOF or ERR, checked at index a taken from the open result.
        While Not (DB_NYUKIN_YOTEI_RS(a) = "EOF" Or DB_NYUKIN_YOTEI_RS(a) = "ERR")

            DB_NYUKIN_YOTEI_RS = MltRead.DbIndxMltReadFuc(DB_KBN)
            If (DB_NYUKIN_YOTEI_RS(a) = "EOF" Or DB_NYUKIN_YOTEI_RS(a) = "ERR") Then
                Exit While
            End If

            DB_NYUKIN_YOTEI_Rec = 1


            ' Tax kinds 0 and 1 take the base amount from field 11, and any other kind takes it
            ' from field 22.
            If DB_NYUKIN_YOTEI_RS(24) = "0" Or DB_NYUKIN_YOTEI_RS(24) = "1" Then
                Chk_kingk = DB_NYUKIN_YOTEI_RS(11)

            Else
                Chk_kingk = DB_NYUKIN_YOTEI_RS(22)

            End If

            ' Pro-rating applies only when Ohnar_r(12) is 1; the day count is the real last day of
            ' the cancellation month when Ohnar_r(13) is 1, otherwise the fixed Ohnar_r(14).
            If Val(Ohnar_r(12)) = 1 Then ' 日割りフラグが　１　の時のみ
                '常に月末日か
                If Val(Ohnar_r(13)) = 1 Then
                    tmp_ym = Mid$(Kai_YMD, 1, 4) ' 解約日年だけの設定
                    yr_wk = Mid$(Kai_YMD, 5, 2)   ' 月だけの設定
                    kai_ym = Mid$(Kai_YMD, 1, 4)

                    '* 月末日取得
                    WrkDATE = New DateTime(CInt(tmp_ym), CInt(yr_wk), 1)
                    ' The first day of the next month minus one day gives the month's last day,
                    ' for example 29 for a February in a leap year.
                    WrkDATE = WrkDATE.AddMonths(1).AddDays(-1)
                    work_ym = Mid$(Format(WrkDATE, "yyyyMMdd"), 7, 2)

                Else
                    work_ym = Ohnar_r(14)
                End If

                If CInt(work_ym) = CInt(Me.Text_DD.Text) Then
                    n3 = CDbl(Chk_kingk)
                Else
                    ' The amount is scaled by cancellation day over days in month and truncated:
                    ' 100000 with 30 days and day 10 gives Fix(33333.33) = 33333. When the day
                    ' equals the day count, the full amount is kept.
                    n3 = Fix(CDbl(Chk_kingk) / CDbl(work_ym) * CInt(Me.Text_DD.Text))
                End If
            Else
                n3 = CDbl(Chk_kingk)
            End If

            ' Item code 19 is not taxed itself; it takes the tax total gathered from earlier rows
            ' in n_Sykn_Ym.
            If DB_NYUKIN_YOTEI_RS(4) <> "19" Then

                '非課税
                If DB_NYUKIN_YOTEI_RS(24) = "0" Or _
                    DB_NYUKIN_YOTEI_RS(4) = "6" Or DB_NYUKIN_YOTEI_RS(4) = "7" Or DB_NYUKIN_YOTEI_RS(4) = "17" Then
                    '消費税の額が税抜き額になっていて　消費税が非課税となる時
                    Zei_Kin_n = 0
                    ' Tax kind 0 and item codes 6, 7 and 17 carry no tax, so the whole amount
                    ' becomes the net amount.
                    Nyu_Kin_n = n3
                ElseIf DB_NYUKIN_YOTEI_RS(24) = "1" Then ' 内税処理

                    ' The tax-inclusive split is n3*r/(r+1) with r = SysCon_r(22), plus
                    ' SysCon_r(23)/10 before truncation; with r = 0.1 and 11000, the base part is
                    ' 1000.
                    Wrk_Syouhi_zei_r = n3 / ((SysCon_r(22) + 1) * 100) _
                    * (SysCon_r(22) * 100) + SysCon_r(23) / 10

                    Zei_Kin_n = Fix(Wrk_Syouhi_zei_r)
                    Nyu_Kin_n = n3 - Zei_Kin_n
                Else
                    ' 外税処理
                    Wrk_Syouhi_zei_r = n3 * SysCon_r(22) + SysCon_r(23) / 10
                    ' Tax-exclusive case: tax is added on top, so the amount written becomes net
                    ' plus tax.
                    Zei_Kin_n = Fix(Wrk_Syouhi_zei_r)

                    Nyu_Kin_n = n3
                    n3 = Nyu_Kin_n + Zei_Kin_n
                End If

                ' Running tax total for this month, consumed by any later code 19 row.
                n_Sykn_Ym = n_Sykn_Ym + Zei_Kin_n

            Else
                Nyu_Kin_n = CInt(n_Sykn_Ym)
                Zei_Kin_n = 0
                n3 = CInt(n_Sykn_Ym)
            End If

            ' 管理項目読み
            '--------------------------------------------------------------
            DB_ACCR_Name = "SELECT * FROM 管理項目情報 WHERE 管理項目コード = " & DB_NYUKIN_YOTEI_RS(4)

            ' Each row's item code must exist in 管理項目情報; a missing code ends the function with
            ' False.
            DB_KANRI_KOMOKU_RS = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, DB_ACCR_Name, "管理項目情報", "")

            Dim b As Integer = DB_KANRI_KOMOKU_RS.Length - 1

            If DB_KANRI_KOMOKU_RS(b) = "EOF" Or DB_KANRI_KOMOKU_RS(b) = "ERR" Then

                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(管理項目コード)")
                GoTo FIUP_SPC_ERR
            End If

            sSQL = ""
            sSQL = sSQL & "UPDATE 入金予定情報 SET "
            sSQL = sSQL & " 入金予定金額 = " & n3 & ", "
            sSQL = sSQL & " 税抜き金額 = " & Format(Nyu_Kin_n, "#0") & ", "
            sSQL = sSQL & " 消費税金額 = " & Format(CInt(Zei_Kin_n), "#0") & ", "
            ' Display order is refreshed from field 6 of the management item record, and データ区分 is
            ' set to 9 on every recalculated row.
            sSQL = sSQL & " 入金処理表示順番 = " & DB_KANRI_KOMOKU_RS(6) & ", "
            sSQL = sSQL & " データ区分 = " & "9" & ", "
            sSQL = sSQL & " ＵＰＤ日付 = '" & UP_YMD & "', "
            sSQL = sSQL & " ＵＰＤ時間 = '" & UP_TIME & "' "
            sSQL = sSQL & " WHERE "
            ' Each row is updated by its own payment schedule number from field 0.
            sSQL = sSQL & " 入金予定№ = " & DB_NYUKIN_YOTEI_RS(0)

            If (MltIO.DbIndxMltKouFuc(DB_KBN, sSQL)) = False Then

                OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(入金予定情報)")
                GoTo FIUP_SPC_ERR
            End If

        End While

        '----------------------------------- 入金予定情報 再処理 END ---------------------------


        If (MltIO.DbIndxMltKouCloseFuc(DB_KBN)) = False Then
            ' A failed close is reported and also ends with False.
            OrgMsgBox.MsgBoxSetFunc("SYS999", "データベースＣＬＯＳＥエラーです。(賃貸管理)")
            GoTo FIUP_SPC_ERR
        End If

        ' 正常終了
        Return True
FIUP_SPC_ERR:

        ' Reached by every GoTo after its message has been shown.
        Return False
    End Function

End Class
