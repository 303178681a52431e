' Replacement for the Windows API user32.dll PostMessage, which Mono can't call (there is no Windows DLL
' here). GarneNo compiles this file. Like PostMessage it returns at once; the key message then reaches the
' control through its own message processing, so a posted Tab moves the focus to the next control.
Imports System.Windows.Forms

Friend Module User32
    Friend Function PostMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim Ctl As Control = Control.FromHandle(New IntPtr(hwnd))
        If Ctl Is Nothing OrElse Not Ctl.IsHandleCreated Then Return 0
        Ctl.BeginInvoke(New Action(Sub()
                                       Dim Msg As Message = Message.Create(Ctl.Handle, wMsg, New IntPtr(wParam), New IntPtr(lParam))
                                       Ctl.PreProcessMessage(Msg)
                                   End Sub))
        Return 1
    End Function
End Module
