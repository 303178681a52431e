-- Schema of the tables the programs read and write (SQLite; read through Mono.Data.Sqlite).
-- Column order is the order the code reads after SELECT * (the INSERT column lists).
-- Declared types give the .NET types the readers expect: INT -> Int32, CURRENCY/DECIMAL -> Decimal,
-- DOUBLE -> Double, VARCHAR -> String. yyyymmdd values compared with '00000000' are VARCHAR.

-- Main tables

CREATE TABLE 賃貸契約ヘッダー情報 (
    賃貸契約№ INT,
    更新回数 INT,
    契約者№ INT,
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    使用区分 INT,
    入金区分 INT,
    契約期間FROM VARCHAR(8),
    契約期間TO VARCHAR(8),
    入金口座番号 INT,
    預り金残高 CURRENCY,
    解約日 VARCHAR(8),
    精算日 VARCHAR(8),
    入金サイクル INT,
    更新日 VARCHAR(8),
    精算金 CURRENCY,
    使用者 VARCHAR(10),
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6),
    消費税税率 DECIMAL(5,3),
    消費税区分 INT,
    消費税端数区分 INT
);

CREATE TABLE 賃貸契約ディテール情報 (
    賃貸契約№ INT,
    更新回数 INT,
    管理項目コード INT,
    契約者№ INT,
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    管理項目名 VARCHAR(10),
    契約金額 CURRENCY,
    表示位置 INT,
    新規出力区分 INT,
    通常出力区分 INT,
    更新出力区分 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 物件ヘッダー情報 (
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    物件名 VARCHAR(20),
    物件名ふりなが VARCHAR(20),
    物件名略称 VARCHAR(10),
    郵便番号 VARCHAR(7),
    住所１ VARCHAR(30),
    住所２ VARCHAR(30),
    物件削除日 VARCHAR(8),
    種類 INT,
    区分け数 VARCHAR(3),
    平均広さ VARCHAR(8),
    全体の広さ VARCHAR(13),
    平均賃貸料 VARCHAR(8),
    契約期間 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 物件デｨテール１情報 (
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    貸付面積 DOUBLE,
    空室年月日 VARCHAR(8),
    物件削除日 VARCHAR(8),
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 物件デｨテール２情報 (
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    表示位置 INT,
    管理項目コード INT,
    管理項目名 VARCHAR(10),
    契約金額 CURRENCY,
    新規出力区分 INT,
    通常出力区分 INT,
    更新出力区分 INT,
    物件削除日 VARCHAR(8),
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

-- 削除日 is INT: YK1M06 inserts it quoted ('00000000') but updates it unquoted (00000000); as INT
-- both become 0, the reader compares it with 0, and 削除日 = '00000000' (YK1P03) still matches.
CREATE TABLE 契約者情報 (
    契約者№ INT PRIMARY KEY,
    氏名 VARCHAR(10),
    ふりなが VARCHAR(20),
    性別 INT,
    契約者区分 INT,
    電話番号 VARCHAR(20),
    携帯番号 VARCHAR(20),
    郵便番号 VARCHAR(7),
    住所１ VARCHAR(30),
    住所２ VARCHAR(30),
    使用者氏名 VARCHAR(10),
    使用者ふりがな VARCHAR(20),
    使用人備考 VARCHAR(20),
    保証人氏名 VARCHAR(10),
    保証人ふりがな VARCHAR(20),
    保証人郵便番号 VARCHAR(7),
    保証人住所１ VARCHAR(30),
    保証人住所２ VARCHAR(30),
    保証人電話番号 VARCHAR(20),
    保証人携帯番号 VARCHAR(20),
    保証人備考 VARCHAR(20),
    削除日 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 入金予定情報 (
    入金予定№ INT,
    賃貸契約№ INT,
    更新回数 INT,
    処理月 INT,
    管理項目コード INT,
    契約者№ INT,
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    管理項目名 VARCHAR(10),
    入金予定金額 CURRENCY,
    入金処理表示順番 INT,
    入金予定年月 INT,
    入金日 VARCHAR(8),
    入金口座 INT,
    データ区分 INT,
    預かり金 CURRENCY,
    入金金額 CURRENCY,
    入金完了区分 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6),
    税抜き金額 CURRENCY,
    消費税金額 CURRENCY,
    消費税区分 INT
);

CREATE TABLE 家賃収入情報 (
    家賃収入№ INT,
    賃貸契約№ INT,
    更新回数 INT,
    処理月 INT,
    入金日 VARCHAR(8),
    管理項目コード INT,
    契約者№ INT,
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    管理項目名 VARCHAR(10),
    入金処理表示順番 INT,
    入金予定金額 CURRENCY,
    入金予定年月 INT,
    入金口座 INT,
    データ区分 INT,
    預かり金 CURRENCY,
    入金金額 CURRENCY,
    振込手数料 CURRENCY,
    勘定科目ｺｰﾄﾞ INT,
    集計区分 INT,
    決算更新区分 INT,
    支払い方法 INT,
    精算金 CURRENCY,
    解約日 VARCHAR(8),
    入金予定№ INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 入金口座情報 (
    入金口座番号 INT PRIMARY KEY,
    入金口座名 VARCHAR(20),
    銀行コード INT,
    金融機関名 VARCHAR(20),
    支店コード INT,
    支店名 VARCHAR(20),
    預金区分 INT,
    口座番号 INT,
    備考 VARCHAR(40),
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 管理項目情報 (
    管理項目コード INT PRIMARY KEY,
    管理項目名 VARCHAR(10),
    勘定科目コード INT,
    勘定科目名 VARCHAR(10),
    集計区分 INT,
    入金処理表示位置 INT,
    解約精算表示位置 INT,
    金額分割優先順位 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

CREATE TABLE 物件項目情報 (
    物件区分 INT,
    貸付区分 INT,
    管理項目CD INT,
    管理項目名 VARCHAR(10),
    入金管理区分 INT,
    表示位置 INT,
    新規出力区分 INT,
    通常出力区分 INT,
    更新出力区分 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6),
    PRIMARY KEY (物件区分, 貸付区分, 管理項目CD)
);

CREATE TABLE システムコントロール情報 (
    ＫＥＹ INT PRIMARY KEY,
    和暦区分１ VARCHAR(1),
    和暦１ VARCHAR(2),
    西暦変換値１ INT,
    和暦区分２ VARCHAR(1),
    和暦２ VARCHAR(2),
    西暦変換値２ INT,
    和暦区分３ VARCHAR(1),
    和暦３ VARCHAR(2),
    西暦変換値３ INT,
    和暦区分４ VARCHAR(1),
    和暦４ VARCHAR(2),
    西暦変換値４ INT,
    和暦区分５ VARCHAR(1),
    和暦５ VARCHAR(2),
    西暦変換値５ INT,
    和暦区分 VARCHAR(1),
    和暦 VARCHAR(2),
    西暦変換値 INT,
    賃貸契約№ INT,
    入金予定№ INT,
    家賃収入№ INT,
    消費税税率 DECIMAL(5,3),
    消費税端数区分 INT
);

-- 会計期間FROM/TO and 入力ロック日 are always written unquoted (YK1M03) and read as yyyymmdd text.
CREATE TABLE オーナー基本情報 (
    ＫＥＹ INT PRIMARY KEY,
    オーナー名 VARCHAR(10),
    郵便番号 VARCHAR(7),
    住所１ VARCHAR(30),
    住所２ VARCHAR(30),
    電話番号 VARCHAR(20),
    事業区分 INT,
    会計年度 INT,
    会計期間FROM INT,
    会計期間TO INT,
    入力ロック INT,
    入力ロック日 INT,
    日割り計算有無 INT,
    日割り計算区分 INT,
    日割り計算固定値 INT,
    消費税 INT,
    税計算 INT,
    ＵＰＤ日付 VARCHAR(8),
    ＵＰＤ時間 VARCHAR(6)
);

-- Trial licence, read by YKMN00 (SysCon_Read): the dates must read back as text ("00000000" before
-- the first start); the fourth column is the trial length in days (its name is not in the code).
CREATE TABLE システム導入マスタ (
    ＫＥＹ INT PRIMARY KEY,
    システム導入日 VARCHAR(8),
    システム終了日 VARCHAR(8),
    試用日数 INT
);

-- Message table, read by ClassMsgBox by position: 2 text, 3/4/5 numbers OR-ed into the MsgBox
-- style, 6 caption. Only コード is named in the code.
CREATE TABLE メッセージテーブル (
    コード VARCHAR(6) PRIMARY KEY,
    区分 VARCHAR(10),
    メッセージ VARCHAR(255),
    タイトル INT,
    フィギュア INT,
    ボタン INT,
    メモ VARCHAR(50)
);

-- Report work tables (RPT_DB), filled by YK1P01-YK1P11 and read by the reports

CREATE TABLE 物件情報一覧表 (
    物件コード VARCHAR(6),
    物件名 VARCHAR(20),
    住所１ VARCHAR(30),
    住所２ VARCHAR(30),
    貸付区分 VARCHAR(10),
    種類 VARCHAR(10),
    部屋数等 INT,
    広さ全体 DOUBLE,
    広さ平均 DOUBLE,
    平均家賃 CURRENCY,
    作成日 VARCHAR(8)
);

CREATE TABLE 物件明細一覧表 (
    物件コード INT,
    物件名 VARCHAR(20),
    種類 VARCHAR(10),
    貸付区分 VARCHAR(10),
    契約№ VARCHAR(6),
    貸付面積 DOUBLE,
    空き予定日 VARCHAR(30),
    金額１ CURRENCY,
    金額２ CURRENCY,
    金額３ CURRENCY,
    金額４ CURRENCY,
    金額５ CURRENCY,
    金額６ CURRENCY,
    金額７ CURRENCY,
    金額８ CURRENCY,
    金額９ CURRENCY,
    金額１０ CURRENCY,
    作成日 VARCHAR(8)
);

CREATE TABLE 契約者一覧表 (
    契約者№ VARCHAR(6),
    氏名 VARCHAR(10),
    性別 VARCHAR(4),
    契約者区分 VARCHAR(4),
    電話番号 VARCHAR(20),
    使用者 VARCHAR(10),
    保証人 VARCHAR(10),
    作成日 VARCHAR(8)
);

CREATE TABLE 物件別契約者一覧表 (
    契約№ VARCHAR(6),
    契約者№ VARCHAR(6),
    氏名 VARCHAR(10),
    電話番号 VARCHAR(20),
    携帯番号 VARCHAR(20),
    契約期間 VARCHAR(60),
    作成日 VARCHAR(8)
);

CREATE TABLE 物件別契約状況一覧表 (
    年月 VARCHAR(20),
    物件コード VARCHAR(6),
    物件名称 VARCHAR(20),
    種類 VARCHAR(10),
    貸付区分 VARCHAR(10),
    契約№ VARCHAR(6),
    貸付面積 DOUBLE,
    賃貸料 CURRENCY,
    契約者№ VARCHAR(6),
    契約者名 VARCHAR(10),
    使用者名 VARCHAR(10),
    契約期間 VARCHAR(60),
    作成日 VARCHAR(8)
);

CREATE TABLE 空状況一覧表 (
    物件名 VARCHAR(20),
    種類 VARCHAR(10),
    貸付区分 VARCHAR(10),
    契約№ VARCHAR(6),
    貸付面積 DOUBLE,
    賃貸料 CURRENCY,
    空年月日 VARCHAR(30)
);

CREATE TABLE 滞納一覧表 (
    年度 VARCHAR(20),
    契約者№ VARCHAR(6),
    氏名 VARCHAR(10),
    物件名 VARCHAR(20),
    種類 VARCHAR(10),
    貸付区分 VARCHAR(10),
    契約№ VARCHAR(6),
    未入金賃料 CURRENCY,
    作成日 VARCHAR(8)
);

CREATE TABLE 保証金敷金管理表 (
    会計年度 VARCHAR(20),
    会計期間 VARCHAR(41),
    物件コード VARCHAR(6),
    物件名 VARCHAR(20),
    貸付区分 VARCHAR(10),
    契約№ VARCHAR(6),
    契約者№ VARCHAR(6),
    氏名 VARCHAR(10),
    前期繰越金額 CURRENCY,
    入金額 CURRENCY,
    出金額 CURRENCY,
    差引差額 CURRENCY,
    備考 VARCHAR(50),
    作成日 VARCHAR(8)
);

CREATE TABLE 入金一覧表 (
    入金年月 VARCHAR(20),
    入金日 VARCHAR(8),
    物件コード VARCHAR(6),
    物件名称 VARCHAR(20),
    契約№ VARCHAR(6),
    氏名 VARCHAR(10),
    管理項目名 VARCHAR(10),
    入金金額 CURRENCY,
    振込手数料 CURRENCY,
    作成日 VARCHAR(8)
);

-- Names starting with a digit must be quoted in SQLite.
CREATE TABLE 入金実績一覧表 (
    物件名称 VARCHAR(20),
    貸付区分 VARCHAR(10),
    期間 VARCHAR(30),
    契約№ VARCHAR(6),
    契約者№ VARCHAR(6),
    氏名 VARCHAR(10),
    "1個目" CURRENCY,
    "2個目" CURRENCY,
    "3個目" CURRENCY,
    "4個目" CURRENCY,
    "5個目" CURRENCY,
    "6個目" CURRENCY,
    "7個目" CURRENCY,
    "8個目" CURRENCY,
    "9個目" CURRENCY,
    "10個目" CURRENCY,
    "11個目" CURRENCY,
    "12個目" CURRENCY,
    合計 CURRENCY,
    物件ＣＤ VARCHAR(6),
    貸付区分ＣＤ VARCHAR(1),
    ブレーク用 VARCHAR(8),
    作成日 VARCHAR(8)
);

CREATE TABLE 不動産取得収入内訳表 (
    物件コード INT,
    物件区分 INT,
    貸付区分 INT,
    契約№ INT,
    賃貸契約№ INT,
    年度 VARCHAR(20),
    氏名 VARCHAR(10),
    種類 VARCHAR(10),
    用途 VARCHAR(10),
    不動産所在地 VARCHAR(60),
    賃借人氏名 VARCHAR(10),
    賃借人住所 VARCHAR(60),
    賃貸契約期間開始 VARCHAR(20),
    賃貸契約期間終了 VARCHAR(20),
    貸付面積 DOUBLE,
    月額賃貸料 DOUBLE,
    年間賃貸料 CURRENCY,
    礼金 CURRENCY,
    権利金 CURRENCY,
    更新料 CURRENCY,
    その他 CURRENCY,
    保証金敷金 CURRENCY,
    物件名称 VARCHAR(20)
);
