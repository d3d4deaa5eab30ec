''' <summary>
''' Shared tables of the monthly and register reports (frm20月間実績帳票, mod10レジ集計表).
''' </summary>
Module mod43実績集計表

    Public Structure PRT_RETSU_REC
        Dim RNAME As String     '列見出し
        Dim RHABA As Integer    '列幅
        Dim RALGN As String     '"R"右寄せ "L"左寄せ
        Dim RTEST As String     '桁見本
        Dim RCODE As String     'コード
    End Structure
    ''' <summary>
    ''' Column layout of a printed report: PRT_RETSU(104) gives 105 slots, of which the first
    ''' PRT_RETSU_CNT are in use.
    ''' </summary>
    Public PRT_RETSU(104) As PRT_RETSU_REC
    Public PRT_RETSU_CNT As Integer
    Public PRT_RETSU_TITLE As String

    Public Structure HOUSYU_SYUKEI_REC
        Dim M0010 As String
        Dim M0020 As String
        Dim M0030 As String
        Dim M0035 As String
        Dim M0040 As Double
        Dim M0050 As Long
        Dim M0060 As Long
        Dim M0070 As Long
        Dim M0080 As Long
        Dim M0090 As Long
        Dim M0100 As Long
        Dim M0110 As Long
        Dim M0120 As Long
        Dim M0130 As Long
        Dim M0140 As Long
        Dim M0150 As Long
    End Structure
    ''' <summary>
    ''' Rows of the dispensing reports; only the first HOUSYU_SYUKEI_CNT count, and in the reports
    ''' the tests check, the last of them is the total row.
    ''' </summary>
    Public HOUSYU_SYUKEI() As HOUSYU_SYUKEI_REC
    Public HOUSYU_SYUKEI_CNT As Integer

    Public Structure PRT_URISHI_REC
        Dim BGRP As String
        Dim BUMN As String
        Dim BNAM As String
        Dim URI1 As Double
        Dim URI2 As Double
        Dim URI3 As Double
        Dim SHI1 As Double
        Dim SHI2 As Double
        Dim SHI3 As Double
        Dim ZAI1 As Double
        Dim ZAI2 As Double
        Dim GEN1 As Double
        Dim ARA1 As Double
        Dim ARA2 As Double
        Dim RIT1 As Double
        Dim RIT2 As Double
        Dim RIT3 As Double
        Dim RIT4 As Double
        Dim RIT5 As Double
        Dim RIT6 As Double
    End Structure
    Public PRT_URISHI() As PRT_URISHI_REC
    Public PRT_URISHI_KEI As PRT_URISHI_REC
    Public PRT_URISHI_ZEN As PRT_URISHI_REC

    Public PRT_PRTDATA_CNT As Integer
    Public PRT_PRTDATA_GYOSU As Integer = 40    '１ページの行数

    Public KOMOKU(99) As String
    Public KOMOKU_CNT As Integer
    Public PRINT(99) As Integer

    ''' <summary>
    ''' SEI_NENREI_SYUKEI is 3 x 9: rows 0 and 1 split the receipts by d1035, and row 2 and column 8
    ''' hold totals. JIKANTAI_SYUKEI has a row per day of the month, 0 to 31, and 14 columns, the
    ''' last being the day's total.
    ''' </summary>
    Public SEI_NENREI_SYUKEI(2, 8) As Integer
    Public JIKANTAI_SYUKEI(31, 13) As Integer
    Public D_SIRE_SUM(,) As Long

End Module
