Imports System.Threading

<Collection("UI")>
Public Class YKMN00Tests

    ''' <summary>
    ''' Notice every locked trial entry answers with.
    ''' </summary>
    Private Const Locked As String = "体験版の為、この機能は使用できません！"

    ''' <summary>
    ''' Reads Text_kaku on the UI thread. Find searches child controls too, and index 0 throws if
    ''' the field is absent.
    ''' </summary>
    Private Function Selection(ByVal F As Form) As String
        Return Ui.Get(Function() F.Controls.Find("Text_kaku", True)(0).Text)
    End Function

    <Fact>
    Public Sub FirstStartStampsTheTrialAndTheMenuOpensItsSubMenus()
        Env.NewDb()
        Ui.Start("YKMN00")
        Dim Main = Ui.WaitForm("YKMN00F")
        Assert.True(Main IsNot Nothing, Ui.State())
        ' A first start on a fresh database stamps the start date as today and the end date 30
        ' days later, both as yyyyMMdd strings.
        Assert.Equal({Today(), Date.Now.AddDays(30).ToString("yyyyMMdd")}, Rows("SELECT システム導入日, システム終了日 FROM システム導入マスタ")(0).Select(Function(v) CStr(v)).ToArray())
        ' Key 7 names no menu entry, so the selection field is left empty instead of opening a
        ' form.
        Ui.Keys("7{ENTER}")
        Assert.Equal("", Selection(Main))
        ' Each entry packs the key digit, the six-character program name and the caption. For
        ' "1YKMN01[管理情報設定メニュー]", key 1 opens YKMN01F, whose title must be the text after the digit
        ' plus a trailing space.
        For Each Menu In {"1YKMN01[管理情報設定メニュー]", "2YKMN02[日常業務メニュー]", "3YKMN03[帳票出力メニュー]", "4YKMN04[決算更新メニュー]", "5YKMN05[データ保管･復旧処理]"}
            Ui.Keys(Menu.Substring(0, 1) & "{ENTER}")
            Dim SubMenu = Ui.WaitForm(Menu.Substring(1, 6) & "F")
            Assert.True(SubMenu IsNot Nothing, Menu & " " & Ui.State())
            Assert.Equal(Menu.Substring(1) & " ", Ui.Get(Function() SubMenu.Text))
            ' The main menu hides while a sub-menu is open and must be shown again after ESC.
            Assert.False(Ui.Get(Function() Main.Visible))
            Ui.Keys("{ESC}")
            Assert.True(Ui.WaitFor(Function() Ui.Get(Function() Main.Visible)), Ui.State())
        Next
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
        Assert.Empty(Env.Errors)
    End Sub

    <Fact>
    Public Sub SubMenusAnswerTheTrialNoticeForTheirLockedEntries()
        Env.NewDb()
        Ui.Start("YKMN00")
        Ui.WaitForm("YKMN00F")
        ' Each entry is "menu digit|keys". The digit opens YKMN0nF, and the keys, such as ^{F10}
        ' for Ctrl+F10, are sent to that sub-menu.
        For Each Entry In {"1|5{ENTER}", "1|^{F10}", "1|^{F11}", "1|^{F12}", "4|2{ENTER}", "4|3{ENTER}", "5|1{ENTER}", "5|3{ENTER}"}
            Dim Part = Entry.Split("|"c)
            Ui.Keys(Part(0) & "{ENTER}")
            Ui.WaitForm("YKMN0" & Part(0) & "F")
            Ui.Keys(Part(1), False)
            Assert.True(Locked = Ui.Answer(), Entry & " " & Ui.State())
            Ui.Keys("{ESC}")
            Ui.WaitForm("YKMN00F")
        Next
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
    End Sub

    <Fact>
    Public Sub HelpShowsTheVersionOnEveryMenuAndTheStatusBarTheEraYear()
        Env.NewDb()
        Ui.Start("YKMN00")
        Dim Main = Ui.WaitForm("YKMN00F")
        For Each Menu In {"", "1", "2", "3", "4", "5"}
            If Menu <> "" Then Ui.Keys(Menu & "{ENTER}")
            ' An empty entry stands for the main form YKMN00F, which is already open, so no key is
            ' sent and no ESC follows.
            Dim F = Ui.WaitForm("YKMN0" & If(Menu = "", "0", Menu) & "F")
            Assert.True(F IsNot Nothing, Menu & " " & Ui.State())
            Dim Version = CType(Ui.Item(F, "バージョン情報ToolStripMenuItem"), ToolStripMenuItem)
            Ui.Post(Sub() Version.PerformClick())
            Assert.True("Version 1.00" = Ui.Answer(), Menu & " " & Ui.State())
            ' Without a window manager the focus does not come back after a message box: the user clicks the field.
            Ui.Do(Sub() F.Controls.Find("Text_kaku", True)(0).Focus())
            ' The era year is the year minus 2018, padded to two digits; 2026 gives 令和08年.
            Dim Era = "令和" & Format(Date.Now.Year - 2018, "00") & "年"
            Assert.True(Ui.WaitFor(Function() Ui.Get(Function() CType(Ui.Item(F, "ToolStripStatusLabel1"), ToolStripItem).Text).StartsWith(Era)), Menu & " " & Ui.State())
            If Menu <> "" Then Ui.Keys("{ESC}")
        Next
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
    End Sub

    <Fact>
    Public Sub TheTrialEndsAfterItsEndDateAndNeedsItsRow()
        Env.NewDb()
        ' An end date of today still lets the program start. Only a date already past refuses it.
        Env.Exec("UPDATE システム導入マスタ SET システム導入日 = '20261101', システム終了日 = '" & Today() & "'")
        Ui.Start("YKMN00")
        Assert.NotNull(Ui.WaitForm("YKMN00F"))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())

        Env.Exec("UPDATE システム導入マスタ SET システム終了日 = '" & Date.Now.AddDays(-1).ToString("yyyyMMdd") & "'")
        Ui.Start("YKMN00")
        Assert.Equal("試用期間が過ぎているため使用できません！", Ui.Answer())
        Assert.True(Ui.Ended(), Ui.State())

        ' With the row deleted, the start is refused with a different message.
        Env.Exec("DELETE FROM システム導入マスタ")
        Ui.Start("YKMN00")
        Assert.Equal("システム導入マスタが存在しません！", Ui.Answer())
        Assert.True(Ui.Ended(), Ui.State())
    End Sub

    <Fact>
    Public Sub ASecondCopyIsRefused()
        Env.NewDb()
        ' The UI thread may still own the program's mutex from an earlier start: it gives it up, and
        ' another thread holds it as a running copy would.
        Ui.Do(Sub()
                  Dim M As Mutex = Nothing
                  ' ReleaseMutex is called until it throws ApplicationException, which undoes
                  ' every recursive ownership the UI thread may hold.
                  If Mutex.TryOpenExisting("YKMN00", M) Then
                      Try
                          Do
                              M.ReleaseMutex()
                          Loop
                      Catch ex As ApplicationException
                      End Try
                  End If
              End Sub)
        ' Owned tells the test the holder has the mutex before the start. Done keeps it held until
        ' the refusal has been checked.
        Dim Owned As New ManualResetEvent(False), Done As New ManualResetEvent(False)
        Dim Holder As New Thread(Sub()
                                     ' The mutex is created without initial ownership and acquired
                                     ' by WaitOne, so this thread is its owner.
                                     Using M As New Mutex(False, "YKMN00")
                                         M.WaitOne()
                                         Owned.Set()
                                         Done.WaitOne()
                                         M.ReleaseMutex()
                                     End Using
                                 End Sub)
        Holder.Start()
        Owned.WaitOne()
        Ui.Start("YKMN00")
        Assert.Equal("プログラムは既に起動されています。", Ui.Answer())
        Assert.True(Ui.Ended(), Ui.State())
        ' The holder releases the mutex and is joined, so later tests can start the program again.
        Done.Set()
        Holder.Join()
    End Sub

End Class
