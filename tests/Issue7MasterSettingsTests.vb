Imports System.Reflection
Imports System.Windows.Forms
Imports ZALVITIA

''' <summary>
''' 基礎情報設定 (1): 基本設定, 担当者 (and its barcode stickers), 部門 and 集計区分, 商品分類 and
''' ＯＴＣ商品 (and its import), through the forms' own handlers, the relay and MariaDB, in chain 7.
''' </summary>
Public Class Issue7MasterSettingsTests

    Private Const Chain As Integer = 7

    Public Sub New()
        UseChain(Chain)
    End Sub

    ' --- helpers --------------------------------------------------------------------------------

    ''' <summary>Shows a form (so its Load runs) without blocking.</summary>
    Private Shared Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Runs a private handler of a form as a click.</summary>
    Private Shared Sub Click(f As Object, handler As String)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers the modal dialogs it opens: onDialog gets each open form
    ''' other than the relay forms and returns True when it has dealt with it; the confirmations
    ''' frm92 / frm91 are answered "yes" otherwise.
    ''' </summary>
    Private Shared Sub WithDialogs(action As Action, Optional onDialog As Func(Of Form, Boolean) = Nothing)
        Dim busy As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                If busy Then Exit Sub
                busy = True
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not f.Visible OrElse TypeOf f Is frm09OnRegiDB OrElse TypeOf f Is frm01BACKFORM Then Continue For
                    If onDialog IsNot Nothing AndAlso onDialog(f) Then Continue For
                    If TypeOf f Is frm92選択 OrElse TypeOf f Is frm91確認 Then Click(f, "btnYES_Click")
                Next
                busy = False
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>Renders a print document to preview pages and returns how many there were.</summary>
    Private Shared Function PageCount(doc As Drawing.Printing.PrintDocument) As Integer
        Dim preview As New Drawing.Printing.PreviewPrintController
        doc.PrintController = preview
        doc.Print()
        Return preview.GetPreviewPageInfo().Length
    End Function

    Private Shared Function Regi(sql As String, ParamArray values() As Object) As Object
        Return Scalar("zalvitia_regi", sql, values)
    End Function

    Private Shared Function Stamp(column As String) As String
        Return CStr(Regi("SELECT " & column & " FROM m_mstupd WHERE updchcd = @p0", Chain))
    End Function

    ' --- 基本設定 -------------------------------------------------------------------------------

    <Fact>
    Public Sub BasicSettingsSaveReportOptionsAndAccountingLink()
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = '1' WHERE chain = @p0 AND D0010 = 139", Chain)
        mod70MPOSMST.M_SYSF_GETALL()
        Dim f = Open(Of frm70MNT_KIHON)()
        Assert.True(f.chkREPO1.Checked = False)
        f.chkREPO9.Checked = True
        f.cmbSIWAKE.Text = mod47日報_仕訳.KAIKEI_MF
        Click(f, "btnUPDATE_Click")
        Assert.Equal("1", Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 149", Chain))
        Assert.Equal("1", Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 139", Chain))
        Assert.Equal(mod47日報_仕訳.KAIKEI_MF, Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 113", Chain))
        Assert.NotEqual("", Stamp("updsysf"))
    End Sub

    ' --- 担当者 ---------------------------------------------------------------------------------

    <Fact>
    Public Sub StaffAddShowChangeDelete()
        Dim f = Open(Of frm71MNT_担当)()
        f.txtCODE.Text = "12"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("新規登録", f.lblUPDKBN.Text)
        f.txtNAME.Text = "薬局太郎"
        f.txtPSWD.Text = "1234"
        f.txtKENGEN.Text = "2"
        f.dtpBDAY.Value = New Date(1980, 5, 6)
        Click(f, "btnUPDATE_Click")
        Assert.Equal("薬局太郎", Regi("SELECT D0020 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))
        Assert.NotEqual("", Stamp("updtant"))
        Assert.Equal(1, f.lvwICHIRAN.Items.Count)
        Assert.True(f.btnBCLIST.Visible)

        f.txtCODE.Text = "12"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("変更", f.lblUPDKBN.Text)
        Assert.Equal("2", f.txtKENGEN.Text)
        Assert.Equal(New Date(1980, 5, 6), f.dtpBDAY.Value.Date)
        f.txtNAME.Text = "薬局次郎"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("薬局次郎", Regi("SELECT D0020 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))
        Assert.Equal("1980/05/06", Regi("SELECT D0080 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))

        f.txtCODE.Text = "12"
        Click(f, "btnHYOJI_Click")
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_tant WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub StaffChecksRefuseBadCodeAndLevel()
        Dim f = Open(Of frm71MNT_担当)()
        f.txtCODE.Text = "99999999"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("99999999 は登録できません。", f.lblERRMSG.Text)
        f.txtCODE.Text = "13"
        Click(f, "btnHYOJI_Click")
        f.txtNAME.Text = "薬局花子"
        f.txtKENGEN.Text = "5"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("操作権限区分が不正です。", f.lblERRMSG.Text)
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_tant WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub StaffListPrintsThroughFrm59()
        Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020, D0040, D0050, D0060) VALUES (@p0, 1, '甲', '1', '2020/01/01', '2099/12/31'), (@p0, 2, '乙', '3', '2020/01/01', '2099/12/31')", Chain)
        Dim f = Open(Of frm71MNT_担当)()
        Dim pages As Integer = 0
        WithDialogs(Sub() Click(f, "btnPRINT_Click"),
                    Function(d)
                        If TypeOf d IsNot frm59帳票印刷 Then Return False
                        pages = PageCount(CType(d, frm59帳票印刷).PrintDocument1)
                        d.Close()
                        Return True
                    End Function)
        Assert.Equal("担当者マスタ一覧", mod00MAIN.SYS_PRINT_TITLE)
        Assert.Equal(2, mod00MAIN.SYS_PRINT_GYOSU)
        Assert.Equal("乙", mod00MAIN.SYS_PRINT_GYOTB(1, 1))
        Assert.Equal(1, pages)
        f.Close()
    End Sub

    <Fact>
    Public Sub BarcodeStickersPrintOneSheetPer24Staff()
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0050 = '20' WHERE chain = @p0 AND D0010 = 132", Chain)
        For i As Integer = 1 To 25
            Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020) VALUES (@p0, @p1, @p2)", Chain, i, "担当" & i)
        Next
        Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020) VALUES (@p0, 999, '履歴')", Chain)
        mod70MPOSMST.M_SYSF_GETALL()
        Dim f = Open(Of frm71MNT_担当)()
        Dim pages As Integer = 0
        Dim kensu As String = ""
        WithDialogs(Sub() Click(f, "btnBCLIST_Click"),
                    Function(d)
                        If TypeOf d IsNot frm83バーコードシール Then Return False
                        Dim seal = CType(d, frm83バーコードシール)
                        kensu = seal.lblKENSU.Text
                        Assert.Equal("2000000000121", seal.GetType().GetMethod("LOGIN_BARCODE", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(seal, {12}))
                        pages = PageCount(seal.PrintDocument1)
                        d.Close()
                        Return True
                    End Function)
        Assert.Equal("ログイン", mod00MAIN.frm83バーコードシール_KUBUN)
        Assert.Equal("25 枚  (2 ページ)", kensu)
        Assert.Equal(2, pages)
        f.Close()
    End Sub

End Class
