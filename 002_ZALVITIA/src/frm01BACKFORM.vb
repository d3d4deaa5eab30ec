''' <summary>
''' Serves as a backdrop that opens one modal dialog, chosen by the shared string
''' SYS_BLACKBACK_FORM, and then closes itself. The Load handler sizes and places the form from
''' shared settings and starts Timer1. The Tick handler does the dispatch, so the dialog opens only
''' after Load has returned. Callers must set SYS_BLACKBACK_FORM before showing this form. A value
''' that matches no case opens nothing, and the backdrop simply closes.
''' </summary>
Public Class frm01BACKFORM
    Private Sub frm01BACKFORM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sizing runs before the Top and Left assignments below, so those assignments decide the
        ' final placement.
        Call Gamen_Resize(Me)

        ' The position comes from the shared SYS_BACK_TOP and SYS_BACK_LEFT values rather than
        ' from the form's design settings.
        Me.Top = SYS_BACK_TOP						'2011/09/27
        Me.Left = SYS_BACK_LEFT						'2011/09/27

        ' The dialog is deferred to the first tick, so Load finishes before any modal dialog
        ' starts.
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is switched off first because ShowDialog keeps processing messages while it
        ' waits. A still-enabled timer could fire again and stack another dialog on top.
        Timer1.Enabled = False

        ' Keys are matched exactly. Some keys differ from the class they create: "frm70MNT_基本"
        ' creates frm70MNT_KIHON, "frm91KAKUNIN" creates frm91確認, and "frm92KAKUNIN" creates
        ' frm92選択.
        Select Case SYS_BLACKBACK_FORM
            Case "frm02PSWDIN"                  'パスワード
                Dim frm As New frm02PSWDIN
                frm.ShowDialog()
            Case "frm06VERSIONUP"              'バージョンｱｯﾌﾟ
                Dim frm As New frm06VERSIONUP
                frm.ShowDialog()
            Case "frm07OperationManual"              'Operation Manual(on line)
                Dim frm As New frm07OperationManual
                frm.ShowDialog()
            Case "frm10レジ集計表印刷"
                Dim frm As New frm10レジ集計表印刷
                frm.ShowDialog()
            Case "frm20月間実績帳票"
                Dim frm As New frm20月間実績帳票
                frm.ShowDialog()
            Case "frm47日報_仕訳"
                Dim frm As New frm47日報_仕訳
                frm.ShowDialog()                      'SWG
            Case "frm48日報_カレンダ"
                Dim frm As New frm48日報_カレンダ
                frm.ShowDialog()                      'SWG
            Case "frm52買掛支払"         ' 月次処理
                Dim frm As New frm52買掛支払
                frm.ShowDialog()
            Case "frm56管理予算"
                Dim frm As New frm56管理予算
                frm.ShowDialog()
            Case "frm59帳票印刷"
                Dim frm As New frm59帳票印刷
                frm.ShowDialog()                      'SWG
            Case "frm70MNT_基本"
                Dim frm As New frm70MNT_KIHON
                frm.ShowDialog()                      'SWG
            Case "frm71MNT_担当"
                Dim frm As New frm71MNT_担当
                frm.ShowDialog()                      'SWG
            Case "frm72MNT_部門"
                Dim frm As New frm72MNT_部門
                frm.ShowDialog()                       'SWG
            Case "frm72MNT_部門集計区分"
                Dim frm As New frm72MNT_部門集計区分
                frm.ShowDialog()                       'SWG
            Case "frm72MNT_分類"
                Dim frm As New frm72MNT_分類
                frm.ShowDialog()
            Case "frm74MNT_商品"
                Dim frm As New frm74MNT_商品
                frm.ShowDialog()
            Case "frm75MNT_理由"
                Dim frm As New frm75MNT_理由
                frm.ShowDialog()
            Case "frm77MNT_値引"
                Dim frm As New frm77MNT_値引
                frm.ShowDialog()
            Case "frm78MNT_取引"
                Dim frm As New frm78MNT_取引
                frm.ShowDialog()                      'SWG
            Case "frm79MNT_仕入"
                Dim frm As New frm79MNT_仕入
                frm.ShowDialog()
            Case "frm80MNT_仕訳基本"
                Dim frm As New frm80MNT_仕訳基本
                frm.ShowDialog()
            Case "frm81MNT_キー割付"
                Dim frm As New frm81MNT_キー割付
                frm.ShowDialog()                      'SWG
            Case "frm82MNT_色割付"
                Dim frm As New frm82MNT_色割付
                frm.ShowDialog()                      'SWG
            Case "frm86IMPORT"
                Dim frm As New frm86IMPORT
                frm.ShowDialog()
            Case "frm84MNT_店舗"
                Dim frm As New frm84MNT_店舗
                frm.ShowDialog()
            Case "frm87MNT_サブモニター画像"
                Dim frm As New frm87MNT_サブモニター画像
                frm.ShowDialog()
            Case "frm88MNT_プリセット"
                Dim frm As New frm88MNT_プリセット
                frm.ShowDialog()
            Case "frm91KAKUNIN"
                Dim frm As New frm91確認
                frm.ShowDialog()
            Case "frm92KAKUNIN"
                Dim frm As New frm92選択
                frm.ShowDialog()
            ' This key opens the same form as "frm10レジ集計表印刷".
            Case "frm58PRINT"
                Dim frm As New frm10レジ集計表印刷
                frm.ShowDialog()
            Case "frm93ユーザーＩＤ取得"
                Dim frm As New frm93ユーザーＩＤ取得
                frm.ShowDialog()                      'SWG
        End Select
        ' This runs once the chosen dialog has been dismissed, or at once when no case matched, so
        ' the backdrop closes in both cases.
        Me.Close()
    End Sub
End Class
