' Runs a numbered menu form that reads its settings from an INI file, then starts separate
' settings programs and waits for each one to finish. On load it reads the database, folder,
' version and era values through Iniset, and closes if any of them is empty. It also builds an
' era-year prefix once for the status clock and hides the calling YKMN00F form, which
' Form1_Closing shows again. The user either types a digit into Text_kaku, which is acted on when
' the box loses focus, or clicks a button. Both paths start the same executable under Exe_Pass,
' hide this form until that process exits, and then refocus Text_kaku.
Imports GarneNo
Public Class YKMN01F
    '  ==================================================================================
    '
    '       処理名    :        管理情報設定メニュー
    '       ＰＧ名    :        YKMN01F
    '       機能      :        管理情報設定処理を行う。
    '  ----------------------------------------------------------------------------------
    '       作成日    :        2011年06月01日
    '  ==================================================================================
    '
    '   ＩＮＩファイル読込処理
    '
    '   データベースフィールド
    '

    Dim SysErrRog As New ClassErrRog
    Dim Iniset As New GarneNo.ClassIni
    Dim clsNomal As New ClassChraTxt
    Dim clsNum As New ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead     ' マスター読取クラス
    Dim MltRead As New GarneNo.ClassDbIndxMltRade     ' マルチレコード読取クラス
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou        ' マスター更新クラス
    Dim MltIO As New GarneNo.ClassDbIndxMltKou        ' マルチレコード更新クラス
    Dim OrgFormat As New ClassFormat                    ' フォーマットクラス
    Dim OrgMsgBox As New ClassMsgBox                    ' メッセージボックス出力クラス
    Dim DspYMDHMS As New ClassDspDateTime              ' 時間表示処理
    Dim DspGridSet As New ClassOrgGridSet               ' グリッド編集
    Dim DB_KBN As String                                ' DBサーバー区分
    Dim DB_SET As String                                ' DBパス設定
    Dim Exe_Pass As String                              ' EXEフォルダパス
    Dim Help_Pass As String                             ' ヘルプフォルダパス
    Dim Version As String                               ' Version
    '===================================================
    Dim INI_FILE As String = "COMMON.INI"                 ' マスターファイル名
    '-------------------------
    Dim PG_ID As String = "YKMN01"                      ' プログラムＩＤ
    Dim PG_NAME As String = "管理情報設定メニュー"      ' プログラム名称
    '-------------------------
    Dim Up_Md As String                                 ' 作成区分
    Dim up_mode As String                               ' 作成モード
    Dim Wareki_NM As String                             ' 和暦
    Dim Wareki_Sta_yy As Integer                        ' 和暦開始年
    Dim WK_Dsp_AREA As String                           ' 日付編集エリア
    ''' <summary>
    ''' Captured once when the form is created, so the era year built from it in Load does not
    ''' change while the form stays open.
    ''' </summary>
    Dim Sys_date As Date = Date.Now()                   ' システム日付
    Dim Wk_Sys_yy As Integer                            ' 契約日付
    Dim Kei_Seiyy As Integer                            ' 年編集
    Dim Key_Up_Sw As String                             ' BIN判定


    '--------------------------------------------------------------------------------
    '       フォームロード処理
    '
    Private Sub YKMN01F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True                                 ' キープレビュー

        ' 条件名   =   区分値
        '-------------------------------------------------------------------------------
        ' 引数（存在しない場合当該項目名で読込処理を行う)
        '-------------------------------------------------------------------------------
        If DB_KBN = "" Then
            ' An unset String field is Nothing, which VB's = treats as equal to "", so on a fresh
            ' form this read takes place.
            DB_KBN = Iniset.ComminiRard("DB_CAT")           ' データベース区分の読込み        "DB_CAT"
            If DB_KBN = "" Then
                ' Close does not leave this handler, so Exit Sub follows each Close below.
                Me.Close()
                Exit Sub
            End If
        End If

        If DB_SET = "" Then                                 ' データベースパスセット          "DB_SET"
            DB_SET = Iniset.ComminiRard("DB_SET")
            If DB_SET = "" Then
                Me.Close()
                Exit Sub
            End If
        End If

        ' Exe_Pass is joined to program names by plain concatenation below, so the INI value must
        ' already end with a path separator.
        Exe_Pass = Iniset.ComminiRard("Bin_Pass")        ' EXEファイルフォルダの読込み     "Bin_Pass"
        If Exe_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        ' Help_Pass is concatenated the same way with the PDF names in the menu handlers, so it
        ' also needs a trailing separator.
        Help_Pass = Iniset.ComminiRard("Help_Pass")     ' ヘルプフォルダの読込み          "Help_Pass"
        If Help_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        Version = Iniset.ComminiRard("Version")         ' バージョンの読込み              "Version"
        If Version = "" Then
            Me.Close()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")          ' 和暦表記
        If Wareki_NM = "" Then
            Me.Close()
            Exit Sub
        End If

        Integer.TryParse(Iniset.ComminiRard("Wareki_Sta_yy"), Wareki_Sta_yy)  ' 和暦開始年
        ' For an Integer, Nothing is 0, so this closes the form only when the start year reads as
        ' 0. A value that is missing or not numeric is read as 0.
        If Wareki_Sta_yy = Nothing Then
            Me.Close()
            Exit Sub
        End If

        ' The era year is the current year minus the start year from the INI. For example, 2005 -
        ' 2000 = 5 is formatted as "05" and prefixed with Wareki_NM. It is computed only here, so
        ' the clock shows the same prefix for the life of the form.
        WK_Dsp_AREA = CStr(Sys_date.Year - Wareki_Sta_yy)
        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        '       タイトルセット
        '------------------------------------------------------------------------------------
        Me.Text = PG_ID + "[" + PG_NAME + "] "

        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy      ' 契約日初期値
        ' Hides the calling menu while this one is open; Form1_Closing makes it visible again.
        YKMN00F.Visible = False                        ' 呼出し画面の非表示
        '------------------------------------------------------------------------------------
        '     数値項目フォーカス設定
        '     機能   :
        '           引数　　　　１．Ｇｏｔｆｏｃｕｓメインテキストボックス名
        '                   ２．カンマ編集はいはい False
        '                   ３．最大入力可能バイト数 ～１６　ミニマム３
        '                       0 ：無制限
        '                   ４．小数点入力可能かどうか(整数のみは False)
        '                   ５_            ：カンマが表示された時、
        '                               小数点 であれば                       TRUE
        '                               文 字  であれば　０：カンマなし　9:カンマ入り
        '                   ６．ゼロ値の表示が可能かどうか不能の場合Ｆａｌｓｅ
        '                   ７．リードオンリーの時フォーカスをセットするか否か
        '       　　　　　　　Ｆａｌｓｅの場合　次の行に飛ぶ
        '                   ８．真名表示を行うか否か
        '                        ｔｒｕｅの場合、この項目の次のテキストボックスに
        '                        真名出力を行う        MAIN_TEXT_BOX.tag　に設定


        With clsNum
            ' These are the same settings that Text_kaku_Enter reapplies each time the box gains
            ' focus.
            .SetText(Text_kaku)                            ' テキストボックス　オブジェクト名
            .Comma = False                                 ' カンマ無し
            .MaxLen = 1                                    ' 入力可能バイト数
            .UseDec = False                                ' 小数点入力可能
            .ZeroStart = False                             ' ゼロ値の表示
            .UseSetFocus = True                            ' フォーカス処理
            .Mainasu = False                               ' 真名の設定
        End With

    End Sub
    '------------------------------------------------------------------------------
    ' 　　時間表示
    '
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Mid from position 5 drops the first four characters of DspDateTimeFuc's text and keeps
        ' up to 100 characters after them. The era prefix built in Load is put in front, and the
        ' trailing spaces pad the label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100) + "     "
    End Sub
    '=========================================================================================================
    Private Sub Text_kaku_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter
        ' Every menu path ends with Text_kaku.Focus(), so this handler is where the settings are
        ' restored and the box is cleared for the next choice.
        With clsNum
            .SetText(Text_kaku)                            ' テキストボックス　オブジェクト名
            .Comma = False                                 ' カンマ無し
            .MaxLen = 1                                    ' 入力可能バイト数
            .UseDec = False                                 ' 小数点入力可能
            .ZeroStart = False                             ' ゼロ値の表示
            .UseSetFocus = True                            ' フォーカス処理
            .Mainasu = False                               ' 真名の設定
        End With
        Labe_Memo.Text = "選択してください　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        Text_kaku.Text = ""
    End Sub
    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
        Dim pp As New Process

        ' Escape clears the box, shows the caller and closes. Close does not leave the handler,
        ' but the key checks below cannot match because the key is Escape.
        If e.KeyCode = Keys.Escape Then
            Text_kaku.Text = ""
            YKMN00F.Visible = True
            Me.Close()
        End If
        ' = binds tighter than And, so this is e.Control And (KeyCode = F10), both Booleans.
        ' Ctrl+F10, F11 and F12 only show the notice and keep focus in the box.
        If e.Control And e.KeyCode = Keys.F10 Then
            MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Text_kaku.Focus()
        End If
        If e.Control And e.KeyCode = Keys.F11 Then
            MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Text_kaku.Focus()
        End If
        If e.Control And e.KeyCode = Keys.F12 Then
            MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Text_kaku.Focus()
        End If
    End Sub

    Private Sub Text_kaku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        Dim pp As New Process
        ' An empty box becomes "0", which fails the range test below and goes to the Else branch,
        ' so leaving the box empty ends with it cleared and refocused.
        If Text_kaku.Text = "" Then
            Text_kaku.Text = "0"
        End If
        ' This is a string comparison. "1" through "6" pass, while for example "0" < "1" and "7" >
        ' "6" both fall to Else.
        If Text_kaku.Text >= "1" And Text_kaku.Text <= "6" Then
            If Text_kaku.Text = "1" Then
                ' Each launch follows one pattern: start the program from Exe_Pass, hide this
                ' form, block until the program exits, release the Process, then show this form
                ' and refocus the box. WaitForExit runs on the UI thread, so this form's timer and
                ' input are not processed while the child runs. Start throws if the file cannot be
                ' found, and nothing here catches it.
                pp.StartInfo.FileName = Exe_Pass + "YK1M07.exe"
                pp.Start()
                Me.Visible = False
                pp.WaitForExit()
                pp.Close()
                pp.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

            ' The same pattern as choice 1 with a different program; each If tests the same text,
            ' so only one digit can match.
            If Text_kaku.Text = "2" Then
                pp.StartInfo.FileName = Exe_Pass + "YK1M06.exe"
                pp.Start()
                Me.Visible = False
                pp.WaitForExit()
                pp.Close()
                pp.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

            If Text_kaku.Text = "3" Then
                pp.StartInfo.FileName = Exe_Pass + "YK1M05.exe"
                pp.Start()
                Me.Visible = False
                pp.WaitForExit()
                pp.Close()
                pp.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

            If Text_kaku.Text = "4" Then
                pp.StartInfo.FileName = Exe_Pass + "YK1M04.exe"
                pp.Start()
                Me.Visible = False
                pp.WaitForExit()
                pp.Close()
                pp.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

            ' Choice 5 only shows the notice; no program is started.
            If Text_kaku.Text = "5" Then
                MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Text_kaku.Focus()
            End If

            If Text_kaku.Text = "6" Then
                pp.StartInfo.FileName = Exe_Pass + "YK1M08.exe"
                pp.Start()
                Me.Visible = False
                pp.WaitForExit()
                pp.Close()
                pp.Dispose()
                Me.Visible = True
                Text_kaku.Focus()
            End If

        Else
            ' Anything outside "1" to "6" is erased and focus is requested back to the box.
            Text_kaku.Text = ""
            Text_kaku.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pp As New Process
        ' Button1 to Button4 and Button8 repeat the launches of choices 1, 2, 3, 4 and 6 directly,
        ' without going through Text_kaku.
        pp.StartInfo.FileName = Exe_Pass + "YK1M07.exe"
        pp.Start()
        Me.Visible = False
        pp.WaitForExit()
        pp.Close()
        pp.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim pp As New Process
        pp.StartInfo.FileName = Exe_Pass + "YK1M06.exe"
        pp.Start()
        Me.Visible = False
        pp.WaitForExit()
        pp.Close()
        pp.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim pp As New Process
        pp.StartInfo.FileName = Exe_Pass + "YK1M05.exe"
        pp.Start()
        Me.Visible = False
        pp.WaitForExit()
        pp.Close()
        pp.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim pp As New Process
        pp.StartInfo.FileName = Exe_Pass + "YK1M04.exe"
        pp.Start()
        Me.Visible = False
        pp.WaitForExit()
        pp.Close()
        pp.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    ''' <summary>
    ''' Matches choice 5: the notice is shown and no program is started.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Text_kaku.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Text_kaku.Focus()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Text_kaku.Focus()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim pp As New Process
        pp.StartInfo.FileName = Exe_Pass + "YK1M08.exe"
        pp.Start()
        Me.Visible = False
        pp.WaitForExit()
        pp.Close()
        pp.Dispose()
        Me.Visible = True
        Text_kaku.Focus()
    End Sub

    Private Sub 操作説明書ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 操作説明書ToolStripMenuItem.Click
        Dim pp As New Process
        ' Starts the manual under Help_Pass and returns at once without waiting. Disposing the
        ' Process object here does not end the started viewer.
        pp.StartInfo.FileName = Help_Pass + "操作マニュアル.pdf"
        pp.Start()
        pp.Dispose()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs on every close of this form, so the YKMN00F menu hidden in Load becomes visible
        ' again whichever path closed it.
        YKMN00F.Visible = True
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' Shows the Version value that Load read from the INI file; Load closes the form if that
        ' value is empty, so it is set whenever this menu is reachable.
        Dim Ver_Info As String = "Version " + Version
        MessageBox.Show(Ver_Info, "Ｖｅｒｓｉｏｎ情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub 導入手順書ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        Dim pp As New Process
        ' Same as the manual item: opens the install guide under Help_Pass without waiting for it.
        pp.StartInfo.FileName = Help_Pass + "導入手順書.pdf"
        pp.Start()
        pp.Dispose()
    End Sub
End Class
