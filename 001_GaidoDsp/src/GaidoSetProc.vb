' Declares the private helper objects and the shared fields for this part of the partial class
' GaidoSetProc; no methods are declared here.
Imports GarneNo
Partial Public Class GaidoSetProc
#Region "クラス定義"
    ''' <summary>
    ''' Each helper is created with New by its field initializer when a GaidoSetProc instance is
    ''' built, so every instance holds its own set of helpers.
    ''' </summary>
    Private SysErrRog As New ClassErrRog                    'エラーログ
    Private Iniset As New ClassIni                          'Ini操作
    Private clsNomal As New ClassChraTxt                    '入力制御(英数文字)
    Private clsNum As New ClassNumTxt                       '入力制御(数値)
    Private claComb As New ClassComboTxt                    'コンボボックス
    Private MstRead As New ClassDbIndxMSTRead               'SQL操作(読み込み専用)
    Private MltRead As New ClassDbIndxMltRade               'SQL操作Multi(読み込み専用)
    Private MstIO As New ClassDbIndxMSTKou                  'SQL操作(入出力)
    Private MltIO As New ClassDbIndxMltKou                  'SQL操作Multi(入出力)
    Private OrgFormat As New ClassFormat                    'テキスト整形
    Private OrgMsgBox As New ClassMsgBox                    'メッセージボックス
    Private DspYMDHMS As New ClassDspDateTime               'パネルに日付表示
    Private DspGridSet As New ClassOrgGridSet               'DataGridView(表示)設定
#End Region

#Region "フィールド定義"
    ''' <summary>
    ''' This array is declared without a size, so it is Nothing until assigned and indexing it
    ''' before then throws NullReferenceException.
    ''' </summary>
    Private SysCon_r() As String                            'システム定数
    ''' <summary>
    ''' An Integer field, so it reads 0 until assigned.
    ''' </summary>
    Private Kei_Seiyy As Integer                            'システム西暦年2桁(解析用)
    '
    ' 一般細目マスタSQL用
    Private Wareki_NM As String                             '元号
    Private Wareki_NM_r As String                           '元号(DB読込)
    '
    Private Ohnar_r() As String                             '大字選定区分名称は別テーブル
#End Region

End Class
