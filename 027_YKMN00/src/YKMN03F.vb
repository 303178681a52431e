' A report menu form. On load it reads required settings, closes at once if any is missing, then
' hides YKMN00F and sets up a two-digit numeric entry box. A typed choice from 01 to 10, or one of
' ten buttons, starts the matching YK1Pnn.exe from the configured binary folder. The menu hides
' while that program runs and blocks until it exits, then shows itself again. A timer keeps the
' status bar showing an era-based year plus the current date and time. Closing the form makes
' YKMN00F visible again, and the help menu items open PDF files from the configured help folder.
Option Strict Off
Option Explicit On 
Imports GarneNo

Public Class YKMN03F
    Dim SysErrRog As New ClassErrRog
    Dim Iniset As New ClassIni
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

    Dim DB_KBN As String                '// (コメント)処理領域のグローバル宣言

    Dim DB_SET As String                '// (コメント)処理領域のグローバル宣言

    Dim Exe_Pass As String                '// (コメント)処理領域のグローバル宣言

    Dim Help_Pass As String                '// (コメント)処理領域のグローバル宣言

    Dim Version As String                '// (コメント)処理領域のグローバル宣言


    Dim INI_FILE As String = "COMMON.INI"
    ''' <summary>
    ''' PG_ID and PG_NAME are joined into the window title during Load.
    ''' </summary>
    Dim PG_ID As String = "YKMN03"
    Dim PG_NAME As String = "帳票出力メニュー"

    Dim Up_Md As String
    Dim up_mode As String

    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    Dim WK_Dsp_AREA As String

    ''' <summary>
    ''' Captured once when the form instance is created; the era year in the status bar is computed
    ''' from it in Load and is not refreshed afterwards.
    ''' </summary>
    Dim Sys_date As Date = Date.Now()
    Dim Wk_Sys_yy As Integer
    Dim Kei_Seiyy As Integer
    Dim Key_Up_Sw As String


    Private Sub YKMN03F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets the form receive key events before the focused control does.
        Me.KeyPreview = True

        ' Each required setting is read and checked in turn; an empty value closes the form before
        ' YKMN00F is hidden, so the calling screen is left as it was.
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

        ' Program names are appended directly to this value, so the configured Bin_Pass must
        ' already end with a path separator; Help_Pass is used the same way.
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

        ' Val returns 0 for empty or non-numeric text, so either case closes the form just like a
        ' missing setting.
        Wareki_Sta_yy = Val(Iniset.ComminiRard("Wareki_Sta_yy"))
        If Wareki_Sta_yy = 0 Then
            Me.Close()
            Exit Sub
        End If

        ' Example: if the current year minus Wareki_Sta_yy is 7, Format gives "07" and the status
        ' prefix becomes Wareki_NM followed by "07"; a difference of 12 gives "12".
        WK_Dsp_AREA = Sys_date.Year - Wareki_Sta_yy
        WK_Dsp_AREA = Wareki_NM & Format(CInt(WK_Dsp_AREA), "00")

        Me.Text = PG_ID & "[" & PG_NAME & "] "
        Wk_Sys_yy = Sys_date.Year - Wareki_Sta_yy

        ' Hidden only after every setting is valid; Form1_Closing shows it again.
        YKMN00F.Visible = False

        'Text_kaku
        '数字限定のテキストボックスの設定をする

        With clsNum

            ' Configures Text_kaku as a two-digit numeric box without commas, decimals or a minus
            ' sign; the same settings are reapplied on every Enter.
            .SetText(Text_kaku)   'クラス初期化処理
            .Comma = False          '//3桁ごとの「，」出力指定
            .MaxLen = 2            '//最大長指示
            .UseDec = False         '//小数文字指定
            .ZeroStart = True      '//ゼロスタート指定
            .UseSetFocus = True
            .Mainasu = False
        End With


    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Takes DspDateTimeFuc's text from its fifth character onward and puts the era year in
        ' front of it; trailing spaces pad the label.
        ToolStripStatusLabel1.Text = WK_Dsp_AREA + Mid(DspYMDHMS.DspDateTimeFuc, 5, 100) + "     "
    End Sub

    Private Sub Text_kaku_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.Enter

        With clsNum

            ' Reapplied each time the box gains focus, so the numeric-entry settings are in place
            ' before every new choice.
            .SetText(Text_kaku)   'クラス初期化処理
            .Comma = False          '//3桁ごとの「，」出力指定
            .MaxLen = 2            '//最大長指示
            .UseDec = False         '//小数文字指定
            .ZeroStart = True      '//ゼロスタート指定
            .UseSetFocus = True
            .Mainasu = False
        End With

        ' Prompt shown on entry, with the Esc hint on the right; the box is cleared so each visit
        ' starts empty.
        Labe_Memo.Text = "選択してください　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　　Ｅｓｃ：終了"
        Text_kaku.Text = ""

    End Sub


    Private Sub text_kaku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text_kaku.KeyDown

        ' Esc abandons the menu: clears the entry, shows YKMN00F again and closes this form.
        If e.KeyCode = Keys.Escape Then
            Text_kaku.Text = ""
            YKMN00F.Visible = True
            Me.Close()
        End If
    End Sub

    Private Sub Text_kaku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_kaku.LostFocus
        ' One Process object is created for this focus loss and used by whichever branch matches
        ' the entered value.
        Dim p As System.Diagnostics.Process = New Process()

        ' An empty entry becomes "00", which fails the range test below and so takes the Else path
        ' to clear and refocus.
        If Text_kaku.Text = "" Then
            Text_kaku.Text = "00"
        End If
        ' Ordinary string comparison: "07" lies between "01" and "10" character by character and
        ' passes; "00" and "11" fall outside and are rejected.
        If (Text_kaku.Text >= "01") And (Text_kaku.Text <= "10") Then

            If Text_kaku.Text = "01" Then

                ' The launch pattern is the same for every value: start the program, hide this
                ' menu, wait for the program to exit, release the Process, then show the menu
                ' again.
                p.StartInfo.FileName = Exe_Pass + "YK1P01.exe"
                p.Start()

                ' Hidden only after Start succeeds; if Start throws, the menu stays visible.
                Me.Visible = False '今の画面を非表示にする

                ' Blocks the UI thread until the report program exits, so the hidden menu cannot
                ' react to input in the meantime.
                p.WaitForExit()

                '終了した時
                p.Close()
                ' Releases this form's handle to the finished process; the child program has
                ' already exited at this point.
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                ' Puts focus back in the entry box so the next choice can be typed without using
                ' the mouse.
                Text_kaku.Focus()

            End If

            If Text_kaku.Text = "02" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P02.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If
            If Text_kaku.Text = "03" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P03.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If

            If Text_kaku.Text = "04" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P04.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If
            If Text_kaku.Text = "05" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P05.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If

            If Text_kaku.Text = "06" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P06.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If
            If Text_kaku.Text = "07" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P07.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If

            If Text_kaku.Text = "08" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P08.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If

            If Text_kaku.Text = "09" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P09.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If
            If Text_kaku.Text = "10" Then

                p.StartInfo.FileName = Exe_Pass + "YK1P10.exe"
                p.Start()

                Me.Visible = False '今の画面を非表示にする

                p.WaitForExit()

                '終了した時
                p.Close()
                p.Dispose()

                Me.Visible = True '今の画面を表示にする
                Text_kaku.Focus()

            End If


        Else

            ' Out-of-range input is discarded and focus goes back, so the user stays in the box
            ' until a valid choice or Esc.
            Text_kaku.Text = ""
            Text_kaku.Focus()

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 to Button10 start the same programs as the typed choices 01 to 10, with the same
        ' hide, wait and show sequence.
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P01.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P02.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P03.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P04.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P05.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P06.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P07.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P08.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P09.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim p As System.Diagnostics.Process = New Process()

        p.StartInfo.FileName = Exe_Pass + "YK1P10.exe"
        p.Start()

        Me.Visible = False '今の画面を非表示にする

        p.WaitForExit()

        '終了した時
        p.Close()
        p.Dispose()

        Me.Visible = True '今の画面を表示にする
        Text_kaku.Focus()

    End Sub

    Private Sub 操作説明書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 操作説明書ToolStripMenuItem.Click
        Dim p As System.Diagnostics.Process = New Process()

        ' Starts the manual by file name and returns immediately; the menu stays visible and
        ' responsive.
        p.StartInfo.FileName = Help_Pass + "操作マニュアル.pdf"
        p.Start()
        ' Disposing the Process object only frees this form's handle; the opened document stays
        ' open.
        p.Dispose()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs however this form closes, including the Esc path and the window close button, so
        ' YKMN00F becomes visible again.
        YKMN00F.Visible = True
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' Shows the Version value read from the settings at load.
        Dim MsgStr As String = "Version " + Version
        MessageBox.Show(MsgStr, "Ｖｅｒｓｉｏｎ情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub 導入手順書ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 導入手順書ToolStripMenuItem.Click
        Dim p As System.Diagnostics.Process = New Process()

        ' Same pattern as the manual item: starts the setup guide from Help_Pass without waiting
        ' for it to close.
        p.StartInfo.FileName = Help_Pass + "導入手順書.pdf"
        p.Start()
        p.Dispose()

    End Sub

End Class
