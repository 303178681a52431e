' A single-digit menu form that reads its settings from the common ini file and hides the calling
' form YKMN00F. It starts one of five executables, YK1I01 to YK1I05, chosen by a digit typed into
' Text_kaku or by Button1 to Button5. While the chosen program runs, this form hides itself and
' waits for it to exit, then shows itself again and puts focus back on the digit box. A timer
' writes an era-year label plus date-time text into the status bar, and the help menu items open
' PDF files from the help directory. Closing the form, by Esc or otherwise, makes YKMN00F visible
' again.
Option Strict On
Option Explicit On 

Imports GarneNo

''' <summary>
''' Every handler below relies on Load having filled Exe_Pass, Help_Pass, Version and WK_Dsp_AREA;
''' if any setting is missing, Load closes the form before they are set.
''' </summary>
Public Class YKMN02F


    ''定数定義
    ''ファイル関連
    ''DB関連
    ''バージョン関連
    Private SysErrRog As New ClassErrRog() 'エラーログクラスの実体化
    ''' <summary>
    ''' Source of each setting that Load reads by key name; an empty result for any required key
    ''' closes the form.
    ''' </summary>
    Private Iniset As New ClassIni     'iniファイルクラスの実体化
    Private clsNomal As New ClassChraTxt    'テキスト入力処理クラスを実体化
    ''' <summary>
    ''' Number-input helper that is bound to Text_kaku and limited to one unsigned digit, both in
    ''' Load and again on each Enter.
    ''' </summary>
    Private clsNum As New ClassNumTxt        'Numテキストボックス処理
    Private claComb As New ClassComboTxt 'コン−ボレックス入力処理
    Private MstRead As New ClassDbIndxMSTRead 'データベースインデックス読込
    Private MltRead As New ClassDbIndxMltRade 'データベース複数レコード読込
    Private MstIO As New ClassDbIndxMSTKou 'データベースインデックス　更新
    Private MltIO As New ClassDbIndxMltKou 'データベース複数レコード　更新、読込
    Private OrgFormat As New ClassFormat 'フォーマットシュー
    Private OrgMsgBox As New ClassMsgBox 'MsgBox
    Private DspYMDHMS As New ClassDspDateTime
    Private DspGridSet As New ClassOrgGridSet


    ''作業関連
    Private DB_KBN As String
    Private DB_SET As String
    Private Exe_Pass As String ' プログラム実行パスMAX110
    Private Help_Pass As String
    Private Version As String

    Private INI_FILE As String = "COMMON.INI"
    Private PG_ID As String = "YKMN02"
    Private PG_NAME As String = "日常業務メニュー"
    Private Up_Md As String
    Private up_mode As String ' データベースにおいてのファイルナンバー
    Private Wareki_NM As String
    Private Wareki_Sta_yy As Integer
    Private WK_Dsp_AREA As String
    ''' <summary>
    ''' Captured once when the form is created, so the era year shown in the status bar is not
    ''' updated while the form stays open.
    ''' </summary>
    Private Sys_date As Date = Date.Now
    Private Wk_Sys_yy As Integer
    Private Kei_Seiyy As Integer ' 契約開始日年
    Private Key_Up_Sw As String

    Private Sub YKMN02F_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.KeyPreview = True  'キーイベントの設定

        '   共通設定ファイル読込（DBカテゴリー）
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Me.Close()
            Exit Sub
        End If

        '   共通設定ファイル読込（DB名）
        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Me.Close()
            Exit Sub
        End If

        '   共通設定ファイル読込（実行プログラムＰＡＳＳ）
        Exe_Pass = Iniset.ComminiRard("Bin_Pass")
        If Exe_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        ' 共通設定ファイル読込（ヘルプＰＡＳＳ)
        Help_Pass = Iniset.ComminiRard("Help_Pass")
        If Help_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        ' 共通設定ファイル読込（Version）
        Version = Iniset.ComminiRard("Version")
        If Version = "" Then
            Me.Close()
            Exit Sub
        End If

        '   共通設定ファイル読込（和暦)
        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Me.Close()
            Exit Sub
        End If

        '   共通設定ファイル読込（和暦開始年)
        Wareki_Sta_yy = CInt(Val(Iniset.ComminiRard("Wareki_Sta_yy")))
        ' An Integer compared with Nothing is compared with 0, so a missing or non-numeric value
        ' (Val returns 0) closes the form here.
        If Wareki_Sta_yy = Nothing Then
            Me.Close()
            Exit Sub
        End If
        ' The era year is the current year minus the configured start year: if the year is 7 past
        ' the start, the text becomes Wareki_NM & "07". Values above 99 print all their digits.
        WK_Dsp_AREA = CStr(Sys_date.Year - Wareki_Sta_yy)
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        '   タイトル設定
        Me.Text = PG_ID & "[" & PG_NAME & "] "

        '   契約開始日の和暦の開始年（画面に表示している契約期間の画面の年と同じ）
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy
        ' Hides the calling menu while this one is open; Form1_Closing makes it visible again.
        YKMN00F.Visible = False

        ' *****************************************************************
        '選択
        With clsNum
            ' MaxLen 1 with no sign, decimal point or comma means the box can hold at most one
            ' digit, which the range check in LostFocus relies on.
            .SetText(Me.Text_kaku)
            .Comma = False           'コンマ編集（true=する）
            .MaxLen = 1             '入力許容桁数
            .UseDec = False           '小数点（true=有り)
            .ZeroStart = False      '0始まり(true=有り)
            .UseSetFocus = True      'フォーカスセット（true=動作する）
            .Mainasu = False        '符号（true=有り)
        End With

    End Sub

    ''' <summary>
    ''' タイマー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Mid from position 5 drops the first four characters of the date-time text, and the era
        ' label takes their place; the trailing spaces pad the status label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) & "     "

    End Sub

    ''' <summary>
    ''' 選択（GotFocus)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        '   指定されたテキストボックスに対して初期処理を行う
        With clsNum
            ' Rebinds the helper on every entry, so the digit limits still hold after focus comes
            ' back from a child program.
            .SetText(Me.Text_kaku)
            .Comma = False           'コンマ編集（true=する）
            .MaxLen = 1             '入力許容桁数
            .UseDec = False           '小数点（true=有り)
            .ZeroStart = False      '0始まり(true=有り)
            .UseSetFocus = True      'フォーカスセット（true=動作する）
            .Mainasu = False        '符号（true=有り)
        End With
        Labe_Memo.Text = "選択してください　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        ' Clearing on entry means each visit starts with an empty box, so LostFocus only sees the
        ' digit typed during this visit.
        Me.Text_kaku.Text = ""
    End Sub

    ''' <summary>
    ''' 選択(キーダウンイベント)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub text_kaku_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

        '   キーダウンイベント
        '   システムコールキー判定（Escape)
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            ''   Escapeキーが押されたとき
            Me.Text_kaku.Text = ""
            ' 呼出元のプログラムを表示する
            YKMN00F.Visible = True
            ' Close raises Form1_Closing, which also shows YKMN00F, so the caller is shown on
            ' every exit path and not only by Esc.
            Me.Close()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' 選択（LostFocus)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Text_kaku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        ' An empty box becomes "0", which fails the range check below, so leaving the box without
        ' a digit clears it and returns focus to it.
        If Text_kaku.Text = "" Then
            Me.Text_kaku.Text = "0"
        End If

        ' This is a string comparison on a single character, so only "1" through "5" pass. For
        ' example, "7" is greater than "5" and goes to the Else branch.
        If Me.Text_kaku.Text >= "1" And Me.Text_kaku.Text <= "5" Then
            ' Each branch blocks the UI thread in WaitForExit, so this form is hidden and does not
            ' respond until the child program exits. Text_kaku.Focus then raises Enter again,
            ' which clears the box for the next choice.
            If Me.Text_kaku.Text = "1" Then

                ' Exe_Pass is joined without a separator, so the Bin_Pass setting must end with a
                ' path separator for the file name to resolve.
                myProcess.StartInfo.FileName = Exe_Pass & "YK1I01.exe"
                Call myProcess.Start()
                Me.Visible = False       ' 実行プログラムを非表示

                myProcess.WaitForExit()  ' 子プロセスの終了を待機する
                myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
                myProcess.Dispose()
                Me.Visible = True        ' 実行プログラムを再表示
                Text_kaku.Focus()

            End If

            If Me.Text_kaku.Text = "2" Then

                myProcess.StartInfo.FileName = Exe_Pass & "YK1I02.exe"
                Call myProcess.Start()
                Me.Visible = False       ' 実行プログラムを非表示

                myProcess.WaitForExit()  ' 子プロセスの終了を待機する
                myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
                myProcess.Dispose()
                Me.Visible = True        ' 実行プログラムを再表示
                Text_kaku.Focus()

            End If

            If Me.Text_kaku.Text = "3" Then
                myProcess.StartInfo.FileName = Exe_Pass & "YK1I03.exe"
                Call myProcess.Start()
                Me.Visible = False       ' 実行プログラムを非表示

                myProcess.WaitForExit()  ' 子プロセスの終了を待機する
                myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
                myProcess.Dispose()
                Me.Visible = True        ' 実行プログラムを再表示
                Text_kaku.Focus()
            End If

            If Me.Text_kaku.Text = "4" Then
                myProcess.StartInfo.FileName = Exe_Pass & "YK1I04.exe"
                Call myProcess.Start()
                Me.Visible = False       ' 実行プログラムを非表示

                myProcess.WaitForExit()  ' 子プロセスの終了を待機する
                myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
                myProcess.Dispose()
                Me.Visible = True        ' 実行プログラムを再表示
                Text_kaku.Focus()
            End If

            If Me.Text_kaku.Text = "5" Then
                myProcess.StartInfo.FileName = Exe_Pass & "YK1I05.exe"
                Call myProcess.Start()
                Me.Visible = False       ' 実行プログラムを非表示

                myProcess.WaitForExit()  ' 子プロセスの終了を待機する
                myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
                myProcess.Dispose()
                Me.Visible = True        ' 実行プログラムを再表示
                Text_kaku.Focus()
            End If

        Else
            ' Any character outside 1 to 5 lands here; the box is cleared and keeps focus, so only
            ' a valid digit or Esc leads anywhere.
            Text_kaku.Text = ""
            Text_kaku.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs the same sequence as the digit "1" branch of LostFocus: start YK1I01.exe, hide, wait,
    ''' then show again and refocus.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        myProcess.StartInfo.FileName = Exe_Pass & "YK1I01.exe"
        Call myProcess.Start()
        Me.Visible = False       ' 実行プログラムを非表示

        myProcess.WaitForExit()  ' 子プロセスの終了を待機する
        myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
        myProcess.Dispose()
        Me.Visible = True        ' 実行プログラムを再表示
        Text_kaku.Focus()

    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, but for YK1I02.exe (digit "2").
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        myProcess.StartInfo.FileName = Exe_Pass & "YK1I02.exe"
        Call myProcess.Start()
        Me.Visible = False       ' 実行プログラムを非表示

        myProcess.WaitForExit()  ' 子プロセスの終了を待機する
        myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
        myProcess.Dispose()
        Me.Visible = True        ' 実行プログラムを再表示
        Text_kaku.Focus()


    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, but for YK1I03.exe (digit "3").
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        myProcess.StartInfo.FileName = Exe_Pass & "YK1I03.exe"
        Call myProcess.Start()
        Me.Visible = False       ' 実行プログラムを非表示

        myProcess.WaitForExit()  ' 子プロセスの終了を待機する
        myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
        myProcess.Dispose()
        Me.Visible = True        ' 実行プログラムを再表示
        Text_kaku.Focus()

    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, but for YK1I04.exe (digit "4").
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        myProcess.StartInfo.FileName = Exe_Pass & "YK1I04.exe"
        Call myProcess.Start()
        Me.Visible = False       ' 実行プログラムを非表示

        myProcess.WaitForExit()  ' 子プロセスの終了を待機する
        myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
        myProcess.Dispose()
        Me.Visible = True        ' 実行プログラムを再表示
        Text_kaku.Focus()

    End Sub

    ''' <summary>
    ''' Same sequence as Button1_Click, but for YK1I05.exe (digit "5").
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        myProcess.StartInfo.FileName = Exe_Pass & "YK1I05.exe"
        Call myProcess.Start()
        Me.Visible = False       ' 実行プログラムを非表示

        myProcess.WaitForExit()  ' 子プロセスの終了を待機する
        myProcess.Close()        ' ウィンドウの間にあるプロセスをすべては閉じる
        myProcess.Dispose()
        Me.Visible = True        ' 実行プログラムを再表示
        Text_kaku.Focus()

    End Sub

    Private Sub 操作説明書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作説明書ToolStripMenuItem.Click

        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        ' Unlike the program launchers, this does not wait or hide the form. Help_Pass, like
        ' Exe_Pass, must end with a separator.
        myProcess.StartInfo.FileName = Help_Pass & "操作マニュアル.pdf"
        Call myProcess.Start()
        ' Disposing only releases the Process object; the document viewer that was started keeps
        ' running.
        myProcess.Dispose()

        Return

    End Sub

    ''' <summary>
    ''' Fires on every close, including the early closes in Load when a setting is missing, so the
    ''' calling menu is always restored.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' 呼出元のプログラムを表示する
        YKMN00F.Visible = True

    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Dim strMsg As String
        ' Shows the Version string read from the ini file in Load; Load guarantees it is not
        ' empty.
        strMsg = "Version " & Version

        'メッセージを出力
        MessageBox.Show(strMsg, "Ｖｅｒｓｉｏｎ情報", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


    End Sub


    Private Sub 導入手順書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        ' プロセスクラス
        Dim myProcess As New System.Diagnostics.Process

        ' Same pattern as the operation manual item: a different PDF from Help_Pass, opened
        ' without waiting.
        myProcess.StartInfo.FileName = Help_Pass & "導入手順書.pdf"
        Call myProcess.Start()
        myProcess.Dispose()

        Return

    End Sub
End Class
