Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs a program's own start (its My.MyApplication Main) on one long-lived UI thread, and lets a test
''' drive it as a user would: keys go to the focused control, message boxes are read and answered.
''' </summary>
Public Module Ui
    Private UiThread As Thread
    Private Marshal As Control
    Private ReadOnly Jobs As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Running As Thread
    Private RunDone As ManualResetEvent

    Private Sub EnsureThread()
        If UiThread IsNot Nothing Then Return
        Dim Ready As New ManualResetEvent(False)
        UiThread = New Thread(Sub()
                                  Marshal = New Control()
                                  Marshal.CreateControl()
                                  Dim H = Marshal.Handle
                                  Ready.Set()
                                  Dim Job As Action = Nothing
                                  Do
                                      If Jobs.TryTake(Job, 20) Then Job() Else Application.DoEvents()
                                  Loop
                              End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Ready.WaitOne()
    End Sub

    ''' <summary>Starts the program of the given assembly (e.g. "YKMN00") as its own start does.</summary>
    Public Sub Start(ByVal Program As String)
        EnsureThread()
        ' A program that an earlier failed test left running is ended first.
        If RunDone IsNot Nothing AndAlso Not RunDone.WaitOne(0) Then
            ' A menu waiting for a program that it started waits no more, and its forms close, the last opened first.
            Run("pkill -9 -P " & Process.GetCurrentProcess().Id & " -f [.]exe")
            For Tries = 1 To 10
                [Do](Sub() Application.OpenForms.Cast(Of Form)().LastOrDefault()?.Close())
                If RunDone.WaitOne(1000) Then Exit For
            Next
        End If
        Dim Asm = Assembly.LoadFrom(Path.Combine(Env.BinDir, Program & ".exe"))
        Dim Main = Asm.GetType(Program & ".My.MyApplication").GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        RunDone = New ManualResetEvent(False)
        Dim Done = RunDone
        Jobs.Add(Sub()
                     Try
                         Main.Invoke(Nothing, New Object() {New String() {}})
                     Catch ex As Exception
                         Env.Errors.Add(ex.ToString())
                     End Try
                     Done.Set()
                 End Sub)
    End Sub

    ''' <summary>Waits until the program has ended.</summary>
    Public Function Ended(Optional ByVal Seconds As Integer = 20) As Boolean
        Return RunDone.WaitOne(Seconds * 1000)
    End Function

    ''' <summary>Runs f on the UI thread and returns its result.</summary>
    Public Function [Get](Of T)(ByVal f As Func(Of T)) As T
        Return CType(Invoke(f), T)
    End Function

    Public Sub [Do](ByVal a As Action)
        Invoke(a)
    End Sub

    ' A UI thread that stays busy (a program waiting for another) fails the test instead of holding it.
    Private Function Invoke(ByVal d As [Delegate]) As Object
        EnsureThread()
        If Not Marshal.InvokeRequired Then Return d.DynamicInvoke()
        Dim Ar = Marshal.BeginInvoke(d)
        If Not WaitFor(Function() Ar.IsCompleted, 60) Then Throw New TimeoutException("The UI thread is busy")
        Return Marshal.EndInvoke(Ar)
    End Function

    ''' <summary>The open form of that name (e.g. "YKMN01F"), Nothing while there is none.</summary>
    Public Function Form(ByVal Name As String) As Form
        ' A visible one first: a form closed while it loaded may stay in the list, hidden.
        Return [Get](Function() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Name = Name OrElse f.GetType().Name = Name).OrderBy(Function(f) Not f.Visible).FirstOrDefault())
    End Function

    '''<summary>The open forms with their visibility, and the errors seen: for assertion messages.</summary>
    Public Function State() As String
        Return [Get](Function() String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Name & "/" & f.Visible & "/" & f.ActiveControl?.Name))) & " " & String.Join(vbLf, Env.Errors)
    End Function

    ' A control or menu item of a form by its designer name (WithEvents fields stand behind properties).
    Public Function Item(ByVal F As Form, ByVal Name As String) As Object
        Return [Get](Function() F.GetType().GetProperty(Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(F))
    End Function

    Public Function WaitFor(ByVal Cond As Func(Of Boolean), Optional ByVal Seconds As Integer = 20) As Boolean
        Dim Limit = Date.Now.AddSeconds(Seconds)
        Do
            If Cond() Then Return True
            If Date.Now > Limit Then Return False
            Thread.Sleep(50)
        Loop
    End Function

    Public Function WaitForm(ByVal Name As String, Optional ByVal Seconds As Integer = 20) As Form
        Dim F As Form = Nothing
        WaitFor(Function()
                    F = Form(Name)
                    Return F IsNot Nothing AndAlso [Get](Function() F.Visible)
                End Function, Seconds)
        Return F
    End Function

    ''' <summary>Types keys (SendKeys notation) into the focused control, as a user would.</summary>
    Public Sub Keys(ByVal Text As String, Optional ByVal Wait As Boolean = True)
        ' One key at a time, each handled before the next goes to the control that then has the focus.
        Dim Typed = System.Text.RegularExpressions.Regex.Matches(Text, "[\^+]*(\{[^}]+\}|.)").Cast(Of System.Text.RegularExpressions.Match)().ToList()
        For Each Key In Typed
            Marshal.BeginInvoke(New Action(Sub() PostKeys(Key.Value)))
            If Wait OrElse Key IsNot Typed.Last() Then
                Idle()
                Idle()
            End If
        Next
        Thread.Sleep(300)
        If Wait Then Idle()
    End Sub

    ' Each value is typed into the focused field and left with Enter, field by field as a user types.
    Public Sub Type(ParamArray Values() As String)
        For Each V In Values
            Keys(V & "{ENTER}")
        Next
    End Sub

    ' Esc ends the program, which ends without an error.
    Public Sub Quit()
        Keys("{ESC}")
        Assert.True(Ended(), State())
        Assert.Empty(Env.Errors)
    End Sub

    ' A message raised in a Leave handler: answered, and the handler, which goes on then, has finished.
    Public Function Answered() As String
        Dim Said = Answer()
        WaitFor(Function() Form("MessageBoxForm") Is Nothing)
        Idle()
        Return Said
    End Function

    ' Runs a on the UI thread without waiting for it (for what opens a modal window).
    Public Sub Post(ByVal a As Action)
        Marshal.BeginInvoke(a)
        Thread.Sleep(300)
    End Sub

    ' The id of a visible X window whose title starts with Title (e.g. "YK1M04["), Nothing when none.
    Public Function XWindow(ByVal Title As String) As String
        Return XDoTool("search --onlyvisible --name ""^" & Text.RegularExpressions.Regex.Escape(Title) & """").FirstOrDefault()
    End Function

    Public Function XDoTool(ByVal Args As String) As String()
        Return Run("xdotool " & Args)
    End Function

    ' The output lines of a command, which is ended after 20 seconds.
    Public Function Run(ByVal Command As String) As String()
        Dim P = Process.Start(New ProcessStartInfo("timeout", "20 " & Command) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        Dim Out = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return Out.Split({ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' Keys are posted to the focused control of the topmost form as the key messages a keyboard gives
    ' (WM_KEYDOWN, WM_KEYUP; the message loop makes WM_CHAR of them). Mono's own SendKeys needs an active
    ' window, which Xvfb without a window manager never has. Notation: plain characters, {ENTER}, {ESC},
    ' {TAB}, {UP}, {DOWN}, {LEFT}, {RIGHT}, {BS}, {DEL}, {F1}..{F12}; ^ holds Ctrl, + holds Shift for the next key.
    Private ReadOnly Named As New Dictionary(Of String, Integer) From {
        {"ENTER", 13}, {"ESC", 27}, {"TAB", 9}, {"UP", 38}, {"DOWN", 40}, {"LEFT", 37}, {"RIGHT", 39},
        {"BS", 8}, {"DEL", 46}, {"F1", 112}, {"F2", 113}, {"F3", 114}, {"F4", 115}, {"F5", 116}, {"F6", 117},
        {"F7", 118}, {"F8", 119}, {"F9", 120}, {"F10", 121}, {"F11", 122}, {"F12", 123}}

    Private Sub PostKeys(ByVal Text As String)
        Dim Swf = GetType(Control).Assembly
        Dim Xplat = Swf.GetType("System.Windows.Forms.XplatUI")
        Dim MsgType = Swf.GetType("System.Windows.Forms.Msg")
        Dim Post = Xplat.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), MsgType, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Dim Top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        Dim Target As Control = Top
        Do While TypeOf Target Is ContainerControl AndAlso CType(Target, ContainerControl).ActiveControl IsNot Nothing
            Target = CType(Target, ContainerControl).ActiveControl
        Loop
        Dim Hwnd = Target.Handle
        Dim I = 0
        Dim Held As New List(Of Integer)
        Do While I < Text.Length
            Dim C = Text(I)
            If C = "^"c Then Held.Add(17) : I += 1 : Continue Do
            If C = "+"c Then Held.Add(16) : I += 1 : Continue Do
            Dim Vk As Integer
            Dim Ch As Integer = 0
            If C = "{"c Then
                Dim E = Text.IndexOf("}"c, I)
                Vk = Named(Text.Substring(I + 1, E - I - 1))
                I = E + 1
            Else
                Vk = AscW(Char.ToUpperInvariant(C))
                Ch = AscW(C)
                I += 1
            End If
            For Each H In Held
                State(H, True)
            Next
            ' A character posted as WM_CHAR below gets a WM_KEYDOWN whose lParam has bit 31 set: Mono's
            ' TranslateMessage then makes no second WM_CHAR of it (it would come late, from the key code).
            Dim KeyDownParam = If(Ch <> 0 AndAlso Held.Count = 0, New IntPtr(&H80000001I), New IntPtr(1))
            Post.Invoke(Nothing, {Hwnd, [Enum].ToObject(MsgType, &H100), New IntPtr(Vk), KeyDownParam})
            If Ch <> 0 AndAlso Held.Count = 0 Then Post.Invoke(Nothing, {Hwnd, [Enum].ToObject(MsgType, &H102), New IntPtr(Ch), New IntPtr(1)})
            Post.Invoke(Nothing, {Hwnd, [Enum].ToObject(MsgType, &H101), New IntPtr(Vk), New IntPtr(1)})
            If Held.Count > 0 Then
                Dim Release = Held.ToArray()
                Marshal.BeginInvoke(New Action(Sub()
                                                   For Each H In Release
                                                       State(H, False)
                                                   Next
                                               End Sub))
                Held.Clear()
            End If
        Loop
    End Sub

    ' Sets whether a modifier key (16 Shift, 17 Ctrl) is down in Mono's X11 keyboard state, which
    ' Control.ModifierKeys reads.
    Private Sub State(ByVal Vk As Integer, ByVal Down As Boolean)
        Dim Swf = GetType(Control).Assembly
        Dim Kb = Swf.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim Table = CType(Kb.GetType().GetField("key_state_table", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Kb), Byte())
        Table(Vk) = If(Down, CByte(&H80), CByte(0))
    End Sub

    ''' <summary>Waits until the UI thread has handled what is queued.</summary>
    Public Sub Idle()
        Dim Ar = Marshal.BeginInvoke(New Action(Sub()
                                                End Sub))
        WaitFor(Function() Ar.IsCompleted, 10)
    End Sub

    ''' <summary>Waits for a message box, returns its text and answers it with the given result.</summary>
    Public Function Answer(Optional ByVal Result As DialogResult = DialogResult.OK, Optional ByVal Seconds As Integer = 20) As String
        Dim Box As Form = Nothing
        WaitFor(Function()
                    Box = Form("MessageBoxForm")
                    Return Box IsNot Nothing
                End Function, Seconds)
        If Box Is Nothing Then Return Nothing
        Thread.Sleep(200)
        Return [Get](Function()
                         Dim Fld = Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                         Dim Text = CStr(Fld.GetValue(Box))
                         Box.DialogResult = Result
                         Return Text
                     End Function)
    End Function

End Module
