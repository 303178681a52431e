' Declares the form's controls and the form-wide state that the rest of the class shares, and sets
' up creation and disposal. The constructor builds the controls, and Dispose frees the component
' container before the base form. The helper objects and the work fields are created with the form
' and shared by all of its methods. Leave_Focus and Leave_Focus_Set together put off a focus
' change asked for during a Leave event until the current focus move has finished.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1M05F
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is freed only on an explicit Dispose (disposing True) and only if it
            ' was created; a form with no components needing it leaves it Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form still frees its handle and child controls even when
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewEX2 As OrgUCDataGridViewEX.DataGridViewEX
    ''' <summary>
    ''' The labels and text boxes are numbered 01 to 10 in pairs, and each of the arrays below also
    ''' has ten slots.
    ''' </summary>
    Friend WithEvents Label_koumoku10 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku09 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku08 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku07 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku06 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku05 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku04 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku03 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku02 As System.Windows.Forms.Label
    Friend WithEvents Label_koumoku01 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Text_Kasituke As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku01 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku02 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku03 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku04 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku05 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku06 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku07 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku08 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku09 As System.Windows.Forms.TextBox
    Friend WithEvents Text_kingaku10 As System.Windows.Forms.TextBox
    Friend WithEvents Text_KeiyakuNo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Text_KeiyakuNensu As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

#Region "宣言"
    ''' <summary>
    ''' Each helper is created once with the form and lives as long as it does.
    ''' </summary>
    Private SysErrRog As New GarneNo.ClassErrRog       '共通関数：エラーログ
    Private Iniset As New GarneNo.ClassIni             '共通関数：初期処理
    Private clsNomal As New GarneNo.ClassChraTxt       '共通関数：コントロール設定:非数値
    Private clsNum As New GarneNo.ClassNumTxt          '共通関数：コントロール設定:数値
    Private claComb As New GarneNo.ClassComboTxt       '共通関数：コントロール設定:ｺﾝﾎﾞ
    Private MstRead As New GarneNo.ClassDbIndxMSTRead  'DB共通:CSM_MSTマスターリードＣＬＡＳＳ
    Private MltRead As New GarneNo.ClassDbIndxMltRade  'DB共通:CSM_MSTマスターマルチリードＣＬＡＳＳ
    Private MstIO As New GarneNo.ClassDbIndxMSTKou     'DB共通:CSM_MSTマスター更新クラス呼出し
    Private MltIO As New GarneNo.ClassDbIndxMltKou     'DB共通:CSM_MLTマスター更新クラス呼出し
    Private OrgFormat As New GarneNo.ClassFormat       '共通関数:フォーマット
    Private OrgMsgBox As New GarneNo.ClassMsgBox       '共通関数:メッセージ
    Private DspYMDHMS As New GarneNo.ClassDspDateTime  '共通関数:日付出力
    Private DspGridSet As New GarneNo.ClassOrgGridSet  '共通関数:グリッド設定クラス
    Private GaidoSet As New GaidoDsp.GaidoSetProc        '共通関数:ガイド設定

    Private Grd_Dsp_No As String     'グリッド欄表示位置設定用

    Private DB_KBN As String         'DB区分設定
    Private DB_SET As String

    Private INI_FILE As String = "COMMON.INI"       'CommonINIファイル
    Private PG_ID As String = "YK1M05"                'ﾌﾟﾛｸﾞﾗﾑＩＤ
    Private PG_NAME As String = "物件情報設定"     'ﾌﾟﾛｸﾞﾗﾑ名

    ''' <summary>
    ''' These initializers run when the form instance is made, so both hold the creation time, not
    ''' the time each one is read.
    ''' </summary>
    Private UP_YMD_TIME As DateTime = Date.Now
    Private UP_YMD As String        '更新日付（サーバー転送更新用）
    Private UP_TIME As String       '更新時間（サーバー転送更新用）

    Private Yubin_No As String        '郵便番号
    Private Del_Ymd As String

    Private Kuwake As Integer
    Private Hirosa_heikin As Double
    Private Hirosa_Zentai As Double
    Private Tintairyou_heikin As Integer
    Private Up_Md As String

    Private up_mode As String
    Private Chk_Sw As String
    Private KeyUP_SW As String
    Private KeyLOW_SW As String
    Private F9_SW As String
    Private F4_SW As String
    Private F12_SW As String

    '項目設定配列
    Private Koumoku_Cd(9) As Integer
    ''' <summary>
    ''' A bound of (9) gives ten elements, indices 0 to 9.
    ''' </summary>
    Private Koumoku_Nm(9) As String
    Private Hyoujiiti(9) As Integer

    '新規契約状況配列
    Private Sinki_Kbn(9) As Integer
    '通常契約状況配列
    Private Tujyou_Kbn(9) As Integer
    '入金状況配列
    Private Kousin_Kbn(9) As Integer

    Private Set_Idx As Integer
    Private Read_Ok_Sw As String

    Private Sv_Idx As Integer

    Private Wareki_NM As String
    Private Wareki_Sta_yy As Integer
    Private WK_Dsp_AREA As String
    Private Sys_date As Date = Date.Now

    Private colNo As Integer  'データグリッドビュー用列No
    Private rowNo As Integer  'データグリッドビュー用行No

    Private TextEditCtrl As DataGridViewTextBoxEditingControl   'DGV用

    Private Grid_Goukei As String = ""  'グリッドのHyouziiti=5の合計

    Private Max_Col As Integer  'グリッド最大列数
    Private Max_Row As Integer  'グリッド最大行数
    Private DGV_EX2_Midasi_Sw As String

#End Region

    ''' <summary>
    ''' A focus that a Leave handler asks for. Windows moves focus there at once, and the control the
    ''' key was moving to is never entered; Mono enters that control after the Leave handlers have
    ''' run. So the focus is set once that move is over, and what the Leave handlers run by this
    ''' second move ask for is dropped (on Windows they would not have run).
    ''' </summary>
    Private Leave_Focus_Ctl As Control
    Private Sub Leave_Focus(ByVal Ctl As Control)
        ' Only the first request in a pending batch posts a call. Later requests made before it
        ' runs just replace the target, so the last one wins. For example, if one move asks for A
        ' and then B, one call is posted and focus goes to B. BeginInvoke needs the form's window
        ' handle to exist.
        If Leave_Focus_Ctl Is Nothing Then BeginInvoke(New MethodInvoker(AddressOf Leave_Focus_Set))
        Leave_Focus_Ctl = Ctl
    End Sub
    Private Sub Leave_Focus_Set()
        ' Focus must come before the clear. Leave handlers that this Focus call triggers still see
        ' a non-Nothing target, so they post nothing, and the next line erases whatever they asked
        ' for. If the clear came first, they would post another deferred focus.
        Leave_Focus_Ctl.Focus()
        Leave_Focus_Ctl = Nothing
    End Sub

End Class
