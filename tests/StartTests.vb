Public Class StartTests

    <Fact>
    Public Sub ChainSettingsAndStoresLoadThroughTheRelay()
        UseChain(3)
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = @p0 WHERE chain = 3 AND D0010 = 9", "TEST")
        Exec("zalvitia_regi", "INSERT INTO m_tenp (chain, D0010, D0020, D0040) VALUES (3, 1, @p0, 3001)", "本店")
        ZALVITIA.mod70MPOSMST.M_SYSF_GETALL()
        ZALVITIA.mod70MPOSMST.M_TENP_GETALL()
        Assert.Equal("TEST", ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(9).PARA1)
        Assert.Equal(1, ZALVITIA.mod74DBマスタ定義.M_TENP_CNT)
        Assert.Equal("本店", ZALVITIA.mod74DBマスタ定義.M_TENP_TB(0).D0020)
    End Sub

End Class
