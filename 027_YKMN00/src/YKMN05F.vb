' A menu screen that reads its settings from the common INI helper and closes at once if any one
' is blank or, for the start year, zero. It shows an era-year prefix in a status bar that a timer
' redraws, and hides YKMN00F while open and shows it again on close. A one-digit choice box, two
' buttons and the menu items give the user's options. In this build, choices 1 and 3 and both
' buttons only show a trial-version notice, and the menu items open PDF manuals or show the
' version.
Option Strict Off
Option Explicit On
Imports GarneNo
Public Class YKMN05F
    Dim SysErrRog As New ClassErrRog
    Dim Iniset As New ClassIni
    '項目クラス
    Dim clsNomal As New ClassChraTxt
    Dim clsNum As New ClassNumTxt

    Dim claComb As New ClassComboTxt
    Dim MstRead As New ClassDbIndxMSTRead
    Dim MltRead As New ClassDbIndxMltRade
    Dim MstIO As New ClassDbIndxMSTKou
    Dim MltIO As New ClassDbIndxMltKou

    Dim OrgFormat As New ClassFormat
    Dim OrgMsgBox As New ClassMsgBox
    Dim DspYMDHMS As New ClassDspDateTime
    Dim DspGridSet As New ClassOrgGridSet

    Dim DB_KBN As String
    Dim DB_SET As String
    Dim Exe_Pass As String
    Dim Help_Pass As String
    Dim Version As String

    Dim INI_FILE As String = "COMMON.INI"
    Dim PG_ID As String = "YKMN05"
    Dim PG_NAME As String = "データ保管･復旧処理"

    Dim Up_Md As String
    Dim up_mode As String

    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String
    ''' <summary>
    ''' Captured once when the form is built, so the era year stays fixed while the form is open,
    ''' even though the timer text is refreshed.
    ''' </summary>
    Dim Sys_date As Date = Date.Now
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer

    Dim Key_Up_Sw As String

    ''' <summary>
    ''' Settings are read in this order, and the first blank value closes the form, so later
    ''' settings are never read. Every setting is checked, so the handlers below can rely on
    ''' non-empty values.
    ''' </summary>
    Private Sub YKMN04F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '全てのキーイベントをフォームで受け取る
        Me.KeyPreview = True

        '' 共通項目
        DB_KBN = Iniset.ComminiRard("DB_CAT")
        If DB_KBN = "" Then
            Me.Close()
            Exit Sub
        End If

        DB_SET = Iniset.ComminiRard("DB_SET")
        If DB_SET = "" Then
            Me.Close()
            Exit Sub
        End If

        Exe_Pass = Iniset.ComminiRard("Bin_Pass")
        If Exe_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        Help_Pass = Iniset.ComminiRard("Help_Pass")
        If Help_Pass = "" Then
            Me.Close()
            Exit Sub
        End If

        Version = Iniset.ComminiRard("Version")
        If Version = "" Then
            Me.Close()
            Exit Sub
        End If

        Wareki_NM = Iniset.ComminiRard("Wareki")
        If Wareki_NM = "" Then
            Me.Close()
            Exit Sub
        End If

        ' Val turns non-numeric text into 0, which also closes the form.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Me.Close()
            Exit Sub
        End If

        ' For example, with Wareki_Sta_yy 2018 and a current year of 2024, the difference is 6 and
        ' the prefix becomes the era name followed by "06". The number is stored in a String field
        ' and converted back by CInt, which works because Option Strict is off.
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy

        WK_Dsp_AREA = Wareki_NM + Format(CInt(WK_Dsp_AREA), "00")

        ''画面項目設定
        Me.Text = PG_ID + "[" + PG_NAME + "] "

        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy

        ' Form1_Closing sets this back to visible, so the menu form reappears however this form
        ' closes.
        YKMN00F.Visible = False

        ' Limits the choice box to a single digit with no comma, decimal point, leading zero or
        ' minus sign.
        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'ステータスバーを定期的に書き換える
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & (Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100)) & "     "
    End Sub

    ''' <summary>
    ''' Applies the same input rules as Load again and clears the box, so each visit starts empty.
    ''' </summary>
    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        With clsNum
            .SetText(Text_kaku)
            .Comma = False
            .MaxLen = 1
            .UseDec = False
            .ZeroStart = False
            .UseSetFocus = True
            .Mainasu = False
        End With
        Labe_Memo.Text = "選択してください　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"

        Text_kaku.Text = ""

    End Sub

    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown
        ' Clears the box first, so the Leave handler that runs as the form closes finds it empty.
        If e.KeyCode = Keys.Escape Then
            Text_kaku.Text = ""
            YKMN00F.Visible = True
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Focus is always sent back to the box. Choices 1 and 3 show the notice, and anything else is
    ''' cleared. An empty box becomes "0", then falls into the clearing branch.
    ''' </summary>
    Private Sub Text_kaku_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Leave
        Dim myPro As New System.Diagnostics.Process
        Dim Chk_BoK As String

        If Text_kaku.Text = "" Then
            Text_kaku.Text = "0"
        End If

        If Text_kaku.Text = "1" Or Text_kaku.Text = "3" Then
            If Text_kaku.Text = "1" Then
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
    ''' Shows the same notice as choices 1 and 3 and sends focus back to the choice box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Text_kaku.Focus()
    End Sub

    ''' <summary>
    ''' Same behaviour as Button1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MessageBox.Show("体験版の為、この機能は使用できません！", "賃貸管理システム", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Text_kaku.Focus()
    End Sub

    Private Sub 操作説明書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作説明書ToolStripMenuItem.Click
        Dim myPro As New System.Diagnostics.Process
        ' Help_Pass is joined with no separator added, so the setting must already end with one
        ' for the path to resolve.
        myPro.StartInfo.FileName = Help_Pass + "操作マニュアル.pdf"
        myPro.Start()
        ' Dispose only frees this Process object; the started viewer keeps running.
        myPro.Dispose()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        YKMN00F.Visible = True
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' Version was checked for blank on load, so the message always has text after "Version ".
        Dim Ver_Msg As String = "Version " + Version

        MessageBox.Show(Ver_Msg, "Ｖｅｒｓｉｏｎ情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    Private Sub 導入手順書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        Dim myPro As New System.Diagnostics.Process

        ' Built the same way as the manual path, so it also needs Help_Pass to end with a
        ' separator.
        myPro.StartInfo.FileName = Help_Pass + "導入手順書.pdf"
        myPro.Start()
        myPro.Dispose()
    End Sub

End Class
