'-----------------------------------------------------------------------------
' 機能：DBマスタ定義
'
' 名称：DBマスタ定義

Module mod74DBマスタ定義

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（共通　コントロール）
    '-------------------------------------------------------------------------------
    Structure M_SYSF_REC
        ''' <summary>
        ''' As a Structure, M_SYSF_REC is a value type, so reading an element of M_SYSF_TB or
        ''' W_SYSF_TB into W_SYSF makes a copy. Changes made to W_SYSF reach a table only when it is
        ''' assigned back to that element.
        ''' </summary>
        Dim KINOU As Integer           '機能
        Dim KNAME As String            '機能名
        Dim KCMNT As String            '機能説明
        Dim PARA1 As String            'パラメータ
        Dim PARA2 As String            'パラメータ
        Dim PARA3 As String            'パラメータ
        Dim PARA4 As String            'パラメータ
    End Structure

    ''' <summary>
    ''' The upper bound of 500 gives each table 501 slots, indexed 0 through 500, allocated when the
    ''' module is first used. The array length does not follow W_SYSF_CNT or any other counter.
    ''' </summary>
    Public M_SYSF_TB(500) As M_SYSF_REC
    Public W_SYSF_TB(500) As M_SYSF_REC
    ''' <summary>
    ''' W_SYSF_CNT is a Short, so it can climb past 500 without overflowing. Nothing here keeps it
    ''' within the 0–500 range of the tables, so an index taken from it needs its own bound check.
    ''' </summary>
    Public W_SYSF_CNT As Short
    Public W_SYSF As M_SYSF_REC

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（共通　コントロール）
    '-------------------------------------------------------------------------------
    Structure M_TERM_REC
        ''' <summary>
        ''' The String fields of a new M_TERM_REC start as Nothing, not as an empty string. Calling
        ''' Trim or Length on trm_ipad before it is assigned raises a NullReferenceException.
        ''' </summary>
        Dim trm_ipad As String       'ＩＰアドレス
        Dim trm_trno As Short        'ターミナルＮＯ
        Dim trm_stts As String       '端末状態
        Dim trm_date As String       '最終操作日
        Dim trm_time As String       '最終操作時
    End Structure

    ''' <summary>
    ''' m_term and w_term are single records, and m_term_tb and w_term_tb are 21-slot tables with
    ''' indexes 0 to 20. The m_ and w_ sets are separate storage, so moving data between them takes
    ''' an explicit assignment of a whole record or of single fields.
    ''' </summary>
    Public m_term As M_TERM_REC
    Public m_term_cnt As Integer
    Public m_term_tb(20) As M_TERM_REC
    Public w_term As M_TERM_REC
    Public w_term_cnt As Integer
    Public w_term_tb(20) As M_TERM_REC

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（社員）
    '-------------------------------------------------------------------------------
    Structure M_TANT_REC
        ''' <summary>
        ''' D0010 is an Integer, and every other field of M_TANT_REC is a String. A code held as
        ''' text must be converted before it is compared with D0010, and any leading zeros are lost
        ''' in the conversion.
        ''' </summary>
        Dim D0010 As Integer            '担当者コード
        Dim D0020 As String             'パスワード
        Dim D0025 As String             '名称（修正０５５２追加）
        Dim D0030 As String             '担当者名称
        Dim D0040 As String             '区分１
        Dim D0050 As String             '機能有効日付
        Dim D0060 As String             '機能有効時刻
        Dim D0070 As String             'メールアドレス１
        Dim D0080 As String             'メールアドレス２
        Dim D0090 As String             'メールアドレス３
        Dim KENGEN As String            '機能権限
    End Structure

    ''' <summary>
    ''' M_TANT_TB has no bounds, so it is Nothing until a ReDim sizes it; reading an element or its
    ''' Length before then raises a NullReferenceException. ReDim Preserve keeps existing records
    ''' when the array grows, while a plain ReDim replaces them with empty ones.
    ''' </summary>
    Public M_TANT_TB() As M_TANT_REC
    ''' <summary>
    ''' M_TANT_CNT is independent of the array's size. Nothing here keeps UBound(M_TANT_TB) and this
    ''' counter equal, so the two can disagree.
    ''' </summary>
    Public M_TANT_CNT As Integer
    Public M_TANT As M_TANT_REC
    ''' <summary>
    ''' LOGIN_TANT has the same record type as M_TANT but is separate storage. Assigning M_TANT to
    ''' it copies every field, so later changes to M_TANT or to table entries leave LOGIN_TANT as it
    ''' was.
    ''' </summary>
    Public LOGIN_TANT As M_TANT_REC

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（取引先）
    '-------------------------------------------------------------------------------
    Public M_TORI_TB() As M_TORI_REC
    Structure M_TORI_REC
        ''' <summary>
        ''' M_TORI_TB is declared above this structure. VB resolves type names across the whole
        ''' module, so that order has no effect.
        ''' </summary>
        Dim D0010 As Integer             '取引先コード
        Dim D0020 As String              '法人　　個
        Dim D0030 As String              '会社名　氏名
        Dim D0035 As Integer             'フリガナ（ＫＤＳ対応時０８２４）
        Dim D0040 As String              '　　　　リストカナ（修正０８２２）
        Dim D0050 As String              '　　　　支社名　発信先
        Dim D0060 As String              '会社　　　　　　多チェ区分　１つか多いか（修正08230）
        Dim D0070 As String              '部課　　　　　　支社指定要否（修正０８２３）
        Dim D0080 As String              '     区分　　　　（アプロ９以降）
        ''' <summary>
        ''' D0090 is an Integer, so a code with leading zeros loses them when it is stored: a text
        ''' value of "0012345" becomes 12345. Showing it again at a fixed width needs explicit
        ''' formatting such as ToString("0000000").
        ''' </summary>
        Dim D0090 As Integer             '郵便番号
        Dim D0100 As String              '住所１
        Dim D0110 As String              '住所２
        Dim D0120 As String              '住所３
        Dim D0130 As String              '電話番号
        Dim D0140 As String              'ファックス番号
    End Structure

    ''' <summary>
    ''' M_TORI_CNT is a Short, while M_TORI_TB has no fixed bound. With default overflow checking,
    ''' incrementing it past 32767 throws an OverflowException.
    ''' </summary>
    Public M_TORI As M_TORI_REC
    Public M_TORI_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（年月日）
    '-------------------------------------------------------------------------------
    Structure M_NEBI_REC
        ''' <summary>
        ''' D0010 and D0020 are Integers with a maximum of 2,147,483,647, so any eight-digit numeric
        ''' value fits in either of them.
        ''' </summary>
        Dim D0010 As Integer            '年月日　コード
        Dim D0020 As Integer            '年月日　日付
        Dim D0030 As String             '　　　　日付区分　G:西暦　W:和暦（参照）
        Dim D0040 As String             '　　　　曜日区分　０：日　１：月　・・・（参照)
        Dim D0050 As String             '　　　　日付区分（参照）
        ''' <summary>
        ''' D0060, D0070 and D0080 are separate Integer parts held alongside D0020. Nothing in the
        ''' structure keeps them consistent, so code that changes one has to update the others
        ''' itself.
        ''' </summary>
        Dim D0060 As Integer            '年          西暦
        Dim D0070 As Integer            '月
        Dim D0080 As Integer            '日
    End Structure

    ''' <summary>
    ''' Four 101-slot tables (indexes 0 to 100) share one record type, and each has its own Short
    ''' counter. Filling TNEBKEY or SNEBKEY does not touch M_NEBI_TB or S_NEBI_TB, and the reverse
    ''' also holds.
    ''' </summary>
    Public M_NEBI As M_NEBI_REC
    Public M_NEBI_TB(100) As M_NEBI_REC
    Public M_NEBI_CNT As Short
    Public S_NEBI_TB(100) As M_NEBI_REC
    Public S_NEBI_CNT As Short
    Public TNEBKEY(100) As M_NEBI_REC
    Public TNEBKEY_CNT As Short
    Public SNEBKEY(100) As M_NEBI_REC
    Public SNEBKEY_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　グループ）
    '-------------------------------------------------------------------------------
    Structure M_BGRP_REC
        ''' <summary>
        ''' D0010 here is a Short, unlike the Integer codes in most other records. Assigning a value
        ''' above 32767 to it throws an OverflowException under default checking.
        ''' </summary>
        Dim D0010 As Short            'コード
        Dim D0020 As String           '名称
    End Structure

    ''' <summary>
    ''' M_BGRP_TB and M_BGRP2_TB are separate fixed tables of 101 slots each, with their own Short
    ''' counters. Filling one does not change the other.
    ''' </summary>
    Public M_BGRP As M_BGRP_REC
    Public M_BGRP_TB(100) As M_BGRP_REC
    Public M_BGRP2_TB(100) As M_BGRP_REC
    Public M_BGRP_CNT As Short
    Public M_BGRP2_CNT As Short


    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　分類）
    '-------------------------------------------------------------------------------
    Structure M_BUMN_REC
        Dim D0010 As Integer          'コード（大）
        Dim D0020 As Integer          'コード（中）
        Dim D0030 As String           '名称　　（中）
        Dim D0035 As String           '名称　　（中）（略称）
        Dim D0040 As String           'グループ（大）
        Dim D0050 As String           '　　　　（中）
        Dim D0060 As String           '　　　　（小）
        ''' <summary>
        ''' D0070 through D0100 are Integers. Assigning a Double to them rounds ties to the nearest
        ''' even number, so 2.5 becomes 2 and 3.5 becomes 4; truncating instead needs Fix or Int
        ''' before the assignment.
        ''' </summary>
        Dim D0070 As Integer          '標準値
        Dim D0080 As Integer          '標準作機数（１Ｈ）
        Dim D0090 As Integer          '標準値　　（１Ｈ）　　（作機数／６０×１０００）
        Dim D0100 As Integer          '標準金額　（１Ｈ）　　（作機数／６０×１０００×機械単価）
        Dim D0110 As String           '部品分類　区分
        Dim D0120 As String           '保証区分
        Dim D0130 As String           '保証期間
        Dim D0140 As String           '無料修理回数
        Dim D0150 As Integer          '保険標準値（アプロ９から）
        Dim D0160 As Integer          '保険単価（アプロ９から）
        Dim HOKEN As String           '保険区分（全商品証失対応時）
        Dim KENSU As Integer          '使用件数（全商品証失対応時）
        Dim IDX2 As Integer           'IDX2 リスト位置（全商品証失対応時）
    End Structure

    ''' <summary>
    ''' W_BUMN_TB and M_BUMN_TB are dynamic and need a ReDim before use, while M_BUMN2_TB starts
    ''' with 101 slots. In VB.NET the bounded declaration is still an ordinary array variable, so a
    ''' later ReDim can resize M_BUMN2_TB as well.
    ''' </summary>
    Public W_BUMN As M_BUMN_REC
    Public W_BUMN_TB() As M_BUMN_REC
    Public M_BUMN As M_BUMN_REC
    Public M_BUMN_TB() As M_BUMN_REC
    Public M_BUMN2_TB(100) As M_BUMN_REC
    Public M_BUMN_CNT As Short
    ''' <summary>
    ''' M_BUMN_GETKBN is a module-wide Boolean that starts as False and keeps the last value written
    ''' to it for every later reader.
    ''' </summary>
    Public M_BUMN_GETKBN As Boolean
    Public M_BUMN2_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　分類・部品）
    '-------------------------------------------------------------------------------
    Structure M_BUMP_REC
        ''' <summary>
        ''' The field names jump from D0030 to D0110. The numbers are only labels, and the gap in
        ''' the naming means nothing for storage or field order.
        ''' </summary>
        Dim D0010 As Integer          'コード（大）
        Dim D0020 As String           '区分１
        Dim D0030 As String           '区分２
        Dim D0110 As String           '名称
        Dim D0120 As String           '　　　（赤）
        Dim D0130 As String           '　　　（赤）
        Dim D0140 As String           '　　　（赤）
    End Structure

    Public M_BUMP As M_BUMP_REC
    ''' <summary>
    ''' M_BUMP_TB is dynamic and Nothing until a ReDim, and its counter is a Short. The same holds
    ''' for the other parts tables below, except that their counters are Integers.
    ''' </summary>
    Public M_BUMP_TB() As M_BUMP_REC
    Public M_BUMP_CNT As Short


    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　種別）        （ＢＭＳＫＢ）
    '-------------------------------------------------------------------------------
    Structure M_BSKB_REC
        ''' <summary>
        ''' M_BSKB_REC and M_BRUI_REC have identical fields, an Integer code and a String name, but
        ''' they are distinct types. A value of one cannot be assigned to the other except field by
        ''' field.
        ''' </summary>
        Dim D0010 As Integer           'コード
        Dim D0020 As String            '名称
    End Structure

    Public M_BSKB As M_BSKB_REC
    Public M_BSKB_TB() As M_BSKB_REC
    Public M_BSKB_CNT As Integer


    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　種別）
    '-------------------------------------------------------------------------------
    Structure M_BRUI_REC
        Dim D0010 As Integer           'コード
        Dim D0020 As String            '名称
    End Structure

    Public M_BRUI As M_BRUI_REC
    Public M_BRUI_TB() As M_BRUI_REC
    Public M_BRUI_CNT As Integer


    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　種別）
    '-------------------------------------------------------------------------------
    Structure M_BRU2_REC
        ''' <summary>
        ''' M_BRU2_REC and M_BRU3_REC repeat the pattern with two and three Integer codes. Matching
        ''' an entry by its codes means comparing each of them: finding codes 1, 2 and 3 in
        ''' M_BRU3_TB means checking D0010, D0020 and D0030 together.
        ''' </summary>
        Dim D0010 As Integer           'コード（大）
        Dim D0020 As Integer           'コード（中）
        Dim D0030 As String            '名称
    End Structure

    Public M_BRU2 As M_BRU2_REC
    Public M_BRU2_TB() As M_BRU2_REC
    Public M_BRU2_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（部品　種別）
    '-------------------------------------------------------------------------------
    Structure M_BRU3_REC
        Dim D0010 As Integer          'コード（大）
        Dim D0020 As Integer          'コード（中）
        Dim D0030 As Integer          'コード（小）
        Dim D0040 As String           '名称
    End Structure

    Public M_BRU3 As M_BRU3_REC
    Public M_BRU3_TB() As M_BRU3_REC
    Public M_BRU3_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（商品Ｉ（部品）M_ITEM_REC)
    '                  (商品Ｆ（車両）M_ITEM_REC )
    '-------------------------------------------------------------------------------
    Structure M_ITEM_REC
        ''' <summary>
        ''' D0010 is a String, so leading zeros in the code are kept. Comparisons with = on it are
        ''' text comparisons, governed by the module's Option Compare setting.
        ''' </summary>
        Dim D0010 As String           'ＪＡＮコード
        Dim D0020 As String           '商品分類
        Dim D0030 As String           '商品番号
        Dim D0040 As String           '商品名称
        ''' <summary>
        ''' The price fields mix Long (D0050, D0240), Double (D0060) and Integer (D0250, D0260).
        ''' D0060 cannot hold many decimal fractions exactly: 0.1 + 0.2 does not equal 0.3, so
        ''' equality tests on it need a tolerance or a conversion to Decimal.
        ''' </summary>
        Dim D0050 As Long             '基準売価
        Dim D0060 As Double           '基準原価
        Dim D0070 As Integer          '仕入区分　　　（部品T)
        Dim D0075 As Integer          '保証区分　　　(本社M_SUBD2から　０：定修対象外　１：定修対象）
        Dim D0076 As Integer          '車台区分　　　(本社M_SUBD2から）
        Dim D0078 As Integer          '工賃区分　　　(本社M_SUBD2から）
        Dim D0080 As String           '種別　　　　　（部品T)
        Dim D0090 As String           '小分類　　　　（部品T)
        Dim D0100 As String           '形状　　　　　（部品T)
        Dim D0110 As String           '材質　　　　　（部品T)
        Dim D0120 As String           'メーカー　　　（部品T)
        Dim D0130 As String           'カラーＩＤ　　（部品T)
        Dim D0140 As String           'セール　　　　（部品T)
        Dim D0150 As String           'ステータス　　（部品T)
        Dim D0160 As String           'リスト号　　　（部品T)
        Dim D0170 As String           '発注区分　　　（部品T)
        Dim D0180 As String           '棚番　　　　　（部品T)
        Dim D0190 As String           'その他　　　　（部品T)
        Dim D0200 As String           '保証年月日　　（部品T)
        Dim D0210 As String           '保証区分値　　（部品T)
        Dim D0220 As String           '証失番号　　　（部品T)
        Dim D0230 As String           '車両区分　　　（部品T)
        Dim D0240 As Long             '車両価格        車両での設定項目（普通税）
        Dim D0250 As Integer          '自動車税　（排気　量別税額）
        Dim D0260 As Integer          '消費税
        ''' <summary>
        ''' TAXRT is an Integer, so a fractional rate cannot be stored in it. With implicit
        ''' conversion, a value of 0.08 rounds to 0, while 8 is stored unchanged.
        ''' </summary>
        Dim TAXRT As Integer          '消費税率
    End Structure

    Public M_ITEM As M_ITEM_REC
    ''' <summary>
    ''' M_ITEM_TB starts with 4001 slots (0 to 4000) and its counter is a Short. The counter can
    ''' pass the array's upper bound, and using it as an index then throws an
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public M_ITEM_TB(4000) As M_ITEM_REC
    Public M_ITEM_CNT As Short

    ''' <summary>
    ''' M_ITEM_ERR is a module-wide String that starts as Nothing. Whatever was written last stays
    ''' visible to every later reader until it is reassigned.
    ''' </summary>
    Public M_ITEM_ERR As String


    Public W_ITEM As M_ITEM_REC
    ''' <summary>
    ''' W_ITEM_TB shares its record type with M_ITEM_TB but has no bounds, so it must be sized with
    ''' ReDim before its first element is used.
    ''' </summary>
    Public W_ITEM_TB() As M_ITEM_REC
    Public W_ITEM_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（排気量別税額　（BHUTAX))
    '-------------------------------------------------------------------------------
    Public M_JIKANTAI() As Integer
    ''' <summary>
    ''' M_JIKANTAI is a plain Integer array, not a record table, and its Integer counter is kept
    ''' separately from the array's length.
    ''' </summary>
    Public M_JIKANTAI_CNT As Integer

    ' 商品単価マスタ（価格マスタ)
    '-------------------------------------------------------------------------------
    Structure SYOHIN_REC
        ''' <summary>
        ''' JANCD is a String, like D0010 in M_ITEM_REC, so the two keep leading zeros and can be
        ''' compared directly as text. Converting either one to a number would drop those zeros.
        ''' </summary>
        Dim JANCD As String            'ＪＡＮコード
        Dim BUMON As String            '部門
        Dim SNAME As String            '商品名
        Dim SKANA As String            '商品名カナ
        Dim TAXKB As String            '課税区分
        Dim TAXRT As Integer           '消費税率（画面表示専用)
        Dim FFLAG As String            '固定フラグ
        ''' <summary>
        ''' BAIKA and GENKA are Integers, while M_ITEM_REC holds D0050 as a Long and D0060 as a
        ''' Double. Copying from an item record narrows both: a value above 2,147,483,647 overflows,
        ''' and a Double of 120.5 rounds to the even value 120.
        ''' </summary>
        Dim BAIKA As Integer           '売価（現売価)
        Dim GENKA As Integer           '原価（担任者設定は〔999999.99)
        Dim TANKB As String            '単価区分（画面表示専用)
        Dim KIKCD As Integer           '機械コード
        Dim MIXNO As Integer           'ミックス番号
    End Structure

    ''' <summary>
    ''' SYOHIN is a single shared record, not a table, so it holds one item at a time. SYOHIN_ERRMSG
    ''' is a separate String beside it.
    ''' </summary>
    Public SYOHIN As SYOHIN_REC
    Public SYOHIN_ERRMSG As String

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（商品メンテナンス関連）
    '-------------------------------------------------------------------------------
    Structure M_MENT_REC
        ''' <summary>
        ''' HDATE and MCODE are Longs, while SDATE, EDATE and BAIKA are Strings. Comparing HDATE
        ''' with SDATE or EDATE needs an explicit conversion of one side.
        ''' </summary>
        Dim HDATE As Long              '発効日付
        Dim HKUBN As String            '発効区分
        Dim MKUBN As String            'メンテナンス区分
        Dim MCODE As Long              'コード
        Dim MNAME As String            '名称等
        Dim BAIKA As String            '売価
        Dim SDATE As String            '開始日付
        Dim EDATE As String            '終了日付
    End Structure

    ''' <summary>
    ''' M_MENT_TB has 101 slots (0 to 100) with an Integer counter, and nothing here stops that
    ''' counter from going past 100.
    ''' </summary>
    Public M_MENT_TB(100) As M_MENT_REC
    Public M_MENT_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（理由コードマスタ)
    '-------------------------------------------------------------------------------
    Structure M_RIYU_REC
        ''' <summary>
        ''' D0010 is a String code, so it keeps leading zeros; D0020 is an Integer, so it does not.
        ''' D0120 is the only other numeric field in the record.
        ''' </summary>
        Dim D0010 As String            'ＣＯＤＥ（０１－９９）
        Dim D0020 As Integer           '種別（０１－０９）
        Dim D0030 As String            '全角７文字（名称）（半角１４文字）（区分）
        Dim D0040 As String            '全角６文字（名称）（半角１２文字）（０３の時)
        Dim D0050 As String
        Dim D0060 As String
        Dim D0070 As String            '全角５文字（名称）（半角１０文字）（０５の時)
        Dim D0080 As String            '全角３文字（名称）（半角　６文字）（０７の時)
        Dim D0090 As String
        Dim D0100 As String
        Dim D0110 As String
        Dim D0120 As Integer
        Dim D0130 As String            '取得日付
    End Structure

    Public M_RIYU As M_RIYU_REC
    ''' <summary>
    ''' M_RIYU_TB, and M_RTEK_TB and M_CMSG_TB below, are declared with an upper bound of 1, which
    ''' gives two slots, indexes 0 and 1. Holding more needs a ReDim Preserve first; without it,
    ''' writing index 2 throws an IndexOutOfRangeException.
    ''' </summary>
    Public M_RIYU_TB(1) As M_RIYU_REC
    Public M_RIYU_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（理由コードテーブル)
    '-------------------------------------------------------------------------------
    Structure M_RTEK_REC
        ''' <summary>
        ''' The record pairs a String code D0010 with an Integer kind D0020, the same shapes as the
        ''' first two fields of M_RIYU_REC, so the two keys can be compared without conversion.
        ''' </summary>
        Dim D0010 As String            'ＣＯＤＥ（０１－９９）
        Dim D0020 As Integer           '種別（０１－０９）
        Dim D0030 As Integer           '表示位置区分　　　（詳細の種別の場合後）
        Dim D0040 As String            '表示内容
    End Structure

    Public M_RTEK As M_RTEK_REC
    Public M_RTEK_TB(1) As M_RTEK_REC
    Public M_RTEK_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（ＣＯＭ送信項目BCMSG)
    '-------------------------------------------------------------------------------
    Structure M_CMSG_REC
        ''' <summary>
        ''' D0010 is a String, while D0020 and D0052 are the only Integer fields; every other field
        ''' of M_CMSG_REC is a String and starts as Nothing in a new record.
        ''' </summary>
        Dim D0010 As String            '区分（受信　01-99/発信　51-59）
        Dim D0020 As Integer           '機能（２１－２４）－５１－５９）
        Dim D0030 As String            '領域１のコード
        Dim D0031 As String            '　　　　名称
        Dim D0032 As String            '　　　　表示項目
        Dim D0033 As String            '　　　　色名
        Dim D0040 As String            '領域２のコード
        Dim D0041 As String            '　　　　名称
        Dim D0042 As String            '　　　　表示項目
        Dim D0043 As String            '　　　　色名
        Dim D0050 As String            '領域３のコード
        Dim D0051 As String            '　　　　名称
        Dim D0052 As Integer           'コードの長さ　（表示位置)
        Dim D0060 As String            '領域４　　　　名称　　　　　　　（全角３文字）
        Dim D0061 As String            '表示項目
        Dim D0070 As String            '領域５　　　　名称　　　　　　　（全角　　５文字）
        Dim D0080 As String            '領域６　　　　名称　　　　　　　（全角０２文字）
        Dim D0090 As String            '　　　　　　　　名称　　　　　　　（全角　３文字）
    End Structure

    Public M_CMSG As M_CMSG_REC
    Public M_CMSG_TB(1) As M_CMSG_REC
    Public M_CMSG_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（商品セット　（店売セット)
    '-------------------------------------------------------------------------------
    Structure M_SSET_REC
        ''' <summary>
        ''' S1010, S1020 and S1030 are three fixed Integer fields, so one record can carry at most
        ''' three such codes.
        ''' </summary>
        Dim D0010 As Integer           '店売セットコード
        Dim D0020 As String            '　　　　　検索用フリーワード１
        Dim D0030 As String            '　　　　　検索用フリーワード２
        Dim D0040 As String            '　　　　　検索用フリーワード３
        Dim D0050 As String            '　　　　　備考
        Dim D0060 As String            '　　　　　未使用
        Dim S1010 As Integer           '商品コード１
        Dim S1020 As Integer           ' 商品コード２
        Dim S1030 As Integer           ' 商品コード３
        Dim NINZU As Integer           '　　　　　人数
    End Structure

    Public M_SSET As M_SSET_REC
    ''' <summary>
    ''' M_SSET_TB is dynamic, with an Integer counter, and must be sized by ReDim before its first
    ''' element is written.
    ''' </summary>
    Public M_SSET_TB() As M_SSET_REC
    Public M_SSET_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（仕入先　マスタ)
    '-------------------------------------------------------------------------------
    Structure M_SIRE_REC
        ''' <summary>
        ''' Every field of M_SIRE_REC except D0020 is an Integer, so D0040 through D0042 compare
        ''' numerically. Text containing separators cannot be stored in them without conversion
        ''' first.
        ''' </summary>
        Dim D0010 As Integer           '仕入先コード
        Dim D0020 As String            '取引先カナ
        Dim D0030 As Integer           '買掛金コード
        Dim D0031 As Integer           '支払先
        Dim D0032 As Integer           '分類コード
        Dim D0040 As Integer           '開始日付
        Dim D0041 As Integer           '終了日付
        Dim D0042 As Integer           '締日
    End Structure

    Public M_SIRE As M_SIRE_REC
    Public M_SIRE_TB() As M_SIRE_REC
    Public M_SIRE_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（店舗　ファイル)
    '-------------------------------------------------------------------------------
    Public M_TENP_TB() As M_TENP_REC
    ''' <summary>
    ''' M_TENP_TB and W_TENP_TB share the record type but not storage. Assigning one array variable
    ''' to the other copies only the reference, after which both names point at the same records.
    ''' </summary>
    Public W_TENP_TB() As M_TENP_REC
    Structure M_TENP_REC
        Dim chain As Integer           'チェーン
        Dim D0010 As Integer           '店舗コード
        Dim D0020 As String            '略称
        Dim D0030 As String            '会社名
        ''' <summary>
        ''' D0040 is an Integer, so leading zeros in the stored number are lost, as with D0090 of
        ''' M_TORI_REC.
        ''' </summary>
        Dim D0040 As Integer           '郵便番号
        Dim D0050 As String            '番地名
        Dim TENDATA As Integer         '最初の外税率適用開始日()外税適用
    End Structure

    Public M_TENP As M_TENP_REC
    ''' <summary>
    ''' M_TENP_CNT and W_TENP_CNT are Integers, kept apart from the lengths of the two dynamic
    ''' tables they sit next to.
    ''' </summary>
    Public M_TENP_CNT As Integer
    Public W_TENP_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（処理指定項目　ＳＷＡＫ)
    '-------------------------------------------------------------------------------
    Structure M_SWAK_REC
        ''' <summary>
        ''' D0010 through D0060 are Shorts, so values above 32767 overflow on assignment. D0090,
        ''' D0110 and IDX1 are Integers, and the rest are Strings.
        ''' </summary>
        Dim D0010 As Short            '処理分類コード　　０１（削除）
        Dim D0020 As Short            '処理機能番号
        Dim D0030 As Short            '処理区分
        Dim D0040 As Short            '共通処理番号（リスト使用時)
        Dim D0050 As Short            '実行区分
        Dim D0060 As Short            '         　０１（登録)
        Dim D0070 As String           '　　　　　　０２・・・（参照）
        Dim D0080 As String           '　　　　　　０５（参照）
        Dim D0090 As Integer          '　　　　　　０６（更新）・・・（未使用）
        Dim D0100 As String           '　　　　　　０７（削除）
        Dim D0110 As Integer          '　　　　　　０３・・・（一覧）
        Dim D0120 As String           '　　　　　　０４（修正一覧)
        Dim D0130 As String           '変更日
        Dim D0140 As String           '更新者
        Dim KNAME As String           '処理分類名
        Dim TNAME As String           '処理機能名
        Dim BNAME As String           '実行名
        Dim IDX1 As Integer           'リスト位置（数値)

    End Structure

    Public M_SWAK As M_SWAK_REC
    Public M_SWAK_CNT As Short
    ''' <summary>
    ''' M_SWAK_TB has 501 slots (0 to 500) like M_SYSF_TB, and its Short counter is not tied to that
    ''' bound.
    ''' </summary>
    Public M_SWAK_TB(500) As M_SWAK_REC

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（ユーザーステータス　ＵＳＳＴ)
    '-------------------------------------------------------------------------------
    Structure M_USST_REC
        ''' <summary>
        ''' Every field of M_USST_REC is a String. After a ReDim of M_USST_TB or M_USST_SEL_TB, each
        ''' new element's fields are Nothing until they are filled.
        ''' </summary>
        Dim D0010 As String           '使用されているキーを押下した時の色 コード
        Dim D0020 As String           'コード　色名
        Dim D0021 As String           'コード 文字色（未使用)
        Dim D0030 As String           '文字
        Dim D0040 As String           '全半　　　　　　全角          区分
        Dim D0050 As String           '漢数字　　　　　　　　　　　　区分
        Dim D0910 As String           '　Ａ　　　　　あり　　　　　　区分（検索時参照）
        Dim D0911 As String           '　Ａ　　　　　手持　あり　　　区分（検索時参照）
        Dim D0920 As String           '　Ｂ　　　　　なし　　　　　　区分（検索時参照）
        Dim D0921 As String           '　Ｂ　　　　　手貸　自社品　　区分（検索時参照）
        Dim SELKB As String           '実行区分
    End Structure

    ''' <summary>
    ''' M_USST_TB and M_USST_SEL_TB are separate dynamic tables. Copying an element from one to the
    ''' other copies the field values, so later edits to either leave the other unchanged.
    ''' </summary>
    Public M_USST_TB() As M_USST_REC
    Public M_USST_CNT As Short
    Public M_USST_SEL_TB() As M_USST_REC
    Public M_USST_SEL_CNT As Short

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（売上ファイルグループ)
    '-------------------------------------------------------------------------------
    Structure DM_BGRP_REC
        ''' <summary>
        ''' D0040 is the only String among the twelve fields; the rest are Integers. A running total
        ''' kept in them overflows above 2,147,483,647 under default checking.
        ''' </summary>
        Dim D0010 As Integer         '帳票区分
        Dim D0020 As Integer         '年度
        Dim D0030 As Integer         '月度
        Dim D0040 As String          '計上日付           （当年)
        Dim D0050 As Integer         '部門コード         （当年)
        Dim D0060 As Integer         '当月売上           （当年)
        Dim D0070 As Integer         '部門累計           （当年）
        Dim D0080 As Integer         '本社累計           （当年)
        Dim D0090 As Integer         '当月売上           （前年)
        Dim D0100 As Integer         '部門累計           （前年)
        Dim D0110 As Integer         '　　　　　　　　　（前年)
        Dim D0120 As Integer         '　　　　　　　　　（前年)
    End Structure

    Public DM_BGRP As DM_BGRP_REC
    ''' <summary>
    ''' DM_BGRP_TB and DM_BGRP_NENDO are both dynamic and need a ReDim before use. DM_BGRP_CNT is a
    ''' Short.
    ''' </summary>
    Public DM_BGRP_TB() As DM_BGRP_REC
    Public DM_BGRP_CNT As Short
    Public DM_BGRP_NENDO() As Integer


    ''' <summary>
    ''' M_YSAN_NENDO, M_YSAN_NEN and M_YSAN_TSUKI are String arrays, each with its own Integer
    ''' counter and each Nothing until a ReDim.
    ''' </summary>
    Public M_YSAN_NENDO() As String
    Public M_YSAN_NENDO_CNT As Integer
    Public M_YSAN_NEN() As String
    Public M_YSAN_NEN_CNT As Integer
    Public M_YSAN_TSUKI() As String
    Public M_YSAN_TSUKI_CNT As Integer

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（予算金額）
    '-------------------------------------------------------------------------------
    Structure M_YSAN_REC
        ''' <summary>
        ''' Twelve Integer slots follow D0030: D0040 through D0130, then Z0120 and Z0130. The last
        ''' two use a different prefix, so the eleventh slot is Z0120 and not D0140, and code that
        ''' walks the fields by name must include both.
        ''' </summary>
        Dim D0010 As Integer         '年度
        Dim D0020 As Integer         '月度
        Dim D0030 As String          '項目　　　　　　　　　項目
        Dim D0040 As Integer         '予算１              一月
        Dim D0050 As Integer         '予算２              二月
        Dim D0060 As Integer         '予算３              三月
        Dim D0070 As Integer         '予算４              四月
        Dim D0080 As Integer         '予算５              五月
        Dim D0090 As Integer         '予算６              六月
        Dim D0100 As Integer         '予算７              七月
        Dim D0110 As Integer         '予算８              八月
        Dim D0120 As Integer         '予算９              九月
        Dim D0130 As Integer         '予算１０            十月
        Dim Z0120 As Integer         '予算１１            十一月
        Dim Z0130 As Integer         '予算１２            十二月
    End Structure

    ''' <summary>
    ''' M_YSAN_TB has 13 slots (0 to 12). M_YSAN_KEI and M_YSAN are separate single records of the
    ''' same shape.
    ''' </summary>
    Public M_YSAN_CNT As Integer
    Public M_YSAN_KEI As M_YSAN_REC
    Public M_YSAN As M_YSAN_REC
    Public M_YSAN_TB(12) As M_YSAN_REC


    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（売上計上）（売上数量）（店舗）
    '-------------------------------------------------------------------------------
    Public D_TENPO_DATA(100) As D_TENPO_DATA_REC

    Structure D_TENPO_DATA_REC
        ''' <summary>
        ''' All five fields of D_TENPO_DATA_REC are Strings, including DATKENS and DATKING. Adding
        ''' them needs numeric conversion first, because + applied to "12" and "3" joins them into
        ''' "123".
        ''' </summary>
        Dim DATCODE As String
        Dim DATNAME As String
        Dim DATLINE As String
        Dim DATKENS As String
        Dim DATKING As String
    End Structure


    '1.１全体、1-２部門1-３グループ、1-4小分類(売上数量)
    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（店舗）（会計別売上）
    '-------------------------------------------------------------------------------
    Public D_TENPO_DATA_CNT As Integer
    ''' <summary>
    ''' D_TENPO_DATA_TB is a two-dimensional dynamic array. It needs a ReDim that gives both bounds,
    ''' and ReDim Preserve can then change only the last dimension.
    ''' </summary>
    Public D_TENPO_DATA_TB(,) As D_TENPO_DATA_REC

    '1‐2　会計
    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（店舗）（会計別売上）
    '-------------------------------------------------------------------------------
    Structure D_TENPO_KAIKEI_REC
        ''' <summary>
        ''' TENDATE and KOUNAME are Strings; the other fields, including the count TENKENS and the
        ''' amount TENKING, are Integers.
        ''' </summary>
        Dim D0040 As Integer           '店舗コード
        Dim TENDATE As String          '伝票日付
        Dim TENKBAN As Integer         '伝票区分
        Dim TENSBAN As Integer         '伝票種別
        Dim TENKENS As Integer         '河員    件数
        Dim TENKING As Integer         '　　　　金額
        Dim KOUNAME As String          '項目名称
    End Structure

    Public D_TENPO As D_TENPO_KAIKEI_REC
    Public D_TENPO_TB() As D_TENPO_KAIKEI_REC
    Public D_TENPO_CNT As Integer

    Public D_TENPO_KAIKEI_CNT As Integer
    ''' <summary>
    ''' One record type is used in three shapes: D_TENPO_TB is one-dimensional and dynamic,
    ''' D_TENPO_KAIKEI_TB is two-dimensional and dynamic, and D_TENPO_KAIKEI is fixed at 101 slots.
    ''' Each shape keeps its own count.
    ''' </summary>
    Public D_TENPO_KAIKEI_TB(,) As D_TENPO_KAIKEI_REC
    Public D_TENPO_KAIKEI(100) As D_TENPO_KAIKEI_REC



    '1-3　部門別売上
    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（日時部門別売上)
    '-------------------------------------------------------------------------------
    Structure D_BUMON_URIAGE_REC
        ''' <summary>
        ''' TENPO, BUMON and D0020 are independent Integers. The structure does not keep BUMON and
        ''' D0020 in step.
        ''' </summary>
        Dim TENPO As Integer            'TENPO
        Dim BUMON As Integer            'BUMON
        Dim D0010 As String            '計上日付
        Dim D0020 As Integer           '部門コード
        ''' <summary>
        ''' D0030 to D0050 are Integers. Under default checking, a sum past 2,147,483,647 throws an
        ''' OverflowException rather than wrapping.
        ''' </summary>
        Dim D0030 As Integer           '売上高     　　（当年)
        Dim D0040 As Integer           'グループ売上　（当年)
        Dim D0050 As Integer           '総合売上    　（当年)
    End Structure

    Public D_BUMON As D_BUMON_URIAGE_REC
    Public D_BUMON_TB() As D_BUMON_URIAGE_REC
    Public D_BUMON_CNT As Integer

    Public D_BUMON_URIAGE_CNT As Integer
    ''' <summary>
    ''' D_BUMON_URIAGE_TB is two-dimensional and needs a ReDim with both bounds. D_BUMON_URIAGE,
    ''' D_BUMON_URIAGE_BGRP and D_BUMON_URIAGE_TOTAL are separate fixed tables of 101 slots each.
    ''' </summary>
    Public D_BUMON_URIAGE_TB(,) As D_BUMON_URIAGE_REC
    Public D_BUMON_URIAGE(100) As D_BUMON_URIAGE_REC
    Public D_BUMON_URIAGE_BGRP(100) As D_BUMON_URIAGE_REC
    Public D_BUMON_URIAGE_TOTAL(100) As D_BUMON_URIAGE_REC

    '1-4　小分類別（単品別）
    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（小分類別）
    '-------------------------------------------------------------------------------
    Structure D_TANPIN_URIAGE_REC
        Dim CHAIN As Integer             'チェーン
        Dim USERID As Integer          '担当者ＩＤ
        Dim EDATE As String            '伝票日付
        ''' <summary>
        ''' PLUCD is a String, so it keeps leading zeros. The four quantity and amount fields that
        ''' follow are Integers.
        ''' </summary>
        Dim PLUCD As String            '単品コード
        Dim D0010 As Integer           '計上数量
        Dim D0020 As Integer           '返品数量
        Dim D0030 As Integer           '計上金額  　　　（税抜）
        Dim D0040 As Integer           '返品金額  　　　（税抜の金額）
        Dim PLUNA As String            '単品名称
    End Structure

    Public D_TANPIN As D_TANPIN_URIAGE_REC
    Public D_TANPIN_TB() As D_TANPIN_URIAGE_REC
    Public D_TANPIN_CNT As Integer

    Public D_TANPIN_URIAGE_CNT As Integer
    ''' <summary>
    ''' This layout matches the other sales groups: a two-dimensional dynamic table plus fixed
    ''' 101-slot tables for detail and totals.
    ''' </summary>
    Public D_TANPIN_URIAGE_TB(,) As D_TANPIN_URIAGE_REC
    Public D_TANPIN_URIAGE(100) As D_TANPIN_URIAGE_REC
    Public D_TANPIN_URIAGE_TOTAL(100) As D_TANPIN_URIAGE_REC

    '1-5　時間帯別
    '-------------------------------------------------------------------------------
    ' マスタレイアウト　売上ファイル（小分類別）
    '-------------------------------------------------------------------------------
    Structure D_JIKANTAI_URIAGE_REC
        Dim USERID As Integer          '顧客ＩＤ
        Dim EDATE As String            '伝票日付
        ''' <summary>
        ''' JIKAN and the five figures after it are Integers, while EDATE stays a String.
        ''' </summary>
        Dim JIKAN As Integer           '発生時間帯
        Dim D0010 As Integer           '当日現在高      （件数)
        Dim D0020 As Integer           '　　　　　　　　（金額)
        Dim D0030 As Integer           '　　　　　　　　（点数)
        Dim D0040 As Integer           '　　　　　　　　（粗利)
        Dim D0050 As Integer           '　　　　　　　　（組数)
    End Structure

    Public D_JIKANTAI As D_JIKANTAI_URIAGE_REC
    Public D_JIKANTAI_TB() As D_JIKANTAI_URIAGE_REC
    Public D_JIKANTAI_CNT As Integer

    Public D_JIKANTAI_URIAGE_CNT As Integer
    ''' <summary>
    ''' D_JIKANTAI_URIAGE_TB needs a ReDim with both bounds before use, and a ReDim Preserve on it
    ''' may change only the last dimension.
    ''' </summary>
    Public D_JIKANTAI_URIAGE_TB(,) As D_JIKANTAI_URIAGE_REC
    Public D_JIKANTAI_URIAGE(100) As D_JIKANTAI_URIAGE_REC
    Public D_JIKANTAI_URIAGE_TOTAL(100) As D_JIKANTAI_URIAGE_REC

    '-------------------------------------------------------------------------------
    ' マスタレイアウト（プリントセットイメージ）
    '-------------------------------------------------------------------------------
    Structure M_PSET_REC
        ''' <summary>
        ''' D0010 to D0030 are Shorts, so each holds values only up to 32767.
        ''' </summary>
        Dim D0010 As Short          '処理年月
        Dim D0020 As Short          'ページ　０１－１２ ーーーー　チェーン指定時は　００
        Dim D0030 As Short          '行目
        Dim D0040 As String         '背景色
        Dim D0050 As String         '前景色１　（白　　　　）　１バイト目
        Dim D0060 As String         '前景色２　（文字色　　）　２バイト目****将来用（表示区画６）
        Dim D0070 As String         '表示画面                    （表示区画５）
        Dim D0080 As String         '表示文字                    （表示区画７）
        Dim TANKA As Integer        '単価
    End Structure

    Public M_PSET As M_PSET_REC
    Public M_PSET_CNT As Short          '商品設定用
    Public M_PTAB_PAGE As Short

    Public M_PSET2_TB() As M_PSET_REC
    Public M_PSET2_CNT As Short

    ''' <summary>
    ''' M_PSET_TB is a fixed 13 × 101 grid, with the first index from 0 to 12 and the second from 0
    ''' to 100, which makes 1,313 records. M_PSET90_TB, M_PSET91_TB and M_PSET92_TB are separate
    ''' tables of 101 slots.
    ''' </summary>
    Public M_PSET_TB(12, 100) As M_PSET_REC
    Public M_PSET90_TB(100) As M_PSET_REC
    Public M_PSET91_TB(100) As M_PSET_REC
    Public M_PSET92_TB(100) As M_PSET_REC

    ''' <summary>
    ''' These Shorts start at 0, so 0 cannot be told apart from "not yet set" unless the code
    ''' reserves it for that.
    ''' </summary>
    Public M_PTAB_SEL As Short
    Public M_PTAB_SEL2 As Short
    Public M_PKEY_SEL As Short             'キー選択

    ''' <summary>
    ''' These module-wide Strings start as Nothing and keep whatever was last assigned, so each new
    ''' reader sees the previous value until it is overwritten.
    ''' </summary>
    Public frm81MNT_キー割付_KUBUN As String
    Public frm81MNT_キー割付_COLOR As String
    Public frm81MNT_キー割付_MOJI As String
    Public frm81MNT_キー割付_RET As String

End Module
