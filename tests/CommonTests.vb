''' <summary>
''' Checks that INI_FILE survives a save and a read, with an unset slot coming back empty, and that
''' LenB and MidB count Shift_JIS bytes.
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub IniFileRoundTripKeepsEverySlot()
        ZALVITIA.mod99システム設定.INI_FILE(1) = "印刷先"
        ZALVITIA.mod99システム設定.INI_FILE(100) = "D:\out"
        ZALVITIA.mod99システム設定.INI_FILE_SAVE()
        Array.Clear(ZALVITIA.mod99システム設定.INI_FILE, 0, 101)
        ZALVITIA.mod99システム設定.INI_FILE_READ()
        Assert.Equal("印刷先", ZALVITIA.mod99システム設定.INI_FILE(1))
        Assert.Equal("", ZALVITIA.mod99システム設定.INI_FILE(50))
        Assert.Equal("D:\out", ZALVITIA.mod99システム設定.INI_FILE(100))
    End Sub

    <Fact>
    Public Sub LenBAndMidBCountShiftJisBytes()
        ' Half-width ｱ is one byte, each kanji two and each letter one: 1 + 4 + 2 = 7.
        Assert.Equal(7, ONPUPD.mod10COMMON.LenB("ｱ店舗ab"))
        Assert.Equal("店舗", ONPUPD.mod10COMMON.MidB("ｱ店舗ab", 2, 4))
        Assert.Equal("ab", ONPUPD.mod10COMMON.MidB("ｱ店舗ab", 6, 10))
    End Sub

End Class
