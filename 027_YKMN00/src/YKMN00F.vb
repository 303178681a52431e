' Main menu of a trial rental-management program that refuses to run past a trial period. On load,
' a named mutex keeps a second instance from starting, and required settings are read from the INI
' file; if any is missing, the program quits. SysCon_Read then loads row KEY 1 of the system
' master. On the first run it calls SysCon_Upd to store start and end dates; on later runs it
' compares the stored end date with today. Both set Up_Md, and Load exits when Up_Md ends as "0".
' Afterwards, digits 1 to 5 typed in Text_kaku, or the five buttons, open the matching form
' modally.
Imports GarneNo
Public Class YKMN00F

    Dim SysErrRog As New ClassErrRog               'エラー日志クラス
    Dim Iniset As New ClassIni
    Dim clsNomal As New ClassChraTxt               '入力文字制御クラス
    Dim clsNum As New ClassNumTxt                  '入力数字制御クラス
    Dim claComb As New ClassComboTxt               'コンボ入力クラス
    Dim MstRead As New ClassDbIndxMSTRead          'マスターDB操作
    Dim MltRead As New ClassDbIndxMltRade          'DB操作マルチ
    Dim MstIO As New ClassDbIndxMSTKou             'マスターDB操作
    Dim MltIO As New ClassDbIndxMltKou             'DB操作マルチ
    Dim OrgFormat As New ClassFormat               'フォーマットクラス
    Dim OrgMsgBox As New ClassMsgBox               'メッセージクラス
    Dim DspYMDHMS As New ClassDspDateTime          '現在日付
    Dim DspGridSet As New ClassOrgGridSet          'Gridの位置・幅設定
    Dim DB_KBN As String                           'DB接続区分
    Dim DB_SET As String                           'DB接続先
    ''' <summary>
    ''' Held for the form's lifetime under the name PG_ID, so any later launch finds the mutex
    ''' already owned.
    ''' </summary>
    Dim ObjMutex As Object                         'プログラム多重起動制御
    Dim Help_Pass As String                        'ヘルプパス
    Dim Version As String                          'バージョン
    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YKMN00"                '会社プログラムＩＤ
    Dim PG_NAME As String = "賃貸管理システム 体験版"
    ''' <summary>
    ''' "1" allows startup and "0" blocks it. It is written only by SysCon_Read and SysCon_Upd and
    ''' checked at the end of Load.
    ''' </summary>
    Dim Up_Md As String                           'システムコントロールｆｌｇ
    Dim up_mode As String
    Dim Wareki_NM As String    　　　　　　　　　'和暦名称
    Dim Wareki_Sta_yy As Integer                  '和暦開始年
    Dim WK_Dsp_AREA As String                     '和暦
    '開始時処理用
    Dim Sys_date As Date = System.DateTime.Now    'システム日付
    Dim Wk_Sys_yy As Integer                      'システム日付
    Dim Kei_Seiyy As Integer                      '経理開始年度
    Dim Key_Up_Sw As String

    ''' <summary>
    ''' Number of days the trial runs, taken from MstBuf(3) on the first run and added to the launch
    ''' date in SysCon_Upd.
    ''' </summary>
    Dim Kikan As Integer

    Private Sub YKMN00F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '多重起動チェック
        ObjMutex = New System.Threading.Mutex(False, PG_ID)           '起動チェック
        ' A zero timeout returns at once, so WaitOne is False only when another process already
        ' holds the mutex.
        If ObjMutex.WaitOne(0, False) = False Then                    '既に起動されている
            OrgMsgBox.MsgBoxSetFunc("SYS999", "プログラムは既に起動されています。") '重複起動メッセージ
            Me.Close()                                                  'Formクローズ
            Exit Sub
        End If

        Me.KeyPreview = True
        'DB接続区分取得
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then                                           'データベースカテゴリー名称戻り値が未設定
            Application.Exit()                                        '終了
            Exit Sub
        End If
        'DB接続先URL取得
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then                                           'データベースカテゴリー場所戻り値が未設定
            Application.Exit()                                        '終了
            Exit Sub
        End If
        'ヘルプパス取得
        Help_Pass = Iniset.ComminiRard("Help_Pass")
        If Help_Pass = "" Then                                           '戻り値が未設定
            Me.Close()
            Exit Sub
        End If
        'バージョン取得
        Version = Iniset.ComminiRard("Version")
        If Version = "" Then                                           '戻り値が未設定
            Me.Close()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")                  '和暦名称
        If Wareki_NM = "" Then                                    '戻り値が未設定
            Application.Exit()
            Exit Sub
        End If
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))  '和暦年開始
        ' Val yields 0 for an empty or non-numeric setting, and an Integer equals Nothing only
        ' when it is 0, so either case ends the program.
        If Wareki_Sta_yy = Nothing Then                           '戻り値が未設定
            Application.Exit()
            Exit Sub
        End If

        ' Holds the year difference as a string, which the next line turns into a two-digit era
        ' label, e.g. launch year 2025 with Wareki_Sta_yy 2018 gives 7, shown as Wareki_NM
        ' followed by "07".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy               '和暦設定
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")
        Me.Text = PG_ID & "[" & PG_NAME & "] "
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy                 'システム日付
        ' Runs after DB_KBN and DB_SET are set, because the master read and update both need them.
        SysCon_Read()                                         'システムコントロール読込

        If Up_Md = "0" Then    '起動不可
            Application.Exit()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Drops the first four characters of DspDateTimeFuc's text and puts the era label in
        ' front.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "
    End Sub
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        ' Limits Text_kaku to one character, with Comma, UseDec, ZeroStart and Mainasu turned off.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "選択してください　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        ' Cleared on each entry, so focus coming back from a dialog starts a fresh choice.
        Text_kaku.Text = ""

    End Sub

    Private Sub text_kaku_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

        If e.KeyCode = Keys.Escape Then '中止
            Application.Exit()
        End If
    End Sub

    Private Sub Text_kaku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus

        If Text_kaku.Text = "" = True Then          '確定が未入力

            ' An empty entry becomes "0", which falls outside 1 to 5, so the Else branch clears
            ' the box and pulls focus back.
            Text_kaku.Text = "0"      'フォーカスが移ってしまうので。
        End If
        ' The box holds at most one character, so this string range matches exactly the digits 1
        ' to 5.
        If Text_kaku.Text >= "1" And Text_kaku.Text <= "5" = True Then   '項目①～⑤の場合、処理を呼び出す。
            If Text_kaku.Text = "1" Then
                YKMN01F.ShowDialog()                 '管理情報設定
                ' Returning focus here fires Enter again, which clears the previous choice.
                Me.Text_kaku.Focus()
            End If
            If Text_kaku.Text = "2" Then
                YKMN02F.ShowDialog()                 '日常情報
                Me.Text_kaku.Focus()
            End If
            If Text_kaku.Text = "3" Then
                YKMN03F.ShowDialog()                 '帳票表示・印刷
                Me.Text_kaku.Focus()
            End If
            If Text_kaku.Text = "4" Then
                YKMN04F.ShowDialog()                 '決算更新
                Me.Text_kaku.Focus()
            End If
            If Text_kaku.Text = "5" Then
                YKMN05F.ShowDialog()                 'データ保管
                Me.Text_kaku.Focus()
            End If
        Else
            Text_kaku.Text = ""
            Text_kaku.Focus()
        End If
    End Sub
    'ボタン①
    Private Sub Button_Kanri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Kanri.Click
        YKMN01F.ShowDialog()                 '管理情報設定
        Me.Text_kaku.Focus()
    End Sub
    'ボタン②
    Private Sub Button_Nitijyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Nitijyo.Click
        YKMN02F.ShowDialog()                 '日常情報
        Me.Text_kaku.Focus()
    End Sub
    'ボタン③
    Private Sub Button_Tyohyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Tyohyo.Click
        YKMN03F.ShowDialog()                 '帳票表示・印刷
        Me.Text_kaku.Focus()
    End Sub
    'ボタン④
    Private Sub Button_Ksan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ksan.Click
        YKMN04F.ShowDialog()                 '決算更新
        Me.Text_kaku.Focus()
    End Sub
    Private Sub Button_Hokan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Hokan.Click
        YKMN05F.ShowDialog()                 'データ保管
        Me.Text_kaku.Focus()
    End Sub


    Private Sub 操作説明書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作説明書ToolStripMenuItem.Click


        Dim Process1 As New System.Diagnostics.Process()
        ' Help_Pass is joined to the file name without a separator, so the INI value must end with
        ' a path separator. Starting a PDF path opens it with the associated viewer.
        Process1.StartInfo.FileName = Help_Pass & "操作マニュアル.pdf"
        Process1.Start()
        Process1.Dispose()
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click

        Dim ver_def As String
        ver_def = "Version " & Version


        MessageBox.Show(ver_def _
                         , "Ｖｅｒｓｉｏｎ情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub 導入手順書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        Dim Process1 As New System.Diagnostics.Process()
        Process1.StartInfo.FileName = Help_Pass & "導入手順書.pdf"
        Process1.Start()

    End Sub

    '----------------------------------------------------------------------------------------
    'サブルーチン項目
    '---------------------------------------------------------------------------------------
    'システムコントロール読込
    Private Sub SysCon_Read()

        ' The MstBuf indexes used here come from the row fetched for KEY 1: 1 holds the start
        ' date, 2 the end date and 3 the trial length in days. Dates are 8-digit yyyyMMdd strings.
        Dim MstKey As String      'キー
        Dim MstBuf() As String    'データ行列
        Dim MstIndex As Integer   '行列位置
        Dim sys_day As String
        Dim Yyyy, Mm, Dd As String

        Text_kaku.Text = ""
        'キー設定
        MstKey = "SELECT * FROM システム導入マスタ WHERE ＫＥＹ = 1"
        MstKey = MstKey & " ORDER BY ＫＥＹ"
        ' The read function returns a string array whose last element is "EOF" or "ERR" when no
        ' row was found or the read failed.
        MstBuf = MstRead.DbIndxMSTReadFuc(DB_KBN, DB_SET, MstKey, "システム導入マスタ", "")
        MstIndex = MstBuf.Length - 1 'データ行列位置取得
        'データが有り。
        If MstBuf(MstIndex) <> "EOF" And MstBuf(MstIndex) <> "ERR" Then

            ' Set before the checks so that only a failed expiry test or a failed update can turn
            ' it to "0".
            Up_Md = "1"               '初期で起動可
            'まだシステムマスターが設定されないとき
            If MstBuf(1) = "00000000" Then
                'システム導入日,システム終了日を日数設定する
                Kikan = MstBuf(3)
                SysCon_Upd()
            Else
                '起動した時点のシステム日付取得
                'これをシステム日付とする
                Yyyy = Format(Sys_date.Year, "0000")
                Mm = Format(Sys_date.Month, "00")
                Dd = Format(Sys_date.Day, "00")
                sys_day = Yyyy & Mm & Dd
                ' Both values are fixed-width digit strings, so string order equals date order.
                ' For example, end "20240131" is less than today "20240201", which blocks startup.
                ' On the end date itself, use is still allowed.
                If MstBuf(2) < sys_day Then
                    Up_Md = "0"               '起動不可
                    MessageBox.Show("試用期間が過ぎているため使用できません！", "賃貸管理システム　体験版", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If

        Else
            Up_Md = "0"      'システムコントロールが存在しない
            MessageBox.Show("システム導入マスタが存在しません！", "賃貸管理システム　体験版", MessageBoxButtons.OK, MessageBoxIcon.Warning)


        End If


    End Sub

    'システムコントロール更新
    Private Sub SysCon_Upd()

        ' Stamps the trial period on the first run: the start is the launch date and the end is
        ' the launch date plus Kikan days.
        Dim sql As String         'SQL
        Dim sys_bgn As String
        Dim sys_end As String
        Dim Yyyy, Mm, Dd As String

        Yyyy = Format(Sys_date.Year, "0000")
        Mm = Format(Sys_date.Month, "00")
        Dd = Format(Sys_date.Day, "00")
        sys_bgn = Yyyy & Mm & Dd

        ' AddDays handles month and year rollover. For example, 2024-01-15 plus 30 gives
        ' 2024-02-14, stored as "20240214".
        Dim KD As Date = Sys_date.AddDays(Kikan)

        Yyyy = Format(KD.Year, "0000")
        Mm = Format(KD.Month, "00")
        Dd = Format(KD.Day, "00")
        sys_end = Yyyy & Mm & Dd

        sql = ""
        sql = sql & "UPDATE システム導入マスタ SET "
        sql = sql & "システム導入日 = '" & sys_bgn & "',"
        sql = sql & "システム終了日 = '" & sys_end & "' "
        sql = sql & " WHERE "
        sql = sql & " ＫＥＹ = 1"

        ' The update result is read as a Boolean. On False, Up_Md "0" makes Load end the program
        ' even though SysCon_Read first set "1".
        If Not CBool(MstIO.DbIndxMSTKouFuc(DB_KBN, DB_SET, sql)) Then
            OrgMsgBox.MsgBoxSetFunc("SYS999", "異常発生,更新されませんでした。(システムコントロール)")
            Up_Md = "0"
        End If

    End Sub

End Class
