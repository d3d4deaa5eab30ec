' Module-level print state and PrintPage handlers that draw three printouts with System.Drawing: a
' dispensing receipt, a multi-page dispensing statement, and an OTC purchase receipt. The caller
' fills the public P_* fields and the P_MEISAI_TB table before printing starts. Each handler reads
' that state and draws text and ruled boxes at fixed coordinates. Paging depends on m_Page, m_Size
' and m_Pmax, which persist between PrintPage calls. Each handler sets e.HasMorePages to tell the
' print engine whether to raise another page event.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Globalization
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text
Module mod50PRINTReport

	''２０１２．７．１３　マスタPGMでの1丁抜き拡大縮小印刷対応（20120713）
	''２０１２．７．２２　薬独自の印刷物印刷時エラー対応（20120722)
	''２０１３．３．２８　仕入先を複数登録対応（20130328)

	Public m_Page As Integer = 0
	''' <summary>
	''' m_Page (declared just above) is the current page number, kept across PrintPage events.
	''' Statement pages start at 2, because the statement handler maps page 2 to its first row
	''' block. m_Size is the number of statement rows drawn per page.
	''' </summary>
	Public m_Size As Integer = 0
	''' <summary>
	''' Last page number for the statement. When m_Page reaches this value the statement handler
	''' stops paging and resets m_Page to 1. The printed page count shows m_Pmax - 1.
	''' </summary>
	Public m_Pmax As Integer = 0
    Public OLDKEY As Integer = 0 '20130328
    Public m_TopCount As Integer = 0
    Public m_NextCount As Integer = 0
    Public m_PrintCount As Integer = 0
    Public OLD_YOKOGRP As Integer = 0
    Public OLD_YOKOGRP_TOP As Integer = 0
    Public OLD_YOKOGRP_NEXT As Integer = 0

    ''' <summary>
    ''' 会計レベル金額作成
    ''' </summary>
    ''' <remarks></remarks>
    Public TENPO_KAIKEI(,) As Long
    Public TENPO_GRPKEI() As Long
    Public TENPO_ALLKEI() As Long

    ''' <summary>
    ''' 15行エリア位置の保持(売上)
    ''' </summary>
    ''' <remarks></remarks>
    Public TENPO_URI_CHO_IDX As Integer
    Public TENPO_URI_OTC_IDX As Integer

    ''' <summary>
    ''' 15行エリア位置の保持(仕入)
    ''' </summary>
    ''' <remarks></remarks>
    Public TENPO_SIR_CHO_IDX As Integer
    Public TENPO_SIR_OTC_IDX As Integer

    ''' <summary>
    ''' Values shown on the dispensing receipt and statement. They are written by the caller before
    ''' printing and only read here. Strings are drawn exactly as stored, with no formatting.
    ''' </summary>
    Public P_SDATE As String
    Public P_CDATE As String
    Public P_YNAME As String
    Public P_YADR1 As String
    Public P_YADR2 As String
    Public P_YADR3 As String
    Public P_KANID As String
    Public P_KNAME As String
    Public P_RYONO As String
    Public P_HDATE As String
    Public P_HOKEN As String
    Public P_FUTAN As String
    Public P_HONKA As String
    Public P_IRKKN As String
    Public P_IRDTR As String
    ''' <summary>
    ''' Point totals for the receipt's insurance row. Each is formatted with "#,0", so zero prints
    ''' as "0 点".
    ''' </summary>
    Public P_TENGI As Integer
    Public P_TENYA As Integer
    Public P_TENZA As Integer
    Public P_TENTK As Integer
    Public P_TENSU As Integer
    ''' <summary>
    ''' Out-of-insurance charges for the two sub-columns. Each is drawn only when it is greater than
    ''' zero, so a zero or negative value leaves its cell blank.
    ''' </summary>
    Public P_HGAI1 As Integer
    Public P_HGAI2 As Integer
    Public P_WAKE1 As String
    Public P_WAKE2 As String
    Public P_WAKE3 As String
    Public P_WAKE4 As String
    ''' <summary>
    ''' T* values fill the total row and F* values fill the burden row of the amount grid. The
    ''' receipt adds P_KINF1 and P_KINF2 for the burden total.
    ''' </summary>
    Public P_KINT1 As Integer
    Public P_KINT2 As Integer
    Public P_KINF1 As Integer
    Public P_KINF2 As Integer
    ''' <summary>
    ''' Amount received, printed large in the receipt box.
    ''' </summary>
    Public P_HARAI As Integer
    Public P_HAKBN As String
    ''' <summary>
    ''' Passed as-is to JAN_BARCODE_SAKUSEI, which draws the barcode under the receipt.
    ''' </summary>
    Public P_BARCD As String
    ''' <summary>
    ''' One statement line: category text, item text and points. Consecutive lines with the same
    ''' KUBUN print the category only once per page.
    ''' </summary>
    Public Structure P_MEISAI_REC
        Dim KUBUN As String
        Dim KOMKU As String
        Dim TENSU As Integer
    End Structure
    Public Structure P_RECEPT_REC
        Dim HINME As String
        Dim SURYO As Integer
        Dim KINGA As Integer
        Dim ZEIKB As String
    End Structure
    ''' <summary>
    ''' Statement lines. Only indices 0 to P_MEISAI_CNT - 1 are drawn, so array slots beyond the
    ''' count are ignored.
    ''' </summary>
    Public P_MEISAI_TB() As P_MEISAI_REC
    Public P_MEISAI_CNT As Integer
    Public P_RECEPT_TB() As P_RECEPT_REC
    Public P_RECEPT_CNT As Integer

    ''================================================================================
    ''
    ''================================================================================
    Public Structure SEIKYUSYO_REC
        Dim SCODE As String
        Dim SNAME As String
        Dim KCODE As String
        Dim KNAME As String
        Dim KUBUN As String
        Dim UDATE As String
        Dim UNAME As String
        Dim KINGA As Integer
        Dim NYUKN As Integer
        Dim BIKOU As String
    End Structure
    ''' <summary>
    ''' SEIKYUSYO and URIKAKE_MOTOCHO share the SEIKYUSYO_REC layout. Each array is paired with its
    ''' own count field.
    ''' </summary>
    Public SEIKYUSYO() As SEIKYUSYO_REC '''''''''''''''''2012.2.4
    Public SEIKYUSYO_CNT As Integer '2012.2.4
    Public URIKAKE_MOTOCHO() As SEIKYUSYO_REC '''''''''''''''''2012.2.4
    Public URIKAKE_MOTOCHO_CNT As Integer '2012.2.4

    ''================================================================================
    ''処方箋調剤領収書印刷処理
    ''================================================================================
    ''0000000000000000000000000000000000000000000000000000000000000000000000000000000000
    Public Sub CHOZAI_RYOSYUSYO_PRINT(ByVal e As PrintPageEventArgs)

        ' Draws one dispensing receipt page as stacked ruled rows. The rows are patient, receipt
        ' details, insurance points, out-of-insurance charges, and amounts with the received total
        ' and barcode. wTategap is the running top of the current row. wYokogap shifts every
        ' element except the title.
        Dim wTategap As Integer
        Dim wYokogap As Integer

        Dim sf As StringFormat

        ' Far alignment makes the x passed to DrawString the right edge of the text. Numbers and
        ' amounts therefore end exactly on a column line.
        sf = New StringFormat
        sf.Alignment = StringAlignment.Far

        wTategap = 0
        wYokogap = 0
        ''2013-03-25
        wTategap = 0
        ' This second assignment is the one in effect. Every box and field below is shifted 2
        ' units right, while the title stays at x = 0.
        wYokogap = 2
        e.Graphics.DrawString("■領収書", F(12, "P", ""), Brushes.Black, 0, wTategap)
        e.Graphics.DrawString("処方：" + P_SDATE, F(7, "", ""), Brushes.Black, wYokogap + 200, wTategap, sf)  '処方日
        e.Graphics.DrawString("調剤：" + P_CDATE, F(7, "", ""), Brushes.Black, wYokogap + 200, wTategap + 10, sf)  '調剤日
        e.Graphics.DrawString(P_YNAME, F(12, "P", ""), Brushes.Black, wYokogap + 450, wTategap, sf)  '薬局
        e.Graphics.DrawString(P_YADR1, F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap + 18, sf)  '住所　　　
        e.Graphics.DrawString(P_YADR2, F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap + 28, sf)  '住所　　　
        e.Graphics.DrawString(P_YADR3, F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap + 38, sf)  '住所　　　
        ' Each boxed row is 25 high with a 4 gap, hence the +29 steps later. The first row starts
        ' 20 below the top, which leaves room for the header text above it.
        wTategap = wTategap + 20

        ' Patient box, 200 wide. The line at +10 splits the label strip from the value strip, and
        ' x = 50 separates number from name.
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 0, wTategap + 25)
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap, wYokogap + 50, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 200, wTategap, wYokogap + 200, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 200, wTategap)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 10, wYokogap + 200, wTategap + 10)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 25, wYokogap + 200, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawString("患者番号", F(6, "", ""), Brushes.Black, wYokogap + 5, wTategap + 1)
        e.Graphics.DrawString("氏　　名", F(6, "", ""), Brushes.Black, wYokogap + 100, wTategap + 1)
        e.Graphics.DrawString(P_KANID, F(7, "", ""), Brushes.Black, wYokogap + 45, wTategap + 14, sf)  '患者番号
        e.Graphics.DrawString(P_KNAME, F(8, "", ""), Brushes.Black, wYokogap + 60, wTategap + 13)  '氏名　　　
        e.Graphics.DrawString("様", F(6, "", ""), Brushes.Black, wYokogap + 185, wTategap + 16)  '様
        wTategap = wTategap + 29

        ' Receipt detail box, 450 wide. Its vertical lines define the cells for receipt number,
        ' issue date, cost type, burden ratio, insured/family and prescriber.
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 0, wTategap + 25)
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap, wYokogap + 50, wTategap + 25)   ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 135, wTategap, wYokogap + 135, wTategap + 25)   ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 180, wTategap, wYokogap + 180, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 225, wTategap, wYokogap + 225, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 270, wTategap, wYokogap + 270, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 450, wTategap, wYokogap + 450, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 450, wTategap)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 10, wYokogap + 450, wTategap + 10)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 25, wYokogap + 450, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawString("領収書番号", F(6, "", ""), Brushes.Black, wYokogap + 3, wTategap + 1)
        e.Graphics.DrawString("発　行　日", F(6, "", ""), Brushes.Black, wYokogap + 71, wTategap + 1)
        e.Graphics.DrawString("費用区分", F(6, "", ""), Brushes.Black, wYokogap + 140, wTategap + 1)
        e.Graphics.DrawString("負担割合", F(6, "", ""), Brushes.Black, wYokogap + 185, wTategap + 1)
        e.Graphics.DrawString("本 ・ 家", F(6, "", ""), Brushes.Black, wYokogap + 225, wTategap + 1)
        e.Graphics.DrawString("処方箋発行医療機関・医師", F(6, "", ""), Brushes.Black, wYokogap + 305, wTategap + 1)
        e.Graphics.DrawString(P_RYONO, F(7, "", ""), Brushes.Black, wYokogap + 45, wTategap + 14, sf)  '領収書番号
        e.Graphics.DrawString(P_HDATE, F(7, "", ""), Brushes.Black, wYokogap + 52, wTategap + 14)  '発行日　
        e.Graphics.DrawString(P_HOKEN, F(7, "", ""), Brushes.Black, wYokogap + 147, wTategap + 14)  '費用区分
        e.Graphics.DrawString(P_FUTAN, F(7, "", ""), Brushes.Black, wYokogap + 190, wTategap + 14)  '負担割合
        e.Graphics.DrawString(P_HONKA, F(7, "", ""), Brushes.Black, wYokogap + 235, wTategap + 14)  '本 ・ 家
        ' Font size is chosen from the combined length measured by LenB. Under 30 prints one line
        ' at size 7, and under 40 prints one line at size 6. For example, a length of 35 prints
        ' one line at size 6. Anything longer splits institution and doctor onto two lines, at +10
        ' and +17.
        If LenB(P_IRKKN + " " + P_IRDTR) < 30 Then
            e.Graphics.DrawString(P_IRKKN + " " + P_IRDTR, F(7, "", ""), Brushes.Black, wYokogap + 275, wTategap + 14)  '医療機関／医師
        ElseIf LenB(P_IRKKN + " " + P_IRDTR) < 40 Then
            e.Graphics.DrawString(P_IRKKN + " " + P_IRDTR, F(6, "", ""), Brushes.Black, wYokogap + 275, wTategap + 14)  '医療機関／医師
        Else
            e.Graphics.DrawString(P_IRKKN, F(6, "", ""), Brushes.Black, wYokogap + 275, wTategap + 10)  '医療機関／医師
            e.Graphics.DrawString(P_IRDTR, F(6, "", ""), Brushes.Black, wYokogap + 275, wTategap + 17)  '医療機関／医師
        End If
        wTategap = wTategap + 29

        ' Insurance points row. Cells are 80 wide between x = 50 and 450, and the top divider
        ' starts at x = 50 so the "保険" label spans both strips.
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 0, wTategap + 25)
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap, wYokogap + 50, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 130, wTategap, wYokogap + 130, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 210, wTategap, wYokogap + 210, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 290, wTategap, wYokogap + 290, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 370, wTategap, wYokogap + 370, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 450, wTategap, wYokogap + 450, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 450, wTategap)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap + 10, wYokogap + 450, wTategap + 10)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 25, wYokogap + 450, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawString("保　険", F(6, "", ""), Brushes.Black, wYokogap + 11, wTategap + 8)
        e.Graphics.DrawString("調剤技術料", F(6, "", ""), Brushes.Black, wYokogap + 68, wTategap + 1)
        e.Graphics.DrawString("薬学管理料", F(6, "", ""), Brushes.Black, wYokogap + 148, wTategap + 1)
        e.Graphics.DrawString("薬　剤　料", F(6, "", ""), Brushes.Black, wYokogap + 228, wTategap + 1)
        e.Graphics.DrawString("特定保険医療材料料", F(6, "", ""), Brushes.Black, wYokogap + 290, wTategap + 1)
        e.Graphics.DrawString("合計点数", F(6, "", ""), Brushes.Black, wYokogap + 390, wTategap + 1)
        ' Each point value is right-aligned at the right border of its cell, at 130, 210, 290, 370
        ' and 450.
        e.Graphics.DrawString(P_TENGI.ToString("#,0") + " 点", F(7, "", ""), Brushes.Black, wYokogap + 130, wTategap + 14, sf)  '点数　調剤技術料 ''2013-03-25
        e.Graphics.DrawString(P_TENYA.ToString("#,0") + " 点", F(7, "", ""), Brushes.Black, wYokogap + 210, wTategap + 14, sf)  '点数　薬学管理料 ''2013-03-25
        e.Graphics.DrawString(P_TENZA.ToString("#,0") + " 点", F(7, "", ""), Brushes.Black, wYokogap + 290, wTategap + 14, sf)  '点数　薬剤料 ''2013-03-25
        e.Graphics.DrawString(P_TENTK.ToString("#,0") + " 点", F(7, "", ""), Brushes.Black, wYokogap + 370, wTategap + 14, sf)  '点数　特定保険医　''2013-03-25
        e.Graphics.DrawString(P_TENSU.ToString("#,0") + " 点", F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap + 14, sf)  '点数　合計点数　　　　　
        wTategap = wTategap + 29

        ' Left block, 70 high, for out-of-insurance charges. It has an amount strip and three
        ' breakdown strips separated by dashed lines.
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 0, wTategap + 70)
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap, wYokogap + 50, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 130, wTategap, wYokogap + 130, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 210, wTategap, wYokogap + 210, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap, wYokogap + 210, wTategap)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap + 10, wYokogap + 210, wTategap + 10)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap + 25, wYokogap + 210, wTategap + 25)    ''2013-03-25
        ' P1B is a shared pen. Its dash style is switched for the two breakdown separators and
        ' must be set back to Solid, or every later line would also be dashed.
        P1B.DashStyle = Drawing2D.DashStyle.Dash
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap + 40, wYokogap + 210, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 50, wTategap + 55, wYokogap + 210, wTategap + 55)    ''2013-03-25
        P1B.DashStyle = Drawing2D.DashStyle.Solid
        e.Graphics.DrawLine(P1B, wYokogap + 0, wTategap + 70, wYokogap + 210, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawString("保険外", F(6, "", ""), Brushes.Black, wYokogap + 11, wTategap + 28)
        e.Graphics.DrawString("負　担", F(6, "", ""), Brushes.Black, wYokogap + 11, wTategap + 38)
        e.Graphics.DrawString("評価療養・選定療養", F(6, "", ""), Brushes.Black, wYokogap + 51, wTategap + 1)
        e.Graphics.DrawString("そ　の　他", F(6, "", ""), Brushes.Black, wYokogap + 148, wTategap + 1)
        ' The amount is right-aligned at the right edge of its column, and the cell stays empty
        ' when there is nothing to charge.
        If P_HGAI1 > 0 Then
            e.Graphics.DrawString(P_HGAI1.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 130, wTategap + 14, sf)  ''2013-03-25
        End If
        If P_HGAI2 > 0 Then
            e.Graphics.DrawString(P_HGAI2.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 210, wTategap + 14, sf)  ''2013-03-25
        End If
        e.Graphics.DrawString("（内訳）", F(6, "", ""), Brushes.Black, wYokogap + 47, wTategap + 26)
        e.Graphics.DrawString("（内訳）", F(6, "", ""), Brushes.Black, wYokogap + 127, wTategap + 26)
        P_WAKE1 = ""
        P_WAKE2 = ""
        P_WAKE3 = ""
        P_WAKE4 = ""
        ' Right-hand totals grid, 40 high. Its columns are label, insured, out-of-insurance and
        ' grand total, and its rows are header, total and burden.
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap, wYokogap + 215, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 250, wTategap, wYokogap + 250, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 315, wTategap, wYokogap + 315, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 380, wTategap, wYokogap + 380, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 450, wTategap, wYokogap + 450, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap, wYokogap + 450, wTategap)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 10, wYokogap + 450, wTategap + 10)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 25, wYokogap + 380, wTategap + 25)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 40, wYokogap + 450, wTategap + 40)    ''2013-03-25
        e.Graphics.DrawString("保　険", F(6, "", ""), Brushes.Black, wYokogap + 265, wTategap + 1)
        e.Graphics.DrawString("保険外負担", F(6, "", ""), Brushes.Black, wYokogap + 325, wTategap + 1)
        e.Graphics.DrawString("負担金合計額", F(6, "", ""), Brushes.Black, wYokogap + 390, wTategap + 1)
        e.Graphics.DrawString("合　計", F(6, "", ""), Brushes.Black, wYokogap + 218, wTategap + 14)
        e.Graphics.DrawString(P_KINT1.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 315, wTategap + 14, sf)  '金額　保険外負
        e.Graphics.DrawString(P_KINT2.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 380, wTategap + 14, sf)  ' 金額　負担金
        e.Graphics.DrawString("負担額", F(6, "", ""), Brushes.Black, wYokogap + 218, wTategap + 29)
        e.Graphics.DrawString(P_KINF1.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 315, wTategap + 29, sf)  '金額　保険外負
        e.Graphics.DrawString(P_KINF2.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 380, wTategap + 29, sf)  ' 金額　負担金
        Dim wKIN As Integer
        ' Grand burden is the sum of the two burden amounts. For example, 300 + 1,200 prints
        ' "1,500 円" at the far right.
        wKIN = P_KINF1 + P_KINF2
        e.Graphics.DrawString(wKIN.ToString("#,0") + " 円", F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap + 29, sf)
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 42, wYokogap + 215, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 250, wTategap + 42, wYokogap + 250, wTategap + 70)    ''2013-03-25
        ' The last column goes down to +96, below the other boxes. This gives the stamp area under
        ' the received amount its own taller cell.
        e.Graphics.DrawLine(P1B, wYokogap + 380, wTategap + 42, wYokogap + 380, wTategap + 96)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 450, wTategap + 42, wYokogap + 450, wTategap + 96)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 42, wYokogap + 450, wTategap + 42)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 215, wTategap + 70, wYokogap + 380, wTategap + 70)    ''2013-03-25
        e.Graphics.DrawLine(P1B, wYokogap + 380, wTategap + 96, wYokogap + 450, wTategap + 96)    ''2013-03-25
        e.Graphics.DrawString("領収額", F(6, "", ""), Brushes.Black, wYokogap + 218, wTategap + 52)
        e.Graphics.DrawString(P_HAKBN, F(7, "", ""), Brushes.Black, wYokogap + 251, wTategap + 43)  '発行区分
        ' The amount is right-aligned at 362, which leaves the 362–380 gap for the "円" drawn after
        ' it.
        e.Graphics.DrawString(P_HARAI.ToString("#,0"), F(14, "P", ""), Brushes.Black, wYokogap + 362, wTategap + 50, sf)  '合計金額
        e.Graphics.DrawString("円", f11, Brushes.Black, wYokogap + 380, wTategap + 53, sf)  ''2013-03-25
        e.Graphics.DrawString("領収印", F(6, "", ""), Brushes.Black, wYokogap + 400, wTategap + 65)  '領収印
        e.Graphics.DrawString("※厚生労働省が定める診療報酬や薬価等には保険薬局", F(6, "", ""), Brushes.Black, wYokogap + 0, wTategap + 72)
        e.Graphics.DrawString("　等が仕入時に負担する消費税が反映されています。", F(6, "", ""), Brushes.Black, wYokogap + 0, wTategap + 82)

        ' Barcode placed under the totals grid, to the right of the two-line tax notice.
        JAN_BARCODE_SAKUSEI(e, P_BARCD, wYokogap + 220, wTategap + 72, 20, 1)

        e.Graphics.DrawString("　　　.", F(7, "", ""), Brushes.Black, wYokogap + 450, wTategap)


        ' Paging for the receipt. On page 9 it stops. Otherwise it advances m_Page and asks for
        ' another page, so a receipt printed at m_Page = 1 leaves m_Page at 2 for the statement.
        If m_Page = 9 Then
            e.HasMorePages = False
        Else
            m_Page = m_Page + 1
            e.HasMorePages = True
        End If

    End Sub
    ''================================================================================
    ''処方箋調剤明細書印刷処理
    ''================================================================================
    ''0000000000000000000000000000000000000000000000000000000000000000000000000000000000
    Public Sub CHOZAI_MEISAISYO_PRINT(ByVal e As PrintPageEventArgs)

        ' Draws one statement page. It prints a header with the patient, a table sized for m_Size
        ' rows, then rows (m_Page - 2) * m_Size up to one below (m_Page - 1) * m_Size, followed by
        ' a footer and page count.
        Dim nTategap As Integer
        Dim nYokogap As Integer

        Dim sf As StringFormat

        sf = New StringFormat
        sf.Alignment = StringAlignment.Far

        nTategap = 0
        nYokogap = 0
        ''2013-03-25
        nTategap = 0
        nYokogap = 2

        Dim ci As CultureInfo
        ' A Japanese culture with JapaneseCalendar makes the "gg yy" format output the era name
        ' and era year instead of the Gregorian year.
        ci = New CultureInfo("ja-JP", True)
        ci.DateTimeFormat.Calendar = New JapaneseCalendar()

        e.Graphics.DrawString("■保険調剤明細書", F(12, "P", ""), Brushes.Black, 0, nTategap)
        ' Both the issue line and the dispensing line format the current clock time, not P_CDATE.
        e.Graphics.DrawString("発行：" + Now().ToString("gg yy-MM-dd", ci), f7, Brushes.Black, nYokogap + 450, nTategap, sf)  '発行日
        e.Graphics.DrawString("調剤：" + Now().ToString("gg yy-MM-dd", ci), f7, Brushes.Black, nYokogap + 450, nTategap + 10, sf)
        e.Graphics.DrawLine(P1B, nYokogap + 150, nTategap + 1, nYokogap + 150, nTategap + 15)    ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 200, nTategap + 1, nYokogap + 200, nTategap + 15)    ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 350, nTategap + 1, nYokogap + 350, nTategap + 15)    ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 150, nTategap + 1, nYokogap + 350, nTategap + 1)    ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 150, nTategap + 15, nYokogap + 350, nTategap + 15)    ''2013-03-25
        e.Graphics.DrawString(P_KANID, f7, Brushes.Black, nYokogap + 197, nTategap + 4, sf)
        e.Graphics.DrawString(P_KNAME, f7, Brushes.Black, nYokogap + 210, nTategap + 4)
        e.Graphics.DrawString("様 ", f6, Brushes.Black, nYokogap + 346, nTategap + 5, sf)  ''2013-03-25
        nTategap = nTategap + 20

        Dim iKEISEN As Integer
        ' Table height is a 14 header plus 12 per row. For example, m_Size = 20 gives 14 + 240 =
        ' 254, so the frame always fits a full page of rows even when fewer rows are filled.
        iKEISEN = 14 + 12 * m_Size
        e.Graphics.DrawLine(P1B, nYokogap + 0, nTategap, nYokogap + 0, nTategap + iKEISEN)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 55, nTategap, nYokogap + 55, nTategap + iKEISEN)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 400, nTategap, nYokogap + 400, nTategap + iKEISEN)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 450, nTategap, nYokogap + 450, nTategap + iKEISEN)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 0, nTategap, nYokogap + 450, nTategap)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 0, nTategap + 10, nYokogap + 450, nTategap + 10)  ''2013-03-25
        e.Graphics.DrawLine(P1B, nYokogap + 0, nTategap + iKEISEN, nYokogap + 450, nTategap + iKEISEN)  ''2013-03-25
        e.Graphics.DrawString("　区　分　", f6, Brushes.Black, nYokogap + 3, nTategap + 1)  '''2013-03-25
        e.Graphics.DrawString("項　　　目", f6, Brushes.Black, nYokogap + 197, nTategap + 1)
        e.Graphics.DrawString("点　数", f6, Brushes.Black, nYokogap + 412, nTategap + 1)
        nTategap = nTategap + 14

        Dim wKUBUN As String
        ' Reset per page, so the first row on each page always shows its category even if it
        ' continues from the previous page.
        wKUBUN = ""

        Dim i, s As Integer

        ' First row index for this page. With m_Size = 10 and m_Page = 3, rows 10 through 19 are
        ' visited.
        s = (m_Page - 2) * m_Size
        For i = s To (m_Page - 1) * m_Size - 1

            ' Slots past the last line are skipped, but the position below still advances, so the
            ' footer lands at the same place on every page.
            If i < P_MEISAI_CNT Then

                ' Category is printed only when it differs from the previous row's category on
                ' this page. An empty first category matches the initial "" and prints nothing.
                If P_MEISAI_TB(i).KUBUN <> wKUBUN Then
                    e.Graphics.DrawString(P_MEISAI_TB(i).KUBUN, f7, Brushes.Black, nYokogap + 2, nTategap)  '''2013-03-25
                    wKUBUN = P_MEISAI_TB(i).KUBUN
                End If

                e.Graphics.DrawString(P_MEISAI_TB(i).KOMKU, f7, Brushes.Black, nYokogap + 57, nTategap)  '''2013-03-25
                ' The "#,#" format yields an empty string for 0, so zero-point lines show a blank
                ' points cell rather than "0".
                e.Graphics.DrawString(P_MEISAI_TB(i).TENSU.ToString("#,#"), f7, Brushes.Black, nYokogap + 450, nTategap, sf)  '''2013-03-25

            End If
            ' Advances one 12-unit row for every index in the page range, whether or not a line
            ' was drawn.
            nTategap = nTategap + 12

        Next

        nTategap = nTategap + 2
        e.Graphics.DrawString("ご不明な点がありましたらお問い合わせください。", f7, Brushes.Black, nYokogap + 2, nTategap)  ''2013-03-25
        e.Graphics.DrawString(P_YNAME, f8, Brushes.Black, nYokogap + 425, nTategap, sf)  ''2013-03-25
        ' The page count excludes the first page number. For example, m_Page = 2 and m_Pmax = 4
        ' prints "1/3".
        e.Graphics.DrawString(CStr(m_Page - 1) & "/" & CStr(m_Pmax - 1), f7, Brushes.Black, nYokogap + 430, nTategap)  ''2013-03-25
        e.Graphics.DrawString("　　　.", f7, Brushes.Black, nYokogap + 450, nTategap)  ''2013-03-25

        ' After the last statement page, m_Page is set back to 1 so the next print job starts from
        ' the beginning.
        If m_Page = m_Pmax Then
            m_Page = 1
            e.HasMorePages = False
        Else
            m_Page = m_Page + 1
            e.HasMorePages = True
        End If

    End Sub
    ''================================================================================
    ''OTC購入時領収書印刷処理
    ''================================================================================
    ''0000000000000000000000000000000000000000000000000000000000000000000000000000000000
    Public Sub OTC_RYOSYUSYO_PRINT(ByVal e As PrintPageEventArgs)
        ' Handler for the OTC purchase receipt. It picks a right-edge position from the configured
        ' report width and, in test mode, draws a guide line there. It always reports a single
        ' page, and any exception is passed to ERROR_MESSAGE together with the method name.
        Dim SHAHAN_POS As Short
        Try

            Dim sf As StringFormat
            Dim yoko As Short
            Dim tate, gyoukikan As Integer

            Dim w_SOTE As Integer

            sf = New StringFormat
            sf.Alignment = StringAlignment.Far

            tate = 0
            yoko = 0
            Dim lyoko As Integer = 24  ''２０１３．３．２６
            Dim ltate As Integer = 28  ''２０１３．３．２６
            ' Evaluates to 94 + 24 * 28 = 766.
            Dim SHAHAN_MAX As Short = 94 + lyoko * ltate ''２０１３．３．２６
            w_SOTE = 0
            ' Only widths 58, 48 and 80 set SHAHAN_POS. For any other width it keeps its default
            ' value of 0.
            Select Case SYS_REPORT_WIDTH
                Case 58
                    SHAHAN_POS = 207 + yoko - 2
                Case 48
                    SHAHAN_POS = 187 + yoko - 2
                Case 80
                    SHAHAN_POS = 282 + yoko - 2
            End Select

            gyoukikan = tate

            ' The guide line is drawn only when entry 9 of M_SYSF_TB has PARA1 set to "TEST".
            If M_SYSF_TB(9).PARA1 = "TEST" Then
                e.Graphics.DrawLine(P1B, SHAHAN_POS + 4, tate, SHAHAN_POS + 4, gyoukikan)
            End If

            ' The OTC receipt never requests a following page.
            e.HasMorePages = False

        Catch ex As Exception
            ' Errors are reported rather than rethrown, so the print job continues without this
            ' page's content.
            ERROR_MESSAGE("", "OTC_RYOSYUSYO_PRINT", ex.Message)
        End Try


    End Sub

End Module
