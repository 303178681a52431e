<Collection("UI")>
Public Class MenusTests

    ' Each entry of each sub-menu starts its program through Bin_Pass: its window opens with its title, and Esc
    ' in the program brings the menu back.
    <Fact>
    Public Sub EveryMenuEntryStartsItsProgramAndEscReturnsToTheMenu()
        Env.NewDb()
        Ui.Start("YKMN00")
        Ui.WaitForm("YKMN00F")
        For Each Menu In {"1:YKMN01:1 YK1M07,2 YK1M06,3 YK1M05,4 YK1M04,6 YK1M08",
                          "2:YKMN02:1 YK1I01,2 YK1I02,3 YK1I03,4 YK1I04,5 YK1I05",
                          "3:YKMN03:01 YK1P01,02 YK1P02,03 YK1P03,04 YK1P04,05 YK1P05,06 YK1P06,07 YK1P07,08 YK1P08,09 YK1P09,10 YK1P10",
                          "4:YKMN04:1 YK1P11"}
            Dim Part = Menu.Split(":"c)
            Ui.Keys(Part(0) & "{ENTER}")
            Ui.WaitForm(Part(1) & "F")
            For Each Entry In Part(2).Split(","c)
                Dim Program = Entry.Split(" "c)(1)
                Dim Before = Ui.XDoTool("search --onlyvisible --name .")
                Ui.Keys(Entry.Split(" "c)(0) & "{ENTER}", False)
                Dim Window As String = Nothing
                ' A program may answer a message first (YK1P06 on a database without vacant units): it is acknowledged.
                Assert.True(Ui.WaitFor(Function()
                                           Window = Ui.XWindow(Program & "[")
                                           If Window Is Nothing Then
                                               For Each Box In Ui.XDoTool("search --onlyvisible --name .").Except(Before)
                                                   Ui.XDoTool("windowfocus --sync " & Box & " key Return")
                                               Next
                                           End If
                                           Return Window IsNot Nothing
                                       End Function, 60), Program)
                ' The program that the menu (in this process) started ([.] keeps pgrep's own command line out). Esc goes
                ' to its window, focused, as a user types it, and again while it runs (a key before it has its focus is lost).
                Dim Pid = Ui.Run("pgrep -n -P " & Process.GetCurrentProcess().Id & " -f " & Program & "[.]exe")(0)
                Dim Running = "/proc/" & Pid
                Threading.Thread.Sleep(1000)
                Dim Ended = Ui.WaitFor(Function()
                                           If Directory.Exists(Running) Then Ui.XDoTool("windowfocus --sync " & Window & " key Escape")
                                           Return Ui.WaitFor(Function() Not Directory.Exists(Running), 3)
                                       End Function, 30)
                ' A program that does not end is ended by its id, so that the menu does not wait for it.
                If Not Ended Then Ui.Run("kill -9 " & Pid)
                Assert.True(Ended, Program & " did not end on Esc")
                ' The next entry is typed when the menu is back with its box emptied, as a user sees it, and has settled.
                Dim Back = Ui.WaitForm(Part(1) & "F")
                Ui.WaitFor(Function() Ui.Get(Function() Back.ActiveControl?.Text = ""))
                Threading.Thread.Sleep(1000)
            Next
            Ui.Keys("{ESC}")
            Ui.WaitForm("YKMN00F")
        Next
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
    End Sub

    <Fact>
    Public Sub AProgramOpensItsFormAndEndsOnEsc()
        Env.NewDb()
        Ui.Start("YK1M04")
        Dim F = Ui.WaitForm("YK1M04F")
        Assert.StartsWith("YK1M04[", Ui.Get(Function() F.Text))
        Ui.Keys("{ESC}")
        Assert.True(Ui.Ended(), Ui.State())
    End Sub

End Class
