' Shared state and helper routines for a register program. The fields and record structures hold
' one sale in progress: its header, detail lines, discounts, transaction keys and change-fund
' print data. Any code in the project reads and writes them directly, and each fixed-size array
' has a separate count field beside it. The helpers work out the business date and round
' consumption tax, and both steer their behaviour from entries 33 and 22 of M_SYSF_TB, so that
' table must be loaded before either is called. The remaining helpers compute a 13-digit check
' digit, format yyyyMMdd text, open the help dialog and map a one-character code to a fixed-width
' label.
Imports System
Imports System.Math
Imports System.IO.Compression

''' <summary>
''' A Module's members are implicitly Shared and visible across the project without qualification,
''' so a value set here by one form is what every other caller sees next.
''' </summary>
Module mod05COMMON

    '*********************************************************
    '　共通宣言
    '*********************************************************
    Public Const PROGRAM_NAME As String = "ONRegi"              'プログラム名
    '保険
    Public KIHON_DENNO(10) As String
    ''' <summary>
    ''' This array and its two neighbours are declared with upper bound 10, so each has 11 slots,
    ''' indexes 0 through 10, and all start as Nothing.
    ''' </summary>
    Public KIHON_DENNAM(10) As String
    Public KIHON_TABLENO(10) As String
    '利用者
    Public KIHON_RESNAME As String
    Public KIHON_RESADDR As String
    Public KIHON_RESADDR2 As String
    Public KIHON_RESTEL As String
    Public SEISAN_DATE As String
    Public SEISAN_WASURE As Short

    Public START_TSURISEN_OK As String

    Public INFOX_ONETIME_OFF As Boolean = False                'システム一時停止（情報連携）中止メッセージ表示
    Public TSURI_ONETIME_OFF As Boolean = False
    '店舗
    Public KIHON_EIGYOSTART As String                           '開始日時
    Public KIHON_EIGYOEND As String                             '終了日時

    Public KIHON_KOKYAKU As String                              '顧客使用区分
    Public VORDER_SVCKBN As String                              '予約取込区分
    Public VORDER_SVCRATE As String                             '予約料金 2012.11.12
    '契約
    Public KIHON_PTYPE As String                                'タスポカード区分
    Public KIHON_SINYA As String                                '深夜料金有無

    Public KIHON_SORTKEY As Short                               '点数表キーセット     2011.05.12
    Public KIHON_HCM1 As String                                 '小在庫１
    Public KIHON_HCM2 As String                                 '小在庫２
    Public KIHON_HCM3 As String                                 '小在庫３
    Public KIHON_HCM4 As String                                 '小在庫４
    Public KIHON_HCM5 As String                                 '小在庫５

    Public KIHON_FCM1 As String                                 '予備在庫１
    Public KIHON_FCM2 As String                                 '予備在庫２
    Public KIHON_FCM3 As String                                 '予備在庫３
    Public KIHON_FCM4 As String                                 '予備在庫４
    Public KIHON_FCM5 As String                                 '予備在庫５

    Public KIHON_ITI_HCM1 As String                              '小在庫１    小物1
    Public KIHON_ITI_HCM2 As String                              '小在庫２    小物2
    Public KIHON_ITI_HCM3 As String                              '小在庫３    小物3
    Public KIHON_ITI_HCM4 As String                              '小在庫４    小物4
    Public KIHON_ITI_HCM5 As String                              '小在庫５    小物5

    Public KIHON_ITI_FCM1 As String                              '予備在庫１  小物1
    Public KIHON_ITI_FCM2 As String                              '予備在庫２  小物2
    Public KIHON_ITI_FCM3 As String                              '予備在庫３  小物3
    Public KIHON_ITI_FCM4 As String                              '予備在庫４  小物4
    Public KIHON_ITI_FCM5 As String                              '予備在庫５  小物5

    Public SYUNYUINSHI_MSG As String
    Public KaitenJikan As String

    '釣銭機関連
    Public Printer_OffLine As Boolean = False
    Public Drawer_OffLine As Boolean = False

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until an array is assigned or ReDim'd, and
    ''' indexing it before that throws NullReferenceException.
    ''' </summary>
    Public TORIKEY() As TORI_MEISAI                             '取引キー    
    ''' <summary>
    ''' A Structure is a value type: fields can be set in place through an array index, but copying
    ''' an element into a local variable gives an independent copy whose changes never reach the
    ''' array.
    ''' </summary>
    Public Structure TORI_MEISAI
        Public CODE As Short
        Public NAME As String
        Public ICHI As String
        Public COLR As Integer
        Public FLG1 As String
        Public FLG2 As String
        Public FLG3 As String
        Public FLG4 As String
        Public FLG5 As String
        Public DATA As Integer
        Public SIYO As Short
        Public SKIN As Integer
        Public TURI As Integer
        Public KAKO As Integer
    End Structure
    Public TORIKEY_CNT As Short
    Public TORIDSP_CNT As Short

    ''' <summary>
    ''' A single record rather than an array; its String fields start as Nothing and its numeric
    ''' fields as 0 until something assigns them.
    ''' </summary>
    Public URIAGE_MAIN As URIAGE_MAIN_REC                       '売上データメイン　構造体
    Public Structure URIAGE_MAIN_REC
        Public TENPO As Integer                                 '店番号   （１４）
        Public EDATE As String                                 '営業日付            （８）
        Public TRMNO As Short                                   '端末機ＮＯ （ ２）
        Public KAINO As Short                                   '回ＮＯ    （ ５）
        Public RESNO As Short                                   'レシートＮＯ （ ４）
        Public SDATE As String                                 '登録日付    （８）
        Public STIME As String                                 '登録時　（時分）（６）
        Public FLAG1 As String                                 '上書　フラグ（１）
        Public FLAG2 As String                                 '返品　フラグ（１）
        Public FLAG3 As String                                 '荒利非表示　　（１）
        Public FLAG4 As String                                 '端数処理レシート（１）
        Public DELNO As Short                                   '削除ＮＯ　　　　（１）：削除ロジック（ 0=>1 ）
        Public HENNO As String                                 '返品・欠品ＮＯ　（４）
        Public TANTO As String                                 '担当者　　　　（４）
        Public NINZU As Short                                   '人数　　　　　　　（ ２）
        Public KYAKU As Integer                                 '客層　　　　　　　（２）
        Public SURYO As Short                                   'レシート数量　（ ３）仕入？

        Public CCODE As String                                 '作キー１＿　　　（１）作アリ　０：無　１：有
        Public KCODE As String                                 '作キー２＿　　　（１）仕入アリ１：無　２：有
        Public CRAIT As String                                 '客名識別　　　　（２）
        Public CPNT1 As Integer                                 '作得点１　　　　（２）
        Public CPNT2 As Integer                                 '作得点２　　　　（２）
        Public CPNT3 As Integer                                 '作得点３　　　　（２）
        Public CRITU As Integer                                 '　還元率　　　　（２）
        Public CRTEN As Integer                                 '　還元点  　　　（３）
        Public CPTAI As Integer                                 '作　対　象　額　（５）
        Public CCNAM As String                                 '　　　客名　　　　（8）
        Public KANID As String                                 '　　　管理ＩＤ    （２２）

        Public CTAI1 As Integer                                 '作税　込額　　　（５）
        Public CTAI2 As Integer                                 '　　０％　　　　（ ５）

        Public MNKIN As Integer                                 '全　商　品　額　（６）＊

        Public URIA0 As Integer                                 '０～２抜き額　　（７）
        Public URIA1 As Integer                                 '　特売　　　　　（ ５）
        Public TANNB As Integer                                 '　単品　　　　　（ ６）
        Public MIXNB As Integer                                 '　　ミックス　　（６）
        Public SHOTA As Integer                                 '小物　　　　　　（５）（２）
        Public SHONB As Integer                                 '　　小物　　　　（６）
        Public NEBTX As Integer                                 '値引額　対　象額（７）   （１）

        Public URIA2 As Integer                                 '３抜値引き　　　（７）
        '２０１６　消費増税
        Public TTAI0A As Integer                                '０％　　　対　象額　（６）８％　and　非課税
        Public TTAI0B As Integer
        Public TTAI0A1 As Integer
        Public TTAI0B1 As Integer
        Public TTAI0A0 As Integer                               '０％　　　対　象額　（６）　１０％　and　非課税
        Public TTAI0B0 As Integer
        Public TTAI1A As Integer                                '８％　　　対　象額　（６）
        Public TTAI1B As Integer
        '２０１６　消費増税
        Public TAXG0A As Integer                                '８％税　込額　　　（６）　３％　金額 and 非課税
        Public TAXG0B As Integer                                '５込額　　　（６）　３％　金額
        Public TAXG0A1 As Integer
        Public TAXG0B1 As Integer
        Public TAXG0A0 As Integer                               '８％税　込額　　　（６）　３％　金額 and 非課税
        Public TAXG0B0 As Integer                               '５込額　　　（６）　３％　金額
        Public TAXG1A As Integer                                '　私　的　　　　（６）　５％　消費税
        Public TAXG1B As Integer
        Public RCSKN As Integer
        Public RCUTI As Integer
        Public RCTAX As Integer

        Public URIA3 As Integer                                 '２抜き残り　　　（７）
        Public GOUKN As Integer                                 '合計額　　　　　（６）
        Public KINTR As Integer                                 '金　　　種　額　（８）
        Public MISYU As Integer                                 '未収額　　　　　（７）
        Public MISY2 As Integer                                 '値引額　　　　　（７）
        Public HASUU As Integer                                 '端数額　　　　　（４）
        Public MAEUK As Integer                                 '　　前受額　　　（６）
        Public HARAI As Integer                                 '　お支払い 額   （６）
        ''' <summary>
        ''' AZUKN and TSURI are Long while the other amounts are Integer, so converting them back to
        ''' Integer throws OverflowException for values outside the Integer range.
        ''' </summary>
        Public AZUKN As Long                                   '　お 預 り  額　（８）
        Public TSURI As Long                                   '　今回釣銭額    （８）
        Public DLSUU As Integer                                 '削除　商品　　　　　数　（  ３）
        Public DLKIN As Integer                                 '　　　商品削除　　　額　（  ６）
        Public MANSU As Integer                                 '　　　商品訂正　　　数　（  ３）

        Public KAKE_MODE As Integer                             '掛売りモード   '2012.02.02

        Public SSETU As Integer                                 '作　設　置　額　（５） '2012.04.01
        Public KANJA As Integer                                 '作客数         （２） '2012.04.02

        Public KEIYM As String
        Public SEIYM As String
        Public HENKB As String
        Public SNAME As String
        Public KNAME As String

        '２０１６　消費増税
    End Structure
    ''' <summary>
    ''' Upper bound 100 gives 101 slots, indexes 0 through 100.
    ''' </summary>
    Public URIAGE_MAIN_TRI(100) As PRT_TRIBuf                   '取引情報    構造体 2007.09.18
    Public URIAGE_MAIN_TRI_CNT As Integer                       '取引情報    構造体 2007.09.18
    Public Structure PRT_TRIBuf                                 '取引情報　　構造体定義
        Public CODE As Short
        Public NAME As String
        Public KING As Integer
        Public KUBN As String
        Public KAKE As String
        Public KIN2 As Integer
        Public FTAN As Integer
        Public KAKO As Integer
    End Structure

    Public TORIHIKI_END As Short

    ''' <summary>
    ''' Upper bound 3 gives four slots, indexes 0 through 3.
    ''' </summary>
    Public URIAGE_NEBIKI(3) As URIAGE_MEBIKI_REC                    '値引　　　構造体
    Public Structure URIAGE_MEBIKI_REC
        Public KUBUN As Short                                   '値引区分
        Public NNAME As String                                 '値引名称
        Public NGAKU As Integer                                 '値引額
    End Structure
    Public URIAGE_NEBIKI_CNT As Integer                             '値引き数
    ''' <summary>
    ''' Both detail arrays have 501 slots, indexes 0 through 500; the Short count fields below can
    ''' hold far larger numbers than that.
    ''' </summary>
    Public URIAGE_MEISAI(500) As URIAGE_MEISAI_REC                  '売上データ明細　構造体。
    Public URIAGE_MEISA2(500) As URIAGE_MEISAI_REC                  '売上データ明細　構造体。　２０１２．０１．２５

    Public Structure URIAGE_MEISAI_REC
        Public BUMON As Short                                   ''部門コード  構造体定義  ４
        Public JANCD As String                                 'JANｺｰド        構造体定義  13
        Public SNAME As String                                 '商品名         構造体定義  32
        Public SURYO As Short                                   '個数           構造体定義  4
        Public BAIKA As Integer                                 '売価           構造体定義  8
        Public GENKA As Integer                                 '原価  　　　   構造体定義 8
        Public TAXKB As String                                 '軽減税率区分   構造体定義 1   2021.03.09
        Public TAXRT As Integer                                 '消費税率       構造体定義 2
        Public FFLAG As String                                 '粗利非表示 Ｙ／Ｎ  構造体定義  1
        Public TANKB As String                                 '単品区分(1:無 2:有)構造体定義  1 '2015.06.26
        Public KIKCD As Integer                                 '特売区分              構造体定義  2
        Public KINGK As Integer                                 '値引額　　            構造体定義  8
        Public INTAX As Integer                                 '内税等もある　2005.04.01            構造体定義  1
        Public NEBCD As Short                                   '値引区分　　          構造体定義  1
        Public NEBKN As Integer                                 '値引額　　            構造体定義  8
        Public MIXKT As String                                 'ミックス・マッチ区分　構造体定義 25 '2015.6.15
        Public MIXCD As Integer                                 'ミックス・マッチコード　　            構造体定義  4 '2014.06.09
        Public MIXNE As Integer                                 'ミックス・マッチ値引き　            構造体定義  8 '2014.06.09
        Public SYONE As Integer                                 '小物値引き　　        構造体定義  8
        Public KINNB As Integer                                 '金額合計  　　        構造体定義 11
        Public INTNB As Integer                                 '数量合計  　　        構造体定義  4
        Public URIKN As Integer                                 '売上金額単品  　　    構造体定義 11
        Public URIT1 As Integer                                 '消費税額      　　    構造体定義 11
        Public URIT2 As Integer                                 '消費税      　　    構造体定義 11
        Public URIAL As Integer                                 '消費税       　　    構造体定義 11
        Public SHONO As String                                 '小物番号 　　　        構造体定義 11 '2014.11.02
        Public SSETU As Integer                                 '作　設　置　額　（８） 構造体定義 11 '2012.05.01
        Public KANJA As Integer                                 '作客数               構造体定義 2  '2012.05.02

        Public KEIYM As String
        Public SEIYM As String
        Public HENKB As String          '構造体定義 11
        Public KKNYU As Integer          '構造体定義 ５　'2019.12.04
        Public D1070 As Integer          '構造体定義 1070　12.11
        Public D1080 As Integer          '構造体定義 1080　12.11
        Public D1090 As String          '構造体定義 1090　12.11
        Public D1100 As String          '構造体定義 1100　12.11
        'ソート作業用　２０１６消費増税対応
        Public RCNFG As String                                 'フラグン                  2016.06.29
        Public DELFG As String                                 '削除フラグ                2016.06.29
        Public RCNAM As String
        Public HASUU As Double
        Public CHOSE As String
        Public INDEX As Short

    End Structure
    ''' <summary>
    ''' The sort copies mirror the detail arrays' 501-slot size, so whole detail sets can be copied
    ''' across index for index.
    ''' </summary>
    Public SORT_MEISAI(500) As URIAGE_MEISAI_REC                    '売上データ明細　構造体。
    Public SORT_MEISA2(500) As URIAGE_MEISAI_REC                    '売上データ明細　構造体。　2012.01.25
    Public URIAGE_MEISAI_CNT As Short                               '履歴レジのため
    Public URIAGE_MEISA2_CNT As Short                               '履歴レジのため
    Public SORT_MEISAI_CNT As Short                                 '履歴や再計算のため                '２０１６　消費増税
    ''' <summary>
    ''' Declared without bounds like TORIKEY, so it is Nothing until it is ReDim'd.
    ''' </summary>
    Public SORT_WORK() As SORT_WORK_REC
    Public Structure SORT_WORK_REC
        Public GYONO As Integer
        Public ZEIGK As Integer
        Public HASUU As Double
        Public CHOSE As String
    End Structure
    Public SORT_WORK_CNT As Short
    ''' <summary>
    ''' Upper bound 10 gives 11 entries, indexes 0 through 10.
    ''' </summary>
    Public PRT_TSURISEN(10) As PRT_TSURISEN_BUF                     '釣銭借入額の印字用データ
    Public Structure PRT_TSURISEN_BUF
        Public KIN As Integer                                   '金額
        Public MAI As Short                                     '枚数
        Public GAK As Integer                                   '金額（KIN*MAI）
    End Structure

    Public HInTaxR As Integer                                       '一時領収税額
    Public PRT_TSURISEN_KEI As Integer                              '釣銭借入額の合計
    Public PRT_NYUSYUKIN_RIYU As Short                              '入出金理由
    Public PRT_NYUSYUKIN_RIYU2 As Short                             '入出金理由その他区分
    Public PRT_NYUSYUKIN_RMSG As String                             '入出金理由その他
    Public PRT_NYUSYUKIN_RMSG2 As String                            '入出金理由その他
    Public PRT_NYUSYUKIN_KEI As Integer                             '入出金額（入金は＋、出金は−）
    Public PRT_NYUSYUKIN_SEISAN As String                           '現金精算額

    Public RYOSYU_ATE As String = ""                                '領収書宛先
    Public RYOSYU_KIN As Integer = 0                                '領収書金額
    Public RYOSYU_TAX As Integer = 0                                '領収書消費税率
    Public RYOSYU_NO As Short                                       '領収書番号
    ''' <summary>
    ''' Initialised from the number 0, which VB converts to the string "0".
    ''' </summary>
    Public RYOSYU_TADASHI As String = 0                             '但し書

    Public MIXMATCH_LABEL As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"               'M_MIXK_TBのインデックス用。　アルファベット26コ。各ラベルにこれらの記号が付与される。 2015.01.15

    '*********************************************************
    '　営業開始処理
    '*********************************************************

    '**********************2018.04.06
    Public Sub EIGYOU_DATE_SYUTOKU()

        ' Sets the business date from the clock and the cut-off time in M_SYSF_TB(33).PARA1, so
        ' that sales made near midnight can be counted on a neighbouring calendar day; it also
        ' clears SYS_KAISETSU.
        Try
            '**********************2018.04.06

            Dim dtToday As Date
            Dim strToday As String
            Dim strTime As String

            Dim strYesterday As String
            Dim strTomorrow As String
            Dim strDayAfter As String

            '**********************2018.04.06
            dtToday = DateTime.Now
            ' "HHmmss" gives a 24-hour, six-digit time, and it is compared with PARA1 as text
            ' rather than as a number, character by character; for example "030000" is less than
            ' "0500" because '3' comes before '5'.
            strTime = dtToday.ToString("HHmmss")

            ' A cut-off before noon means times after midnight but before the cut-off still belong
            ' to the previous business day, while a cut-off from noon on means times at or after
            ' it already belong to the next day.
            If M_SYSF_TB(33).PARA1 < "1200" Then                 '"隔日集計時刻"
                ' Example with cut-off "0500": at 03:00:00 the time "030000" sorts before "0500",
                ' so the business date is yesterday; at 05:00:00, "050000" shares the prefix
                ' "0500" and is longer, so it is not less, and the date is today.
                If strTime < M_SYSF_TB(33).PARA1 Then
                    '**********************2018.04.06
                    strYesterday = dtToday.AddDays(-2).ToString("yyyyMMdd")
                    strToday = dtToday.AddDays(-1).ToString("yyyyMMdd")
                    strTomorrow = dtToday.ToString("yyyyMMdd")
                Else
                    '**********************2018.04.06
                    strYesterday = dtToday.AddDays(-1).ToString("yyyyMMdd")
                    strToday = dtToday.ToString("yyyyMMdd")
                    strTomorrow = dtToday.AddDays(1).ToString("yyyyMMdd")
                End If
            Else
                ' Example with cut-off "2200": at 21:00:00 the business date is today, while at
                ' 23:00:00 "230000" is not less than "2200", so the business date moves forward to
                ' tomorrow.
                If strTime < M_SYSF_TB(33).PARA1 Then
                    '**********************2018.04.06
                    strYesterday = dtToday.AddDays(-1).ToString("yyyyMMdd")
                    strToday = dtToday.ToString("yyyyMMdd")
                    strTomorrow = dtToday.AddDays(1).ToString("yyyyMMdd")
                Else
                    '**********************2018.04.06
                    strYesterday = dtToday.ToString("yyyyMMdd")
                    strToday = dtToday.AddDays(1).ToString("yyyyMMdd")
                    strTomorrow = dtToday.AddDays(2).ToString("yyyyMMdd")
                End If
            End If
            '***************************************************************************

            SYS_KAISETSU = 0
            ' Only the middle date of the three becomes the business date; SYS_EDATE keeps the
            ' yyyyMMdd form for other code to use.
            SYS_EDATE = strToday
            ' Same slash layout as HUDUKE_HENSYU produces: eight characters "12345678" become
            ' "1234/56/78".
            SYS_EDATE2 = Mid(SYS_EDATE, 1, 4) & "/" & Mid(SYS_EDATE, 5, 2) & "/" & Mid(SYS_EDATE, 7, 2)

        Catch ex As Exception
            ' If reading M_SYSF_TB or formatting fails, the error is reported with this method's
            ' name and the business-date fields keep whatever values they already held.
            ERROR_MESSAGE("", "EIGYOU_DATE_SYUTOKU", ex.Message)
        End Try

    End Sub

    '*********************************************************
    '　消費税計算
    '*********************************************************
    Function ZEI_KEISAN(ByRef ZeiKubun As Short, ByRef W_ZEITAISYOU As Integer, ByRef Zeiritsu2 As Integer) As Integer
        ' Returns a whole-yen tax amount: ZeiKubun 0 computes tax on top of an amount, and
        ' ZeiKubun 1 extracts the tax contained in a tax-included amount. The result is then
        ' rounded by the mode in M_SYSF_TB(22).PARA1. The ByRef arguments are read but never
        ' changed.
        Dim Hasuu As Decimal
        Dim Zeigaku As Decimal
        Dim HantenHasuu As Decimal
        Try
            ' Any ZeiKubun other than 0 or 1 matches no Case, so the function returns its default
            ' of 0.
            Select Case ZeiKubun
                Case 0
                    ' The "/" operator yields a Double, so the product is computed in floating
                    ' point before CDec; Fix then truncates toward zero, which is the result kept
                    ' when no rounding mode matches.
                    Hasuu = Fix(CDec(W_ZEITAISYOU * (Zeiritsu2 / 100)))
                    ' Mode "1" rounds half away from zero on the first decimal place, mode "2"
                    ' rounds any nonzero first decimal digit away from zero, and any other PARA1
                    ' value keeps the truncated amount.
                    Select Case M_SYSF_TB(22).PARA1
                        Case "1"
                            ' Zeigaku ends up holding only the fractional part dropped by Fix,
                            ' with the same sign as the amount.
                            Zeigaku = (W_ZEITAISYOU * (Zeiritsu2 / 100))
                            Zeigaku = Zeigaku - Hasuu
                            If Zeigaku < 0 Then
                                ' Negative amounts such as refunds round away from zero too: -1236
                                ' at 10% gives -123.6, Fix gives -123, the fraction -0.6 times 10
                                ' is at most -5, so the result is -124.
                                If Zeigaku * 10 <= -5 Then
                                    Hasuu = Hasuu - 1
                                End If
                            Else
                                ' Example: 1234 at 10% gives 123.4, and the fraction 0.4 times 10
                                ' is under 5, so mode "1" keeps 123.
                                If Zeigaku * 10 >= 5 Then
                                    Hasuu = Hasuu + 1
                                End If
                            End If
                        Case "2"
                            Zeigaku = (W_ZEITAISYOU * (Zeiritsu2 / 100))
                            Zeigaku = Zeigaku - Hasuu

                            ' Only the first decimal digit is tested, so a fraction smaller than
                            ' 0.1 truncates to 0 here and does not trigger rounding up.
                            HantenHasuu = Fix(Zeigaku * 10)

                            ' Example: 1234 at 10% gives fraction 0.4, Fix(4) is nonzero, so mode
                            ' "2" returns 124 where mode "1" returned 123.
                            If HantenHasuu >= 0 Then
                                If HantenHasuu <> 0 Then
                                    Hasuu = Hasuu + 1
                                End If
                            Else
                                If HantenHasuu <> 0 Then
                                    Hasuu = Hasuu - 1
                                End If
                            End If
                    End Select
                    ZEI_KEISAN = CInt(Hasuu)
                Case 1

                    ' Rate/(100+rate) is the share of tax within a tax-included price: 1234 at 10%
                    ' gives 1234 × 10/110 ≈ 112.18, truncated to 112.
                    Hasuu = Fix(CDec(W_ZEITAISYOU * (Zeiritsu2 / (100 + Zeiritsu2))))

                    Select Case M_SYSF_TB(22).PARA1
                        Case "1"
                            Zeigaku = (W_ZEITAISYOU * (Zeiritsu2 / (100 + Zeiritsu2)))
                            Zeigaku = Zeigaku - Hasuu

                            If Zeigaku < 0 Then
                                If Zeigaku * 10 <= -5 Then
                                    Hasuu = Hasuu - 1
                                End If
                            Else
                                ' For the tax-included example the fraction 0.18 gives 1.8, under
                                ' 5, so mode "1" keeps 112.
                                If Zeigaku * 10 >= 5 Then
                                    Hasuu = Hasuu + 1
                                End If
                            End If

                        Case "2"
                            Zeigaku = (W_ZEITAISYOU * (Zeiritsu2 / (100 + Zeiritsu2)))
                            Zeigaku = Zeigaku - Hasuu

                            ' For the tax-included example Fix(1.8) is 1, which is nonzero, so
                            ' mode "2" returns 113.
                            HantenHasuu = Fix(Zeigaku * 10)

                            If HantenHasuu >= 0 Then
                                If HantenHasuu <> 0 Then
                                    Hasuu = Hasuu + 1
                                End If
                            Else
                                If HantenHasuu <> 0 Then
                                    Hasuu = Hasuu - 1
                                End If
                            End If
                    End Select
                    ' Hasuu is already a whole number here, so CInt only narrows the Decimal to
                    ' Integer.
                    ZEI_KEISAN = CInt(Hasuu)
            End Select

        Catch ex As Exception
            ' After an exception the error is reported and the function returns 0, because nothing
            ' has been assigned to the return value.
            ERROR_MESSAGE("", "ZEI_KEISAN", ex.Message)
        End Try
    End Function

    '*********************************************************
    '　チェックデジットをセットする（ * 13 Byte *）
    '*********************************************************
    Function CALC_CHECK_DIGIT(ByVal strCheck_Digit_Value As String) As String
        ' Computes the mod-10 check digit used by EAN/JAN barcodes: counting from the right of the
        ' data digits, the digits are weighted alternately 3 and 1, and the digit returned brings
        ' the weighted sum up to a multiple of 10.
        Dim strCheck_Digit As String

        Dim wCheck_Sum(12) As Integer

        Dim intCheck_Sum_Odd As Integer
        Dim intCheck_Sum_Even As Integer

        Dim wDigitInput As String

        Dim intDigit_Loop As Integer

        ' Twelve- or seven-digit input is data without a check digit, so it is zero-padded to 12
        ' and a placeholder "0" is appended to fill position 13.
        If Len(strCheck_Digit_Value) = 12 Or Len(strCheck_Digit_Value) = 7 Then
            wDigitInput = Right("0000000000000" & strCheck_Digit_Value, 12) & "0"
        ElseIf Len(strCheck_Digit_Value) = 8 Then
            ' Eight-character input is padded to 13 with its last character in position 13, which
            ' the loop never reads; it therefore gives the same digit as the seven-digit input
            ' formed by its first seven characters.
            wDigitInput = Right("0000000000000" & strCheck_Digit_Value, 13)
        Else
            '2014.05.07
            wDigitInput = strCheck_Digit_Value

        End If
        '偶数可算
        '奇数可算
        intCheck_Sum_Odd = 0
        intCheck_Sum_Even = 0
        ' Position 14 - i walks from character 12 down to character 14 - Len, which lines up with
        ' the data digits only when the string is 13 long; non-digit characters make CInt throw,
        ' and nothing in this function catches it.
        For intDigit_Loop = 2 To Len(wDigitInput)
            If intDigit_Loop Mod 2 <> 0 Then
                ' Odd i reads positions 11, 9, …, 1, which get weight 1 despite the variable's
                ' name.
                intCheck_Sum_Even = intCheck_Sum_Even + CInt(Mid(wDigitInput, 14 - intDigit_Loop, 1))
            Else
                ' Even i reads positions 12, 10, …, 2, the positions next to the check digit, and
                ' these are the ones tripled below.
                intCheck_Sum_Odd = intCheck_Sum_Odd + CInt(Mid(wDigitInput, 14 - intDigit_Loop, 1))
            End If
        Next
        '偶数を3倍
        intCheck_Sum_Odd = intCheck_Sum_Odd * 3
        'チェック計算
        If CInt(Microsoft.VisualBasic.Right(intCheck_Sum_Odd + intCheck_Sum_Even, 1)) = 0 Then
            ' Example "490123456789": even positions 9+1+3+5+7+9 = 34, tripled to 102; odd
            ' positions 4+0+2+4+6+8 = 24; the total is 126 and its last digit is 6.
            strCheck_Digit = "0"
        Else
            ' Continuing the example, 10 - 6 gives the check digit "4"; a last digit of 0 is
            ' handled above because 10 - 0 would be two characters.
            strCheck_Digit = CStr(10 - CInt(Microsoft.VisualBasic.Right(intCheck_Sum_Odd + intCheck_Sum_Even, 1)))
        End If

        CALC_CHECK_DIGIT = strCheck_Digit

    End Function

    '*********************************************************
    '　日付編集
    '*********************************************************
    Function HUDUKE_HENSYU(ByVal strHIDUKE As String) As String
        ' Inserts slashes into yyyyMMdd text by character position only; the text is not checked
        ' as a date.
        Dim wDATE_STRING As String

        ' Mid returns only the characters that exist, so input shorter than eight characters
        ' yields a shortened result, for example "123456" gives "1234/56/".
        wDATE_STRING = Mid(strHIDUKE, 1, 4) & "/" & Mid(strHIDUKE, 5, 2) & "/" & Mid(strHIDUKE, 7, 2)
        HUDUKE_HENSYU = wDATE_STRING
    End Function

    '*********************************************************
    'ヘルプ画面表示
    '*********************************************************
    Sub HELP_GAMEN(ByVal strNAME As String, ByVal strHTML As String)
        'HELPファイル情報格納
        SYS_HELP_NAME = strNAME
        ' Nothing is passed to the form directly; both shared fields are assigned before the
        ' dialog is created, so they hold this call's values while it is open.
        SYS_HELP_HTML = strHTML
        '操作説明書画面起動    '2021.02.10
        Dim ofrm07OperationManual As New frm07OperationManual
        ' ShowDialog is modal, so this Sub returns only after the help window is closed.
        ofrm07OperationManual.ShowDialog()
    End Sub

    ''' <summary>
    ''' Maps a one-character type code to a label that is always three full-width-sized characters
    ''' wide, with short names padded by a full-width space so the labels line up in fixed columns;
    ''' the match is case-sensitive, so "a" and any unlisted code, including an empty one, fall to
    ''' the last label.
    ''' </summary>
    Public Function 保険種別(ByRef SYUBETSU As String) As String
        Select Case SYUBETSU
            Case "1"
                保険種別 = "社保　"
            Case "2"
                保険種別 = "国保　"
            Case "3"
                保険種別 = "労災　"
            Case "4"
                保険種別 = "自賠　"
            Case "5"
                保険種別 = "公害　"
            Case "6"
                保険種別 = "自費　"
            Case "7"
                保険種別 = "介護　"
            Case "A"
                保険種別 = "後高　"
            Case Else
                保険種別 = "その他"
        End Select
    End Function

End Module
