' Makes Enter and the arrow keys move focus between controls outside the two grids, sets string
' flags for the last key pressed, quits on Escape and refreshes the status bar on each timer tick.
' KeyDown clears all three flags first, so each flag reflects only the latest key.
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    '************************************************************************************************
    '* System Name      : 固定資産システム
    '* Program Name     : 資産台帳明細
    '* Program ID       : YK1I04F
    '*
    '* Create Date　　　: 2015.05.13
    '************************************************************************************************


    '-------------------------------------------------------------------------------
    ' 矢印キーでフォーカス移動
    '　※上矢印キーで逆方向
    '-------------------------------------------------------------------------------

    Private Sub YK1I04F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Key_Dwn_Sw = ""
        Key_Up_Sw = ""
        Key_F9_Sw = ""
        ' In the two named grids, keys only set the F9 flag or exit; Ctrl combinations are ignored
        ' below.
        If (Me.ActiveControl.Name <> "DataGridViewEXA1" And Me.ActiveControl.Name <> "DataGridViewEX2") And Me.ActiveControl.Name <> "" Then
            If e.KeyCode = Keys.Enter AndAlso Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Down AndAlso Not e.Control Then
                Key_Dwn_Sw = "ON"
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            If e.KeyCode = Keys.Up AndAlso Not e.Control Then
                Key_Up_Sw = "ON"
                ' Up passes e.Shift as the forward flag, so plain Up moves back and Shift+Up moves
                ' forward, the reverse of Down and Enter.
                Me.SelectNextControl(Me.ActiveControl, e.Shift, True, True, True)
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            Key_F9_Sw = "ON"
        End If
        If e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If
    End Sub

    Private Sub YK1I04F_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled because KeyDown has already moved the focus.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Mid from position 5 drops the first four characters of the date-time text before it is
    ''' appended to the area text.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'ステータスバーを定期的に書き換える
        ToolStripStatusLabel1.Text = WK_Dsp_AREA & (Mid(DspYMDHMS.DspDateTimeFuc(), 5, 100)) & "     "
    End Sub

End Class
