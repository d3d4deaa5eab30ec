''' <summary>
''' Shared constants, three record structures, and public module-level arrays with their counters
''' and selection fields. Code elsewhere fills and reads these values. The module has no methods. So
''' nothing here keeps any array in step with its Integer count, and each array stays Nothing until
''' it is assigned or ReDim'd. Each record type is a Structure, so copying a table element into a
''' single-record variable copies its fields rather than sharing them.
''' </summary>
Module mod55MISYU_DATA_A
    Public Const NSIPS_PASS As String = "YOUR_NSIPS_PASSWORD"
    ''' <summary>
    ''' The code is a String, so matching against it compares text rather than numbers. It is paired
    ''' with the display name on the next line.
    ''' </summary>
    Public Const CONST_ZAITAKU_CD As String = "99999999" 'DAT-182
    Public Const CONST_ZAITAKU_NM As String = "個人売掛"
    Public Const CONST_MISYU_INQ_NG_MSG As String = "未収情報の取得に失敗しました。"
    Public Const CONST_KANJYA_NOTSELECT As String = "患者を選択してください。"

    Public MISYU_MODE As String
    Public KAKE_JOB_MODE As Short
    Structure D_MISYU_REC
        Dim KANJA As String
        Dim SYNUM As String
        Dim MDATE As String
        Dim MTIME As String
        Dim MISYU As Integer
        Dim KANNA As String
        Dim KANKA As String
        Dim BADAY As String
        Dim SEXKB As String
        Dim SSETU As Integer
        ''' <summary>
        ''' LOCK is an Integer here but a String in D_SYOHO_REC, so moving it between the two record
        ''' types needs a conversion under Option Strict.
        ''' </summary>
        Dim LOCK As Integer 'COMMON-137
        Dim HIYOU_KUBUN As String
        Dim HONNIN_KAZOKU As String
        Dim HUTAN_WARIAI As String
        Dim MCNT1 As Integer
        Dim MCNT2 As Integer
        Dim FUTAN As Integer
        Dim PAID As Integer
        Dim TORI As Integer 'DAT-129 追加
        Dim KAKE As Integer 'DAT-129 追加
        Dim KPAY As Integer
        Dim RIYU As String
        Dim YOTEI As String
        Dim SELKB As String
    End Structure
    ''' <summary>
    ''' A value-type copy: changing D_MISYU after loading it from D_MISYU_TB does not change the
    ''' table element unless it is written back.
    ''' </summary>
    Public D_MISYU As D_MISYU_REC
    ''' <summary>
    ''' Starts as Nothing. Whatever ReDims this table must also set D_MISYU_CNT, because no code
    ''' here ties the two together.
    ''' </summary>
    Public D_MISYU_TB() As D_MISYU_REC
    Public D_MISYU_CNT As Integer
    Public D_MISYU_SEL As Integer

    'COMMON-120 is Start
    Public D_KANJYA_MISYU As D_MISYU_REC
    Public D_KANJYA_MISYU_SEL As Integer
    ''' <summary>
    ''' The same table, count and selection pattern is used for the per-patient record sets below,
    ''' each with its own separate counter.
    ''' </summary>
    Public D_KANJYA_MISYU_TB() As D_MISYU_REC 'DAT-190
    Public D_KANJYA_MISYU_CNT As Integer 'DAT-190
    Public D_KANJYA_RIREKI_TB() As D_MISYU_REC 'DAT-144
    Public D_KANJYA_RIREKI_CNT As Integer 'DAT-144
    Public D_KANJYA_RIREKI_SEL As Integer 'DAT-189
    'COMMON-120 is End
    Public D_MISYU_KAIKE As Integer
    Public SEL_KANJA As String

    'COMMON-110 is Start

    Structure D_RIREKI_REC
        Dim MDATE As String
        Dim MTIME As String
        Dim KUBUN As String
        Dim POSNO As Integer
        Dim RESNO As Integer
        Dim FUTAN As Integer
        Dim NYUKN As Integer
        Dim UKAKE As Integer
        Dim OLDRC As Integer
        Dim SELKB As String
    End Structure
    ''' <summary>
    ''' History rows use their own structure, with D_RIREKI_CNT as the row count that callers must
    ''' keep current.
    ''' </summary>
    Public D_RIREKI_TB() As D_RIREKI_REC
    Public D_RIREKI_CNT As Integer

    'DAT-59 is start

    Structure D_SYOHO_REC
        Dim DATKB As String
        Dim KANJA As String
        Dim SYNUM As String
        Dim SEQNO As Integer
        Dim MDATE As String
        Dim MTIME As String
        Dim FUTAN As Integer
        Dim MUKOU As String
        Dim MRIYU As String
        Dim YOTEI As String
        Dim KANNA As String
        Dim KANKA As String
        Dim BADAY As String
        Dim SEXKB As String
        Dim SSETU As Integer
        Dim LOCK As String 'COMMON-113
        Dim UPDT As String 'COMMON-113
        Dim HIYOU_KUBUN As String
        Dim HONNIN_KAZOKU As String
        Dim HUTAN_WARIAI As String
        Dim TORI As Integer 'DAT-102 追加
        Dim PAID As Integer 'DATT-102 追加
        Dim MSYU As Integer
        Dim SELKB As String
        Dim SHISETU As Integer
        Dim KAKE As Integer 'DAT-116 追加
        Dim MSHISETU As String
        Dim OTC_EDAY As String
        Dim OTC_REGNO As Integer
        Dim OTC_RESNO As Integer
        Dim DKB As String 'DAT-172
    End Structure
    ''' <summary>
    ''' Prescription rows live in D_SYOHO_TB. D_SYOHO_CNT and D_SYOHO_SELECT_KENSU are plain
    ''' Integers that are not derived from the array.
    ''' </summary>
    Public D_SYOHO_TB() As D_SYOHO_REC
    Public D_SYOHO_CNT As Integer
    Public D_SYOHO_SELECT_KENSU As Integer
    Public D_SYOHO_NYUKIN As Boolean
    'DAT-59 is end

    'COMMON-110 is End
End Module
