' On form load, places and hides the pnlTORIHIKI3 panel, runs HAIRETSU_SETTEI and the master
' reads, then runs the tab and key setup calls only if SVR_PRESET_GETALL returns True.
Imports System.Math
Imports System.Drawing.Color

Partial Public Class frm88MNT_プリセット
    Inherits System.Windows.Forms.Form

    Public WithEvents Label19 As System.Windows.Forms.Label

#Region "フォームロード"
    'フォームロード
    Private Sub frm88MNT_プリセット_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期設定
        pnlTORIHIKI3.Top = 315
        pnlTORIHIKI3.Left = 995
        pnlTORIHIKI3.Visible = False

        Call HAIRETSU_SETTEI()
        'マスタファイル読込
        Call SVR_SYSTEM_GETALL()
        ' If this returns False, the tab page and selection fields are not set and none of the key
        ' setup calls run.
        If SVR_PRESET_GETALL() Then

            '選択されたタブパネルを設定
            M_PTAB_PAGE = 1
            ' Both start at 1 before PRETAB_KEY_SET and the key setup calls below run.
            M_PTAB_SEL = 1

            'タブキーパネルの背景色を変更
            Call PRETAB_KEY_SET()

            'プリセットキー設定
            Call PRESET_KEY_SET()

            '単品値引き設定
            Call M_NEBI_GETALL(0)
            '単品値引きキー設定
            Call TANPIN_NEBIKI_KEY_SET()
            '小計値引きキー設定
            Call SYOKEI_NEBIKI_KEY_SET()

            '取引キー設定
            Call TORIHIKI_KEY_SET()
        End If

    End Sub
#End Region


End Class
