' Windows Forms screen whose program name field reads "賃貸契約入力". This half of the class declares
' the screen's controls, the helper objects it uses, and the working fields for its input: ten
' money boxes, from and to date parts, and a tax category box. Field initializers create every
' helper object and set several defaults when the form is constructed. The constructor then calls
' InitializeComponent. Dispose releases the designer's component container before handing off to
' the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1M07F
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form's Dispose run even when components.Dispose throws,
        ' so the window handle and the controls are still released.
        Try
            ' When disposing is False, the call comes from finalization, where other managed
            ' objects must not be touched. components is Nothing when no container was ever
            ' created, so that case must be skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls. If one of
    ''' these fields is assigned a new control, the handlers move to that new control.
    ''' </summary>
    Friend WithEvents Text_NyuKouza As System.Windows.Forms.TextBox
    Friend WithEvents Text_NyuSaikuru As System.Windows.Forms.TextBox
    Friend WithEvents Labe_SiyouKbnNm As System.Windows.Forms.Label
    Friend WithEvents Labe_NyuKbnNm As System.Windows.Forms.Label
    Friend WithEvents Labe_NyuKouzaNm As System.Windows.Forms.Label
    Friend WithEvents Labe_NyuSaiNm As System.Windows.Forms.Label
    Friend WithEvents Text_Kin01 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin02 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin03 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin04 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin05 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin06 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin07 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin08 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin09 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so Text_kin10 and Text_Kin10 name the same field. A
    ''' new member named Text_Kin10 would clash with it.
    ''' </summary>
    Friend WithEvents Text_kin10 As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Name As System.Windows.Forms.Label
    Friend WithEvents Labe_Kana As System.Windows.Forms.Label
    Friend WithEvents Text_MM_f As System.Windows.Forms.TextBox
    Friend WithEvents Text_DD_f As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Text_DD_t As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM_t As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY_t As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Reki_f As System.Windows.Forms.Label
    Friend WithEvents Labe_Reki_t As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text_ZeiKbn As System.Windows.Forms.TextBox
    Friend WithEvents Label_ZeiKbn As System.Windows.Forms.Label

    ''// クラス宣言
    Private SysErrRog As New GarneNo.ClassErrRog  ''//エラーログクラス
    ''' <summary>
    ''' Field initializers run before the rest of the constructor body, so every helper object here
    ''' already exists when InitializeComponent is called.
    ''' </summary>
    Private Iniset As New GarneNo.ClassIni        ''//iniファイルクラス
    Private clsNomal As New GarneNo.ClassChraTxt  ''//一般テキスト入力制限
    Private clsNum As New GarneNo.ClassNumTxt     ''//数字専用入力制限
    Private claComb As New GarneNo.ClassComboTxt  ''//コンボボックス入力制限
    Private MstRead As New GarneNo.ClassDbIndxMSTRead    ''//データベースマスター検索クラス(シングル)
    Private MltRead As New GarneNo.ClassDbIndxMltRade    ''//データベースマスター複数検索クラス
    Private MstIO As New GarneNo.ClassDbIndxMSTKou       ''//データベース更新クラス
    Private MltIO As New GarneNo.ClassDbIndxMltKou       ''//データベース更新クラス(複数テーブル用)
    Private OrgFormat As New GarneNo.ClassFormat         ''//フォーマットクラス
    Private OrgMsgBox As New GarneNo.ClassMsgBox         ''//メセージボックスクラス
    Private DspYMDHMS As New GarneNo.ClassDspDateTime    ''//システム日付クラス
    Private DspGridSet As New GarneNo.ClassOrgGridSet    ''//グリッドレイアウトクラス
    Private GaidoSet As New GaidoDsp.GaidoSetProc          ''//ガイド表示クラス
    ''// 変数宣言
    Private DB_KBN As String        ''//DB種別宣言
    Private DB_SET As String        ''//DB種別宣言
    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until something assigns them.
    ''' Indexing them before that throws NullReferenceException.
    ''' </summary>
    Private Ohnar_r() As String     ''//オーナー会計DB名
    Private SysCon_r() As String    ''//システム管理DB名
    Private INI_FILE As String = "COMMON.INI"    ''//iniファイル名
    Private PG_ID As String = "YK1M07"           ''//プログラムＩＤ
    Private PG_NAME As String = "賃貸契約入力"   ''//プログラム名称
    Private Cont_NM As String                    ''//処理名
    ''' <summary>
    ''' UP_YMD_TIME and Sys_date are each set once, when the form object is created, not when data
    ''' is saved. They come from two separate reads of DateTime.Now, so they can differ by a few
    ''' ticks.
    ''' </summary>
    Private UP_YMD_TIME As DateTime = DateTime.Now       ''//更新年月日時分秒
    Private UP_YMD As String                     ''//更新年月日
    Private UP_TIME As String                    ''//更新時間
    Private Keiyaku_YubinNO As String            ''//契約者郵便番号
    Private Keiyaku_Jyusyo1 As String            ''//契約者住所１
    Private Keiyaku_Jyusyo2 As String            ''//契約者住所２
    Private Buken_YubinNO As String              ''//物件郵便番号
    Private Buken_Jyusyo1 As String              ''//物件住所１
    Private Buken_Jyusyo2 As String              ''//物件住所２
    Private Wareki_NM As String                  ''//和暦名称
    Private Wareki_Sta_yy As Integer             ''//和暦開始年
    Private WK_Dsp_AREA As String                ''//画面サイズ変更用
    Private Sys_date As DateTime = DateTime.Now         ''//システム日付
    Private Kei_Seiyy As Integer                 ''//システム契約西暦年 
    ''' <summary>
    ''' These fields start as "", while the string fields declared above without a value start as
    ''' Nothing. The VB = operator treats Nothing and "" as equal, but String methods called on
    ''' Nothing throw.
    ''' </summary>
    Private Tbl_DT1_AkiYMD As String = ""        ''//テーブルDT1空き
    Private F_Kik_YYYYMMDD As String = ""        ''//開始期間
    Private T_Kik_YYYYMMDD As String = ""        ''//終了期間

    ''' <summary>
    ''' In Visual Basic, (9) is the upper bound, so each of these arrays has ten slots, indices 0 to
    ''' 9. That matches the ten money boxes Text_Kin01 to Text_kin10. KIN_NM has one more slot,
    ''' always empty, that ends the loops over the names when all ten are in use.
    ''' </summary>
    Private KIN_NM_CD(9) As String       ''//金銭名称マスターキーCD
    Private KIN_NM(10) As String         ''//金銭名称
    Private DT2_DSP_ITI(9) As String     ''//表示する位置
    Private DT2_ADD_KBN(9) As String     ''//加算区分
    Private DT2_TUJ_KBN(9) As String     ''//通常区分
    Private DT2_KOU_KBN(9) As String     ''//更新区分
    Private DT2_DSP_NYK(9) As String     ''//日割入力区分
    ''' <summary>
    ''' Holds 0 until something sets it, so code reading it must treat 0 as no year stored.
    ''' </summary>
    Private SV_KeiYaku_yy As Integer = 0

    Private Grd_Dsp_No As String ''//グリッド行No
    Private Ohner_Kaikei_ST As String   ''//オーナー会計起動ステータス

    ''' <summary>
    ''' These switches are Strings with no initial value, so each starts as Nothing rather than a
    ''' flag value.
    ''' </summary>
    Private Key_Up_Sw As String  ''//KeyDown Sw
    Private Key_Dwn_Sw As String  ''//KeyDown Sw
    Private Key_F9_Sw As String       ''//KeyDown Sw

    ''' <summary>
    ''' InitializeComponent must run before any code that touches the control fields above, because
    ''' until then they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
