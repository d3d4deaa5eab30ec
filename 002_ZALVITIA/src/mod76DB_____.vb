''' <summary>
''' Holds the program's shared data layer as one module: record structures, plus public module-level
''' tables, single working records and counters that any code in the project can read and write
''' without qualification. Three storage patterns recur: fixed-bound arrays whose records are
''' allocated when the module is first used, unbounded arrays that stay Nothing until some code
''' ReDims them, and a lone record of a table's type that is used as the current row. Most tables
''' are declared next to an Integer or Int16 variable whose name ends in CNT or COUNT, and nothing
''' in the module ties that variable to the array's actual length. Because every record type is a
''' Structure, copying a table element into a working record duplicates it, and edits reach the
''' table only when the record is assigned back.
''' </summary>
Module mod76DBデータ定義

    ''' <summary>
    ''' The bound 200 is the last index, so this table holds 201 records, indices 0 to 200. Unlike
    ''' most tables here, no counter is declared beside it.
    ''' </summary>
    Public D_CTRL_TB(200) As D_CTRL_REC

    ''' <summary>
    ''' Assigning D_CTRL_TB(i) to this variable copies every field, so later changes made here leave
    ''' the table row untouched until the record is written back.
    ''' </summary>
    Public D_CTRL As D_CTRL_REC

    ''' <summary>
    ''' Only three slots, indices 0 to 2, so using an index of 3 or more raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public D_UREG_TB(2) As D_UREG_REC

    Public D_UREG As D_UREG_REC
    Public D_UREG_CNT As Integer
    ''' <summary>
    ''' In VB.NET both names in this declaration get the String type. Both start as Nothing rather
    ''' than an empty string until they are assigned.
    ''' </summary>
    Public D_UREG_NO2, D_UREG_NO3 As String


    ''' <summary>
    ''' Has the same three-slot bound as D_UREG_TB, with its own working record and counter below.
    ''' </summary>
    Public D_URE2_TB(2) As D_URE2_REC

    Public D_URE2 As D_URE2_REC
    Public D_URE2_CNT As Integer

    ''' <summary>
    ''' Eleven slots, indices 0 to 10, with no working record or counter declared beside it.
    ''' </summary>
    Public D_TURI_TB(10) As D_TURI_REC

    ''' <summary>
    ''' 101 records, indices 0 to 100.
    ''' </summary>
    Public D_KSYU_TB(100) As D_KSYU_REC

    Public D_KSYU As D_KSYU_REC
    Public D_KSYU_CNT As Integer

    ''' <summary>
    ''' A separate three-element array, indices 0 to 2, of the same record type as D_URIF_TB, so
    ''' rows can be copied between the two by plain assignment.
    ''' </summary>
    Public D_URIF2(2) As D_URIF_REC



    ''' <summary>
    ''' 1001 preallocated records. When the module starts, every String field in them is Nothing and
    ''' every numeric field is 0.
    ''' </summary>
    Public D_URIF_TB(1000) As D_URIF_REC

    Public D_URIF As D_URIF_REC
    ''' <summary>
    ''' Int16 tops out at 32767. That still covers every index of D_URIF_TB, while the counters
    ''' below it are 32-bit Integer.
    ''' </summary>
    Public D_URIF_COUNT As Int16
    Public D_URIF_MEISAI As Integer 'M100 検索用
    Public D_URIF2_COUNT As Integer
    ''' <summary>
    ''' Declared without a bound, so it is Nothing until a ReDim. Reading an element or its Length
    ''' before then raises NullReferenceException, and growing it while keeping existing rows needs
    ''' ReDim Preserve.
    ''' </summary>
    Public D_URIF_B() As D_URIF_REC
    Public D_URIF_B_COUNT As Integer
    Public D_URIF_CNT As Integer

    Public D_UMEI As D_UMEI_REC
    ''' <summary>
    ''' Also unbounded and Nothing until a ReDim. The counter on the next line is Int16, so its
    ''' range ends at 32767.
    ''' </summary>
    Public D_UMEI2() As D_UMEI_REC
    Public D_URIAGE_MEISAI_count As Int16
    Public D_UMEI_B() As D_UMEI_REC
    Public D_UMEI_B_COUNT As Integer

    ''' <summary>
    ''' D_UMEI_KAKE, D_UMEI_KOBAI and D_UMEI_B all reuse D_UMEI_REC, so rows can move between these
    ''' arrays and D_UMEI by assignment.
    ''' </summary>
    Public D_UMEI_KAKE() As D_UMEI_REC
    Public D_UMEI_KAKE_CNT As Integer

    Public D_UMEI_KOBAI() As D_UMEI_REC
    Public D_UMEI_KOBAI_CNT As Integer


    Public D_UTRI As D_UTRI_REC
    ''' <summary>
    ''' D_UTRI2 and D_UTRI3 have no counter of their own, so their size can only be read from the
    ''' arrays themselves, for example with UBound, once they have been ReDimmed.
    ''' </summary>
    Public D_UTRI2() As D_UTRI_REC
    Public D_UTRI3() As D_UTRI_REC

    Public D_UTRI_COUNT As Int16
    Public D_UTRI_B() As D_UTRI_REC
    Public D_UTRI_B_COUNT As Integer
    Public D_UTRI_TB() As D_UTRI_REC
    Public D_UTRI_CNT As Integer

    ''' <summary>
    ''' 21 slots, indices 0 to 20, paired with an Int16 counter.
    ''' </summary>
    Public D_UNEB_TB(20) As D_UNEB_REC
    Public D_UNEB As D_UNEB_REC
    Public D_UNEB_TB_COUNT As Int16

    ''' <summary>
    ''' 11 slots, indices 0 to 10, in the same shape as D_UNEB_TB.
    ''' </summary>
    Public D_UPNT_TB(10) As D_UPNT_REC
    Public D_UPNT As D_UPNT_REC
    Public D_UPNT_COUNT As Int16
    Public D_FSEI As D_FSEI_REC



    ''' <summary>
    ''' Unbounded, so it must be ReDimmed before DM_MEIS_CNT is used to index it.
    ''' </summary>
    Public DM_MEIS_TB() As DM_MEIS_REC
    Public DM_MEIS_CNT As Integer


    Public D_KMEI As D_KMEI_REC
    ''' <summary>
    ''' D_KMEI_WK, D_KMEI_TB and NYUKIN_KMEI_TB all hold D_KMEI_REC, so a row copies from one to
    ''' another by assignment. Each of them starts as Nothing.
    ''' </summary>
    Public D_KMEI_WK() As D_KMEI_REC
    Public D_KMEI_TB() As D_KMEI_REC
    Public D_KMEI_CNT As Integer
    Public NYUKIN_KMEI_TB() As D_KMEI_REC
    Public NYUKIN_KMEI_CNT As Integer
    ''' <summary>
    ''' 1001 preallocated records, indices 0 to 1000, with an Int16 counter.
    ''' </summary>
    Public D_NIPO_TB(1000) As D_NIPO_REC
    Public D_NIPO_COUNT As Int16
    Public D_NIPO As D_NIPO_REC
    ''' <summary>
    ''' A second, independent D_NIPO_REC. Being a value type, it keeps its own copy while D_NIPO is
    ''' overwritten.
    ''' </summary>
    Public W_NIPO As D_NIPO_REC
    ''' <summary>
    ''' NIPO_SEL_GYO and NIPO_SEL_NO are Int16, and NIPO_SEL_KUBUN is a String that starts as
    ''' Nothing.
    ''' </summary>
    Public NIPO_SEL_GYO As Int16
    Public NIPO_SEL_NO As Int16
    Public NIPO_SEL_KUBUN As String

    ''' <summary>
    ''' 501 records, indices 0 to 500.
    ''' </summary>
    Public D_UKNJ_TB(500) As D_UKNJ_REC
    Public D_UKNJ_CNT As Integer

    ''' <summary>
    ''' 501 records, so D_SIRE_SELIDX is a valid index only from 0 to 500.
    ''' </summary>
    Public D_SIRE_TB(500) As D_SIRE_REC
    Public D_SIRE_CNT As Integer
    Public D_SIRE_SELIDX As Integer 'SELと同じ
    Public D_SIRE As D_SIRE_REC
    ''' <summary>
    ''' Another independent D_SIRE_REC, so its contents survive when D_SIRE is reused.
    ''' </summary>
    Public D_SIRE_DELREC As D_SIRE_REC
    ''' <summary>
    ''' This String array is unbounded and its elements are Nothing until set.
    ''' </summary>
    Public D_SIREYM() As String         '仕入年月一覧
    Public D_SIREYM_CNT As Integer

    Public D_SIIRESAKI As D_SIIRESAKI_REC
    ''' <summary>
    ''' Must be ReDimmed before D_SIIRESAKI_SEL or any other index is applied to it.
    ''' </summary>
    Public D_SIIRESAKI_TB() As D_SIIRESAKI_REC
    Public D_SIIRESAKI_CNT As Integer   '仕入先の数
    Public D_SIIRESAKI_SEL As Integer   '複数仕入先選択用

    ''' <summary>
    ''' M_IKKN, M_YAKU and M_SRKA each follow the same trio: one working record, an unbounded table
    ''' and an Integer counter.
    ''' </summary>
    Public M_IKKN As M_IKKN_REC
    Public M_IKKN_TB() As M_IKKN_REC
    Public M_IKKN_CNT As Integer

    Public M_YAKU As M_YAKU_REC
    Public M_YAKU_TB() As M_YAKU_REC
    Public M_YAKU_CNT As Integer

    Public M_SRKA As M_SRKA_REC
    Public M_SRKA_TB() As M_SRKA_REC
    Public M_SRKA_CNT As Integer

    ''' <summary>
    ''' Typed as D_NIPO_REC, so it carries D_NIPO_REC's fields and can be assigned to or from D_NIPO
    ''' directly.
    ''' </summary>
    Public D_TEKI As D_NIPO_REC '日報の摘要
    Public D_KARI As D_KARI_REC '仮払データ
    Public D_KARI_TB() As D_KARI_REC
    Public D_KARI_CNT As Integer

    ''' <summary>
    ''' D_SIPS, D_TZAI, D_ZMEI and D_KKKE each repeat the working record, unbounded table and
    ''' Integer counter pattern.
    ''' </summary>
    Public D_SIPS As D_SIPS_REC
    Public D_SIPS_TB() As D_SIPS_REC
    Public D_SIPS_CNT As Integer

    Public D_TZAI As D_TZAI_REC
    Public D_TZAI_TB() As D_TZAI_REC
    Public D_TZAI_CNT As Integer

    Public D_ZMEI As D_ZMEI_REC
    Public D_ZMEI_TB() As D_ZMEI_REC
    Public D_ZMEI_CNT As Integer
    ''' <summary>
    ''' W_ZMEI, W_ZMEI_TB and W_ZMEI_CNT form a second full set over D_ZMEI_REC, so one set can be
    ''' rebuilt while the other keeps its rows.
    ''' </summary>
    Public W_ZMEI As D_ZMEI_REC
    Public W_ZMEI_TB() As D_ZMEI_REC
    Public W_ZMEI_CNT As Integer

    Public D_KKKE As D_KKKE_REC
    Public D_KKKE_TB() As D_KKKE_REC
    Public D_KKKE_CNT As Integer

    ''' <summary>
    ''' Amounts are 32-bit Integer, reaching at most 2,147,483,647 either way. Dates and times are
    ''' Strings, so they keep leading zeros but compare as text.
    ''' </summary>
    Public Structure DM_MEIS_REC
        Public 営業日付 As String
        Public レセＰＯＳ区分 As String
        Public 処方せん番号 As String
        Public 副番 As Integer
        Public 調剤日付 As String
        Public 作成日付 As String
        Public 作成時刻 As String
        Public 患者コード As String
        Public 容器金額 As Integer
        Public その他金額 As Integer
        Public 一部負担金 As Integer
        Public レセコン外金額 As Integer
        Public 合計金額 As Integer
        Public 入金金額 As Integer
        Public 未収残高 As Integer
        Public 入金消込区分 As String
        Public 訂正区分 As String
    End Structure

    ''' <summary>
    ''' D0020 is Int16, limited to -32768 through 32767, while D0040 is a full Integer.
    ''' </summary>
    Public Structure D_CTRL_REC
        Public D0020 As Int16
        Public D0030 As String
        Public D0040 As Integer
        Public D0050 As String
    End Structure

    ''' <summary>
    ''' Field declaration order, not the gaps in the numbering such as D0025 between D0020 and
    ''' D0030, fixes the sequential layout of this structure.
    ''' </summary>
    Public Structure D_UREG_REC
        Public D0010 As String
        Public D0020 As Int16
        Public D0025 As Int16
        Public D0030 As String
        Public D0040 As String
        Public D0050 As String
        Public D0060 As Integer
        Public D0065 As String
        Public D0070 As String
        Public D0080 As String
        Public D0090 As String
        Public D0100 As Integer
        Public D0105 As String
        Public D0110 As Integer
        Public D0115 As String
        Public D0120 As Integer
        Public D0125 As String
        Public D0130 As Integer
        Public D0140 As Integer
    End Structure

    ''' <summary>
    ''' All three fields are Int16, each limited to -32768 through 32767.
    ''' </summary>
    Public Structure D_TURI_REC
        Public D0010 As Int16
        Public D0020 As Int16
        Public D0030 As Int16
    End Structure

    Public Structure D_KSYU_REC
        Public D0010 As Int16
        Public D0020 As Int16
        Public D0030 As String
        Public D0100 As String
        Public D0110 As String
        Public D0120 As String
        Public D0130 As String
        Public D0140 As String
        Public D0150 As String
        Public D0160 As String
        Public D0170 As String
        Public D0180 As String
        Public D0190 As String
    End Structure

    ''' <summary>
    ''' Mostly Integer amounts with a few Strings. Each of the 1001 rows in D_URIF_TB stores all of
    ''' these fields inline, and assigning a row copies them at once.
    ''' </summary>
    Public Structure D_URIF_REC '; 売上ファイル\
        Public D0010 As String
        Public D0020 As Integer
        Public D0025 As Integer
        Public D0030 As Integer
        Public D0040 As String
        Public D0050 As String
        Public D0060 As String
        Public D0070 As String
        Public D0080 As String
        Public D0085 As String
        Public D0090 As Integer
        Public D0095 As String
        Public D0100 As String
        Public D0110 As Integer
        Public D0120 As Integer
        Public D0130 As Integer
        Public D0140 As Integer
        Public D0150 As Integer
        Public D0200 As String
        Public D0210 As Integer
        Public D0220 As Integer
        Public D0230 As Integer
        Public D0240 As Integer
        Public D0300 As Integer
        Public D0310 As Integer
        Public D0320 As Integer
        Public D0330 As Integer
        Public D0340 As Integer
        Public D0350 As Integer
        Public D0360 As Integer
        Public D0365 As Integer
        Public D0366 As Integer
        Public D0367 As Integer
        Public D0368 As Integer
        Public D0369 As Integer
        Public D0370 As Integer
        Public D0375 As Integer
        Public D0380 As Integer
        Public D0385 As Integer
        Public D0386 As Integer
        Public D0387 As Integer
        Public D0388 As Integer
        Public D0389 As Integer
        Public D0390 As Integer
        Public D0395 As Integer
        Public D0400 As Integer
        Public D0410 As Integer
        Public D0412 As Integer
        Public D0414 As Integer
        Public D0416 As Integer
        Public D0418 As Integer
        Public D0420 As Integer
        Public D0430 As Integer
        Public D0440 As Integer
        Public D0500 As String
        Public D0510 As Integer
        Public D0520 As Integer
        Public D1010 As Integer
        Public D1020 As Integer
        Public D1030 As String
        Public D1040 As String
        Public D1050 As String
    End Structure

    ''' <summary>
    ''' Like D_URIF_REC, the String fields start as Nothing, so string operations on an unset field
    ''' raise NullReferenceException while concatenation treats it as empty.
    ''' </summary>
    Public Structure D_UMEI_REC '; 売上明細ファイル\
        Public D0010 As String
        Public D0020 As Integer
        Public D0030 As Integer
        Public D0040 As Integer
        Public D0050 As Integer
        Public D0060 As String
        Public D0070 As String
        Public D0080 As Integer
        Public D0090 As Integer
        Public D0100 As Integer
        Public D0110 As String
        Public D0115 As Integer
        Public D0120 As String
        Public D0130 As String
        Public D0140 As Integer
        Public D0150 As Integer
        Public D0160 As Integer
        Public D0170 As Integer
        Public D0180 As Integer
        Public D0190 As Integer
        Public D0200 As Integer
        Public D0210 As Integer
        Public D0220 As Integer
        Public D0230 As Integer
        Public D0240 As Integer
        Public D0250 As Integer
        Public D0260 As Integer
        Public D0270 As Integer
        Public D1000 As String
        Public D1010 As Integer
        Public D1020 As Integer
        Public D1030 As String
        Public D1040 As String
        Public D1050 As String
        Public D1060 As Integer
        Public D1070 As Integer
        Public D1080 As Integer
        Public D1090 As String
        Public D1100 As String
    End Structure

    ''' <summary>
    ''' D0060 is Int64, so it can hold totals beyond Integer range. For example, 3,000,000,000 fits
    ''' in D0060 but raises OverflowException when converted into D0050 or D0020.
    ''' </summary>
    Public Structure D_UNEB_REC '; 粗利バラシファイル\
        Public D0010 As String
        Public D0020 As Integer
        Public D0030 As Integer
        Public D0040 As String
        Public D0050 As Integer
        Public D0060 As Int64
    End Structure

    Public Structure D_UPNT_REC '; パターンファイル\
        Public D0010 As String
        Public D0020 As Integer
        Public D0030 As Integer
        Public D0040 As String
        Public D0050 As String
        Public D0060 As Integer
        Public D0070 As String
    End Structure

    ''' <summary>
    ''' Holds only four fields, with numbering that jumps from D0020 to D0130.
    ''' </summary>
    Public Structure D_URE2_REC '; Ｑ・返品情報ファイル\
        Public D0010 As String
        Public D0020 As Integer
        Public D0130 As Integer
        Public D0140 As Integer
    End Structure

    ''' <summary>
    ''' TBIDX is a String, so an index kept in it needs conversion such as CInt before it can
    ''' subscript an array. CInt of Nothing yields 0, which silently points at the first row.
    ''' </summary>
    Public Structure D_UTRI_REC '; 返品\
        Public D0010 As String
        Public D0020 As Integer
        Public D0030 As Integer
        Public D0040 As Integer
        Public D0045 As Integer
        Public D0050 As String
        Public D0055 As Integer
        Public D0060 As Integer
        Public D0070 As String
        Public D0080 As String
        Public TBIDX As String
    End Structure

    ''' <summary>
    ''' 患者コード is Integer here but String in DM_MEIS_REC. Moving a value between the two goes through
    ''' conversion, and without Option Strict a non-numeric string raises InvalidCastException.
    ''' </summary>
    Public Structure D_KMEI_REC
        Public 患者コード As Integer
        Public 計上日付 As String
        Public レジ番号 As Integer
        Public レシート番号 As Integer
        Public 明細番号 As String
        Public 明細名称 As String
        Public 商品番号 As String
        Public 売掛金額 As Integer
        Public 処方せん番号 As String
        Public 入金金額 As Integer
        Public 変更区分 As String
        Public 計上年月 As String
        Public 請求年月 As String
        Public 削除区分 As String
        Public 変更区分２ As String
    End Structure

    ''' <summary>
    ''' CHAIN and USERID are Integer keys placed ahead of the numbered fields.
    ''' </summary>
    Public Structure D_NIPO_REC
        Public CHAIN As Integer
        Public USERID As Integer
        Public D0010 As String
        Public D0015 As Integer
        Public D0020 As Integer
        Public D0025 As Integer
        Public D0030 As Integer
        Public D0035 As Integer
        Public D0038 As Integer
        Public D0040 As Integer
        Public D0050 As Integer
        Public D0060 As Integer
        Public D0070 As String
        Public D0080 As String
        Public D0085 As String
        Public D0090 As Integer
        Public D0095 As Integer
        Public D0100 As String
        Public D0105 As String
        Public D0110 As String
        Public D0115 As String
        Public D0120 As String
        Public D0125 As String
        Public D0130 As String
        Public D0135 As String
        Public D0140 As String
        Public D0150 As String
        Public D0160 As String
        Public D0170 As String
        Public D0180 As String
        Public D0185 As Integer
        Public D0190 As String
        Public D0195 As Integer
        Public D0200 As Integer
        Public D0205 As Integer
        Public D0210 As Integer
        Public D0215 As Integer
        Public D0220 As String 'YYYYMM
    End Structure

    ''' <summary>
    ''' D0020 is Int16 and every other field is a String.
    ''' </summary>
    Public Structure D_FSEI_REC
        Public D0010 As String
        Public D0020 As Int16
        Public D0030 As String
        Public D0040 As String
        Public D0050 As String
        Public D0060 As String
    End Structure

    ''' <summary>
    ''' S_CD is Int16, and all the day and time fields are Strings, compared as text.
    ''' </summary>
    Public Structure D_UKNJ_REC
        Public K_CD As String 'コード
        Public S_CD As Int16  '種別コード
        Public S_DAY As String
        Public S_HOU As String
        Public C_DAY As String
        Public C_TIM As String
        Public U_DAY As String
        Public U_TIM As String
        Public K_KANA1 As String
        Public K_KANA2 As String
    End Structure

    ''' <summary>
    ''' BMNNA and SIRNA sit alongside the numbered fields, so they are filled and copied along with
    ''' every D_SIRE_REC assignment.
    ''' </summary>
    Public Structure D_SIRE_REC
        Public D0010 As Integer
        Public D0020 As String
        Public D0030 As Integer
        Public D0040 As Integer
        Public D0050 As String
        Public D0060 As Integer
        Public D0070 As Integer
        Public D0080 As Integer
        Public D0090 As Integer
        Public D0100 As String
        Public D0110 As Integer
        Public D0120 As String
        Public D0130 As String
        Public D0140 As String
        Public D0150 As String
        Public D0160 As Integer
        Public D0180 As String
        Public BMNNA As String '部門名称
        Public SIRNA As String '仕入先名称
    End Structure

    Public Structure D_TEKI_REC
        Public D0010 As String
        Public D0020 As Int16
        Public D0030 As Int16
        Public D0040 As Int16
        Public D0050 As Integer
        Public D0060 As Integer
        Public D0070 As String
    End Structure

    ''' <summary>
    ''' Amounts are Integer and 年月 is a String, so month keys compare as text.
    ''' </summary>
    Public Structure D_SIIRESAKI_REC
        Public 年月 As String
        Public 仕入先コード As Integer
        Public 仕入先名 As String
        Public 買掛金額 As Integer
        Public 支払金額 As Integer
    End Structure

    '; 前年担当者別実績ファイル\
    Public Structure D_ZMEI_REC
        ''' <summary>
        ''' D0070 is Double, so sums of it carry binary rounding. For example, 0.1 + 0.2 gives
        ''' 0.30000000000000004, so a tolerance or rounding is needed before comparing.
        ''' </summary>
        Public D0010 As String
        Public D0020 As String
        Public D0030 As String
        Public D0040 As Integer
        Public D0050 As Integer
        Public D0060 As Integer
        Public D0070 As Double
        Public D0080 As String
        Public D0090 As Integer
        Public D0100 As String
        Public D0110 As Integer
        Public D0120 As String
    End Structure

    '; 商品マスタ\
    Public Structure D_TZAI_REC
        ''' <summary>
        ''' M0050 is Int64 and M0060 is Double. Assigning either into an Integer field needs
        ''' range-checked conversion.
        ''' </summary>
        Public JANCD As String
        Public ZAIKO As Integer
        Public KABUS As Integer
        Public M0020 As String
        Public M0050 As Int64
        Public M0060 As Double
        Public M0070 As Integer
        Public M0090 As String
        Public M0150 As String
        Public M0160 As String
        Public M0170 As String
        Public M0180 As String
        Public M0190 As String
        Public M0230 As String
        Public M0240 As Integer
        Public HATEN As Integer
        Public HACHU As Integer
    End Structure

    Public Structure D_SIPS_REC
        Public D0010 As String '処理年月
        Public D0020 As String '部門コード
        Public D0030 As String
        Public D0040 As Integer '順　位
        Public D0120 As String '仕入先コード
        Public D1020 As Integer '売上原価額
        Public D1030 As String '商品コード
        Public D1040 As String '商品分類コード
        Public D1050 As Integer '仕入数量
        Public D1060 As Integer '戻し数量
        Public D1070 As String '原価基準指定
        Public D1080 As String '原価入力方法
        Public D1090 As String '特定商品フラグ
        Public D1130 As Integer '民間等支給額
        Public D1140 As String '公知区分
        Public D1150 As String '特定医薬区分
        Public D1190 As String '借受品区分
        Public D1200 As String '売上区分
        Public D1210 As String '小分区分
        Public D1490 As String '管理区分
        Public D2020 As String '取扱量単位コード
        Public D2030 As Integer '数量
        Public D2070 As String '規格
        Public D2080 As String '包装
        Public D2130 As String ' 患者分類
        Public D2140 As String
        Public D2150 As String
        Public D2160 As String ' 明細区分
        Public D2170 As String ' 商品CD登録区分
        Public D2180 As String
        Public D2190 As String
        Public D2200 As String ' 科研区分
        Public D2260 As String
        Public D2270 As String
        Public D5020 As Integer '合計株数
        Public D5030 As Integer '合計仕入原価
        ''' <summary>
        ''' The twelve monthly cost fields are separate members rather than an array, so a month
        ''' number cannot index them directly.
        ''' </summary>
        Public D5040 As Integer '10月計上仕入原価
        Public D5050 As Integer '11月計上仕入原価
        Public D5060 As Integer '12月計上仕入原価
        Public D5070 As Integer '1月計上仕入原価
        Public D5080 As Integer '2月計上仕入原価
        Public D5090 As Integer '3月計上仕入原価
        Public D5100 As Integer '4月計上仕入原価
        Public D5110 As Integer '5月計上仕入原価
        Public D5120 As Integer '6月計上仕入原価
        Public D5130 As Integer '7月計上仕入原価
        Public D5140 As Integer '8月計上仕入原価
        Public D5150 As Integer '9月計上仕入原価
        Public D5160 As Integer '返品仕入金額
        Public D5180 As Integer '売上原価額合計
        Public SELKB As String
    End Structure

    ''' <summary>
    ''' Every field is a String and starts as Nothing.
    ''' </summary>
    Public Structure M_IKKN_REC
        Public D0010 As String '; 医家区分
        Public D0020 As String '; 医薬区分
        Public D0030 As String '; 商品名
        Public D0040 As String '; 規格
        Public D0050 As String '; 単位
        Public D0060 As String '; 一包化
    End Structure

    ''' <summary>
    ''' M_YAKU_REC and M_SRKA_REC have identical layouts but are distinct types, so one cannot be
    ''' assigned to the other without copying each field.
    ''' </summary>
    Public Structure M_YAKU_REC
        Public D0010 As String
        Public D0020 As String
    End Structure

    Public Structure M_SRKA_REC
        Public D0010 As String
        Public D0020 As String
    End Structure

    ''' <summary>
    ''' Amounts and the register, receipt and account numbers are Integer, while all dates and flags
    ''' are Strings.
    ''' </summary>
    Public Structure D_KARI_REC
        Public 営業日 As String
        Public レジ番号 As Integer
        Public レシート番号 As Integer
        Public 使用科目 As Integer
        Public 摘要 As String
        Public 仮払金額 As Integer
        Public 仮払者 As Integer
        Public 精算予定日 As String
        Public 精算区分 As String
        Public 精算日 As String
        Public 精算金額 As Integer
        Public 取消区分 As String
    End Structure

    ''' <summary>
    ''' Three Integer fields sit between two String fields.
    ''' </summary>
    Public Structure D_KKKE_REC
        Public D0010 As String
        Public D0020 As Integer
        Public D0030 As Integer
        Public D0040 As Integer
        Public D0050 As String
    End Structure

End Module
