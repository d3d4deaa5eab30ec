Option Strict Off
Option Explicit On
Module mod81PRTDATA

#Region " 印字エリア "

    ''' <summary>
    ''' PRTBGrpBuf holds a Grp and Tori pair with names and the amount Kin. PRTBukeBuf below has the
    ''' same fields plus Bmn and BmnNm between them.
    ''' </summary>
    Public Structure PRTBGrpBuf
        Dim Grp As Integer
        Dim GrpNm As String
        Dim Tori As Integer
        Dim ToriNm As String
        Dim Kin As Integer
    End Structure

    Public Structure PRTBukeBuf
        Dim Grp As Integer
        Dim GrpNm As String
        Dim Bmn As Integer
        Dim BmnNm As String
        Dim Tori As Integer
        Dim ToriNm As String
        Dim Kin As Integer
    End Structure

    Public Structure PRTBumonBuf
        Dim BumonCode As Integer
        Dim BumonMeisyou As String
        Dim Ninzuu As Integer
        Dim Tensuu As Integer
        Dim BumonGCode As Integer
        Dim Waribiki As Integer
        Dim Uriage As Integer
        Dim UtiZei As Integer
    End Structure

    ''' <summary>
    ''' JIKAN is kept as a String, unlike the Integer totals stored beside it.
    ''' </summary>
    Public Structure PRTJikanBuf
        Dim JIKAN As String
        Dim Ninzuu As Integer
        Dim Tensuu As Integer
        Dim Uriage As Integer
        Dim Nebiki As Integer
        Dim UtiZei As Integer
    End Structure

    Public Structure PRTPLUBuf
        Dim PLUCode As String
        Dim BumonCode As Integer
        Dim PLUMeisyou As String
        Dim Tensuu As Integer
        Dim Uriage As Integer
        Dim Nebiki As Integer
        Dim UtiZei As Integer
    End Structure

    ''' <summary>
    ''' Each _Kai count in PRTPointBuf is paired with a _FuyoP points field, except KShinki_Kai,
    ''' which stands alone.
    ''' </summary>
    Public Structure PRTPointBuf
        '顧客.来店P_回数 +
        Dim RaiP_Kai As Integer
        '顧客.来店P_付与
        Dim RaiP_FuyoP As Integer

        '売上.来店P_回数 +
        Dim UriRaiP_Kai As Integer
        '売上.来店P_付与
        Dim UriRaiP_FuyoP As Integer

        'T0010.顧客Pカード加算_回数 +
        Dim KPKasan_Kai As Integer
        'T0010.顧客Pカード加算_付与Ｐ
        Dim KPKasan_FuyoP As Integer

        'T0010.顧客Pカード減算_回数 +
        Dim KPGenzan_Kai As Integer
        'T0010.顧客Pカード減算_付与Ｐ
        Dim KPGenzan_FuyoP As Integer

        '顧客.P訂正_回数 +
        Dim RTeisei1_Kai As Integer
        '顧客.P訂正_付与P
        Dim RTeisei1_FuyoP As Integer

        '顧客.Pこうし_回数 +
        Dim PKoushi_Kai As Integer
        '顧客.Pこうし_付与P
        Dim PKoushi_FuyoP As Integer

        'Ｔ0010.お買上帳売上P_回数 +
        Dim RTeisei2_Kai As Integer
        'Ｔ0010.お買上帳売上P_付与P
        Dim RTeisei2_FuyoP As Integer

        'T0060.化粧品販売金額
        Dim KShinki_Kai As Integer
    End Structure

    ''' <summary>
    ''' PRTSTermBuf stores the business date as three separate strings and carries its Torihiki,
    ''' NYUKIN, SYUKIN and Koguchi lists as arrays inside the structure. Arrays are reference types,
    ''' so copying a PRTSTermBuf copies only the array references, and both copies then share the
    ''' same list entries.
    ''' </summary>
    Public Structure PRTSTermBuf

        Dim EigyoubiNen As String
        Dim EigyoubiTsuki As String
        Dim EigyoubiHi As String

        Dim DenpyouType As String

        Dim Ninzuu As Integer
        Dim Tensuu As Integer
        Dim Uriage As Integer

        Dim TanpinBiki As Integer
        Dim MmtBiki As Integer
        Dim SyoukeiBiki As Integer
        Dim Junuri As Integer

        Dim SzeiTai08 As Integer
        Dim SzeiTai10 As Integer
        Dim UzeiTai08 As Integer
        Dim UzeiTai10 As Integer
        Dim Szei08 As Integer
        Dim Szei10 As Integer
        Dim Uzei08 As Integer
        Dim Uzei10 As Integer

        Dim Zeikei As Integer
        Dim Souuri As Integer
        Dim ToriKei As Integer

        Dim Kintsuri As Integer
        Dim Shiharai As Integer
        ''' <summary>
        ''' Count fields differ in type. ToriCount, SYUKINCount, KoguchiCount and KoguchiSYUKINCount
        ''' are Short and cap at 32767, while NYUKINCount and KoguchiNYUKINCount are Integer.
        ''' </summary>
        Dim ToriCount As Short
        ''' <summary>
        ''' Each list pairs a PRTTorihikiBuf array, which is Nothing until ReDim'd, with two single
        ''' buffers of the same type, Kei and Gen.
        ''' </summary>
        Dim Torihiki() As PRTTorihikiBuf
        Dim TorihikiKei As PRTTorihikiBuf
        Dim TorihikiGen As PRTTorihikiBuf

        Dim TurisenJunbi As Integer
        Dim NYUKINCount As Integer
        Dim NYUKIN() As PRTTorihikiBuf
        Dim NYUKINKei As PRTTorihikiBuf
        Dim NYUKINGen As PRTTorihikiBuf
        Dim SYUKINCount As Short
        Dim SYUKIN() As PRTTorihikiBuf
        Dim SYUKINKei As PRTTorihikiBuf
        Dim SYUKINGen As PRTTorihikiBuf

        Dim RonriTurisen As Integer
        Dim RonriNyukin As Integer
        Dim RonriSyukin As Integer
        Dim RonriTorihiki As Integer
        Dim RonriKajyo As Integer
        Dim RonriAridaka As Integer
        Dim GenkinAridaka As Integer
        Dim GenkinKabusoku As Integer

        ''' <summary>
        ''' The Koguchi fields largely repeat the cash fields above with a Koguchi prefix: a list
        ''' with Kei and Gen, NYUKIN and SYUKIN lists, the Ronri totals, Aridaka and Kabusoku.
        ''' KoguchiKurikoshi stands where TurisenJunbi does.
        ''' </summary>
        Dim KoguchiCount As Short
        Dim Koguchi() As PRTTorihikiBuf
        Dim KoguchiKei As PRTTorihikiBuf
        Dim KoguchiGen As PRTTorihikiBuf

        Dim KoguchiKurikoshi As Integer

        Dim KoguchiNYUKINCount As Integer
        Dim KoguchiNYUKIN() As PRTTorihikiBuf
        Dim KoguchiNYUKINKei As PRTTorihikiBuf
        Dim KoguchiNYUKINGen As PRTTorihikiBuf
        Dim KoguchiSYUKINCount As Short
        Dim KoguchiSYUKIN() As PRTTorihikiBuf
        Dim KoguchiSYUKINKei As PRTTorihikiBuf
        Dim KoguchiSYUKINGen As PRTTorihikiBuf

        Dim KoguchiRonriTurisen As Integer
        Dim KoguchiRonriNyukin As Integer
        Dim KoguchiRonriSyukin As Integer
        Dim KoguchiRonriTorihiki As Integer
        Dim KoguchiRonriKajyo As Integer
        Dim KoguchiRonriAridaka As Integer
        Dim KoguchiAridaka As Integer
        Dim KoguchiKabusoku As Integer

        Dim Nebiki As Integer
        Dim TyuusiKaisuu As Integer '売上に集計する回数
        Dim Henpin_Kai As Integer
        Dim Henpin_Kin As Integer
        Dim ResTei_Kai As Integer
        Dim ResTei_Kin As Integer
        Dim Torikesi_Kai As Integer
        Dim Torikesi_Kin As Integer
        Dim Chusi_Kai As Integer
        Dim NebikiUtizei As Integer '内税額
        Dim Kirisute As Integer
        Dim Manenken_Mai As Integer
        Dim Ryogae_Kai As Integer
        Dim GinkouNyukin As Integer

        Dim MisyuKensu As Integer
        Dim MisyuNyukinToday As Integer
        Dim MisyuNyukinKako As Integer
        Dim MisyuKakeToday As Integer
        Dim MisyuKakeKako As Integer

        Dim MisyuTotalKingaku As Integer
        Dim MisyuTotalKensu As Integer
        Dim MisyuTodayKingaku As Integer
        Dim MisyuTodayKensu As Integer

        Dim MisyuSeikyu1 As Integer
        Dim MisyuSeikyu2 As Integer
    End Structure

    ''' <summary>
    ''' PRTTorihikiBuf stores Code as a String next to the Integer Kaisuu and KINGAKU. The same type
    ''' serves the array entries, the Kei and Gen totals, and the global PRTTorihiki.
    ''' </summary>
    Public Structure PRTTorihikiBuf
        Dim Meisyou As String
        Dim Kaisuu As Integer
        Dim KINGAKU As Integer
        Dim Code As String
        Dim MisyuKubun As Integer
    End Structure

    ''' <summary>
    ''' Tensuu and Waribiki are Decimal while WARIGAKU is an Integer, so fractional values are kept
    ''' only in the first two.
    ''' </summary>
    Public Structure PRTWARIBuf
        Dim KinouKBN As Short
        Dim WARICode As String
        Dim Kubun1 As String
        Dim Kubun2 As String
        Dim Kubun3 As String
        Dim Kubun4 As String
        Dim Kubun5 As String
        Dim WARIMeisyou As String
        Dim WARIGAKU As Integer
        Dim Tensuu As Decimal
        Dim Waribiki As Decimal
    End Structure

    Public PRTTorihiki As PRTTorihikiBuf
    Public PRTTermData As PRTSTermBuf
    ''' <summary>
    ''' These detail arrays have no elements until ReDim'd. Their counters are Short and cap at
    ''' 32767, except PRTJikanMeisaiCount, which is an Integer.
    ''' </summary>
    Public PRTBukeData() As PRTBukeBuf
    Public PRTBukeMeisaiCount As Short
    Public PRTBGrpData() As PRTBGrpBuf
    Public PRTBGrpMeisaiCount As Short
    Public PRTBumonData() As PRTBumonBuf
    Public PRTBumonMeisaiCount As Short
    ''' <summary>
    ''' PRTJikanData(24) is allocated with 25 elements, indexes 0 through 24, when the module
    ''' initialises, unlike the other detail arrays.
    ''' </summary>
    Public PRTJikanData(24) As PRTJikanBuf
    Public PRTJikanMeisaiCount As Integer
    Public PRTPLUData() As PRTPLUBuf
    Public PRTPLUMeisaiCount As Short
    ''' <summary>
    ''' PRTPLUTotal is a single PRTPLUBuf held apart from the PRTPLUData array.
    ''' </summary>
    Public PRTPLUTotal As PRTPLUBuf
    Public PRTPointData As PRTPointBuf '集計レポートのP集計
    Public PRTWARIData() As PRTWARIBuf
    Public PRTWARIMeisaiCount As Short


#End Region

End Module
