Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO.File
Imports System.Data.OleDb

Module mod78NSIPS



    ''' <summary>
    ''' These private fields are reachable only from this module; pOpenF starts False and the string
    ''' fields start as Nothing until assigned.
    ''' </summary>
    Private pOpenF As Boolean
    Private pDBMSY_FILE As String
    Private pDBMSY_CONNECT As String

    ''' <summary>
    ''' NSIPS_FILE_LIST is a dynamic array that stays Nothing until it is first ReDim'd, so indexing
    ''' it before then throws.
    ''' </summary>
    Private NSIPS_FILE_LIST() As FILE_LIST_REC
    Private NSIPS_FILE_LIST_CNT As Integer
    Private NSIPS_DATA_DATETIME As DateTime
    Private SHISETSU_CODE As Integer

    Public NSIPS_PATH As String
    Public NSIPS_INDEX_PATH As String
    Public NSIPS_DATA_PATH As String

    ''' <summary>
    ''' DM_RZPT_REC mixes Integer and String members; in a fresh or cleared record the Integers are
    ''' 0 and the Strings are Nothing rather than an empty string.
    ''' </summary>
    Public Structure DM_RZPT_REC
        Dim TENPO As Integer

        Dim D0010 As Integer
        Dim D0020 As String
        Dim D0030 As String
        Dim D0031 As String
        Dim D0040 As String
        Dim D0050 As String
        Dim D0060 As String
        Dim D0065 As Integer
        Dim D0070 As String
        Dim D0080 As Integer
        Dim D0090 As Integer
        Dim D0100 As Integer
        Dim D0110 As Integer
        Dim D0120 As Integer
        Dim D0121 As Integer
        Dim D0122 As Integer
        Dim D0130 As Integer
        Dim D0140 As Integer
        Dim D0150 As Integer
        Dim D0160 As Integer
        Dim D0170 As Integer
        Dim D0180 As Integer
        Dim D0185 As Integer
        Dim D0190 As String
        Dim D0200 As String
        Dim D0210 As String
        Dim D0220 As String
        Dim D0225 As String
        Dim D0230 As String
        Dim D0235 As String
        Dim D0240 As String

        Dim D1010 As Integer
        Dim D1020 As Integer
        Dim D1030 As Integer
        Dim D1040 As String
        Dim D1050 As String
        Dim D1060 As String
        Dim D1070 As String
        Dim D1080 As Integer
        Dim D1090 As Integer
        Dim D1100 As Integer
        Dim D1110 As Integer
        Dim D1120 As String
        Dim D1130 As String

        Dim KNAME As String
    End Structure
    ''' <summary>
    ''' DM_RZPT and DM_RZPT_VALID are separate values of the same structure, and assigning one to
    ''' the other copies every field because the structure is a value type holding only numbers and
    ''' strings.
    ''' </summary>
    Public DM_RZPT As DM_RZPT_REC
    Public DM_RZPT_VALID As DM_RZPT_REC

    ''' <summary>
    ''' DM_RZPT_TB has no elements until it is ReDim'd; DM_RZPT_CNT and DM_RZPT_SEL are plain
    ''' Integers that start at 0.
    ''' </summary>
    Public DM_RZPT_TB() As DM_RZPT_REC ' テーブル
    Public DM_RZPT_CNT As Integer ' カウンタ
    Public DM_RZPT_SEL As Integer  ' 処方選択番号

    ''' <summary>
    ''' Every member of FILE_LIST_REC is a String, SYOHOU_NO included, so comparisons on these
    ''' fields are textual.
    ''' </summary>
    Public Structure FILE_LIST_REC
        Dim KUBUN As String
        Dim SYOHOU_NO As String
        Dim FILE_NAME As String
        Dim FILE_PATH As String
    End Structure

    ''' <summary>
    ''' DM_KNJA_TB, SEIKYU_KNJA_TB and NYUKIN_KNJA_TB all use this one record layout, and each array
    ''' keeps its own counter.
    ''' </summary>
    Public Structure KANJA_TBL_REC
        Dim D0010 As Integer
        Dim D0020 As String
        Dim D0021 As String
        Dim D0030 As String
        Dim D0040 As String
        Dim D0050 As String
        Dim D0060 As String
        Dim D0061 As String
        Dim D0070 As String
        Dim D0080 As String
        Dim D0085 As String

        Dim D0090 As String
        Dim D0100 As String
        Dim D0101 As String
        Dim D0110 As String
        Dim D0111 As String
        Dim D0120 As Integer
        Dim D0130 As Integer
        Dim D0140 As String
        Dim D0150 As String
        Dim D0160 As String

        Dim 調剤 As Integer
        Dim ＯＴＣ As Integer
        Dim 売掛金額 As Integer
        Dim 入金金額 As Integer
        Dim 売掛残高 As Integer
    End Structure

    Public DM_KNJA As KANJA_TBL_REC
    Public DM_KNJA_TB() As KANJA_TBL_REC ' テーブル
    Public DM_KNJA_CNT As Integer ' カウンタ
    Public DM_KNJA_SEL As Integer

    Public SEIKYU_KNJA_TB() As KANJA_TBL_REC ' テーブル
    Public SEIKYU_KNJA_CNT As Integer ' カウンタ

    Public NYUKIN_KNJA_TB() As KANJA_TBL_REC ' テーブル
    Public NYUKIN_KNJA_CNT As Integer ' カウンタ

    ''' <summary>
    ''' M_KZAN can be declared above M_KZAN_REC because declaration order inside a Visual Basic
    ''' module does not matter.
    ''' </summary>
    Public M_KZAN As M_KZAN_REC

    Public Structure M_KZAN_REC
        Dim D0010 As Integer
        Dim D0020 As String
        Dim D0030 As Integer
    End Structure

    ''' <summary>
    ''' pDbMutex starts as Nothing and pMutexF as False, so no mutex is held until code in this
    ''' module creates one.
    ''' </summary>
    Private pDbMutex As System.Threading.Mutex = Nothing
    Private pMutexF As Boolean = False
    ''' <summary>
    ''' Declared with Dim at module level, DUBUG_FLG is Private to this module.
    ''' </summary>
    Dim DUBUG_FLG As Boolean = False

End Module
