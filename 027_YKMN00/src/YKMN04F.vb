' Runs a year-end update menu screen. It reads its settings through the ini class, shows the
' current era year in a status bar, and acts on a one-digit choice typed into a text box or made
' with a button. Choice 1 starts an external program from the configured binary path and hides
' this form until that program exits. Choices 2 and 3 only show a message that the feature is
' unavailable in the trial version. The parent menu form is hidden while this form is open and
' shown again when it closes, and the help menu items open PDF files from the configured help
' path.
Imports GarneNo
Imports System.ComponentModel
Public Class YKMN04F
    '*** 賃貸管理システム ***

    Dim SysErrRog As New ClassErrRog               'カスタムエラーログONEWロジック
    Dim Iniset As New ClassIni                     'iniファイル取得
    Dim clsNomal As New ClassChraTxt               'テキストボックス共通編集処理クラス
    Dim clsNum As New ClassNumTxt                  '数値値専用
    Dim claComb As New ClassComboTxt               'コンボボックスクラス
    Dim MstRead As New ClassDbIndxMSTRead          '単一レコードDB読込
    Dim MltRead As New ClassDbIndxMltRade          '複数レコードDB読込
    Dim MstIO As New ClassDbIndxMSTKou             '単一レコードDB書込
    Dim MltIO As New ClassDbIndxMltKou             '複数レコードDB書込
    Dim OrgFormat As New ClassFormat               '--- 共通フォーマット処理 ---
    Dim OrgMsgBox As New ClassMsgBox               '--- 共通メッセージボックス処理 ---
    Dim DspYMDHMS As New ClassDspDateTime          '年月日時分秒表示
    Dim DspGridSet As New ClassOrgGridSet          'グリッドの状態初期化

    Dim DB_KBN As String                           'DB区分取得
    Dim DB_SET As String                           'DB名称
    Dim Exe_Pass As String                         'EXEｱﾌﾟﾘｹ-ｼｮﾝパス格納
    Dim Help_Pass As String                        'ヘルプパス格納

    Dim Version As String                          'Version格納
    '---> 20061023 追加
    Dim INI_FILE As String = "COMMON.INI"          'INI_FILE設定
    Dim PG_ID As String = "YKMN04"                 'Pgid設定
    Dim PG_NAME As String = "決算更新メニュー" 'Pg_name設定
    Dim Up_Md As String                            '更新処理モード(I:新規,U:更新)
    Dim up_mode As String                          'DB更新より戻り値
    Dim Wareki_NM As String                        '元号名称
    Dim Wareki_Sta_yy As Integer                   '開始される年度
    Dim WK_Dsp_AREA As String                      '処理年度表示エリア
    '<--- 20061023 追加 End
    Dim Sys_date As Date = System.DateTime.Now     'システム日付退避(年度チェック用)
    Dim Wk_Sys_yy As Integer                       '年度チェック領域
    Dim Kei_Seiyy As Integer                       '計算用西暦年
    Dim Key_Up_Sw As String                        'Key操作フラグ

    Private Sub YKMN04F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        '初期処理

        DB_KBN = Iniset.ComminiRard("DB_CAT")
        ' Each required ini key is checked in turn, and the first empty one closes the form before
        ' the rest are read, so later fields may stay unset.
        If DB_KBN = "" Then
            Me.Close()
            Return
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Me.Close()
            Return
        End If

        Exe_Pass = Iniset.ComminiRard("Bin_Pass")
        If Exe_Pass = "" Then
            Me.Close()
            Return
        End If

        Help_Pass = Iniset.ComminiRard("Help_Pass")
        If Help_Pass = "" Then
            Me.Close()
            Return
        End If

        Version = Iniset.ComminiRard("Version")
        If Version = "" Then
            Me.Close()
            Return
        End If

        '----------------------------------------------------------
        'INIファイルから元号と年度名称及び開始年度の取得
        '----------------------------------------------------------

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Me.Close()
            Return
        End If

        ' A missing or non-numeric value leaves Wareki_Sta_yy at 0 because TryParse fails; an
        ' explicit 0 is treated the same way, and both close the form.
        Integer.TryParse(Iniset.ComminiRard("Wareki_Sta_yy"), Wareki_Sta_yy)
        If Wareki_Sta_yy = 0 Then
            Me.Close()
            Return
        End If

        ' The era year is the calendar year minus the configured start year, padded to two digits;
        ' for example, a start year of 2000 and a current year of 2007 give "07", which is
        ' appended to the era name.
        WK_Dsp_AREA = CStr(Sys_date.Year - Wareki_Sta_yy)
        WK_Dsp_AREA = Wareki_NM & Format((CInt(WK_Dsp_AREA)), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "

        Wk_Sys_yy = (Sys_date.Year - Wareki_Sta_yy) '現在使用している年度を取得
        ' The calling menu form is hidden here and made visible again by the Closing handler and
        ' the Escape key.
        YKMN00F.Visible = False

        ' Limits the choice box to one digit with no comma, decimal, sign or leading zero, so only
        ' single characters reach the LostFocus dispatch.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False              'ｶﾝﾏ編集(True:する False:しない)
            .MaxLen = 1                 'ﾚﾝｸﾞｽ
            .UseDec = False             '小数点(True:使う False:使わない)
            .ZeroStart = False          '先頭の0(True:有 False:無)
            .UseSetFocus = True         'ワークに設定(True:する False:しない)
            .Mainasu = False            'ﾏｲﾅｽ表示(True:有 False:無)
        End With

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'ステータスバーを定期的に書き換える
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & (Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100)) & "     "
    End Sub

    ''' <summary>
    ''' Rebinds the numeric settings and clears the box on every entry, so a choice made earlier is
    ''' never applied again when focus returns.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        'テキストエンター時
        With clsNum
            .SetText(Text_kaku)
            .Comma = False              'ｶﾝﾏ編集(True:する False:しない)
            .MaxLen = 1                 'ﾚﾝｸﾞｽ
            .UseDec = False             '小数点(True:使う False:使わない)
            .ZeroStart = False          '先頭の0(True:有 False:無)
            .UseSetFocus = True         'ワークに設定(True:する False:しない)
            .Mainasu = False            'ﾏｲﾅｽ表示(True:有 False:無)
        End With

        Labe_Memo.Text = "選択してください" & "　　　　　　　　　　" & "　　　　　　　　　　" & "　　　　　　　　　　" & "　　　" & "Ｅｓｃ：終了"
        Text_kaku.Text = ""
    End Sub

    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
        'キーダウンイベント。エスケープキーが押されると、終了

        If e.KeyCode = Keys.Escape Then
            ' Clearing the text first matters because closing the form can raise LostFocus, and an
            ' empty box then becomes "0", which starts nothing.
            Text_kaku.Text = ""
            YKMN00F.Visible = True
            Me.Close()
        End If

    End Sub

    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        '入力した値により画面遷移をする
        Dim P As New Process

        ' An empty box is turned into "0" so that it falls into the else branch, which clears the
        ' box and takes focus back.
        If Text_kaku.Text = "" Then
            Text_kaku.Text = "0"
        End If

        ' This is a string comparison; with one character allowed, only "1", "2" and "3" pass, and
        ' other digits such as "0" or "4" are cleared.
        If Text_kaku.Text >= "1" And Text_kaku.Text <= "3" Then
            If Text_kaku.Text = "1" Then
                P.StartInfo.FileName = Exe_Pass & "YK1P11.exe"
                P.Start()
                Me.Visible = False
                ' WaitForExit blocks this form's thread until the child program ends, so the form
                ' stays hidden and takes no input until then.
                P.WaitForExit()
                P.Close()
                P.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

            If Text_kaku.Text = "2" Then
                MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Text_kaku.Focus()
            End If

            If Text_kaku.Text = "3" Then

                MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Text_kaku.Focus()
            End If
        Else
            Text_kaku.Text = ""
            Text_kaku.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Does the same launch as choice 1 in LostFocus; the two copies need to be changed together.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim P As New Process

        P.StartInfo.FileName = Exe_Pass & "YK1P11.exe"
        P.Start()
        Me.Visible = False
        P.WaitForExit()
        P.Close()
        P.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Text_kaku.Focus()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Text_kaku.Focus()
    End Sub

    Private Sub 操作説明書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作説明書ToolStripMenuItem.Click
        Dim myProcess As New Process

        myProcess.StartInfo.FileName = Help_Pass & "操作マニュアル.pdf"
        myProcess.Start()
        ' Dispose only releases this Process object and does not wait for the PDF viewer or close
        ' it.
        myProcess.Dispose()
    End Sub

    ''' <summary>
    ''' This runs on every close that raises Closing, including the Escape path, so the parent form
    ''' reappears however this screen ends.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        YKMN00F.Visible = True
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        Dim strMSG As String

        ' Shows the Version value read from the ini file in Load, which is never empty at this
        ' point because Load closes the form when it is.
        strMSG = "Version " & Version
        MessageBox.Show(strMSG, "Ｖｅｒｓｉｏｎ情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub 導入手順書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        Dim myProcess As New Process

        myProcess.StartInfo.FileName = Help_Pass & "導入手順書.pdf"
        myProcess.Start()
        myProcess.Dispose()
    End Sub


End Class
