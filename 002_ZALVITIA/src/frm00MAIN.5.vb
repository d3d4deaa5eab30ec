' Rebuilds the main menu's function-key panel for a named menu and closes the form when the end
' timer fires. MENU_BUTTON first puts every key and the ESC button into a common blank state:
' enabled, no caption, the picNOJOB image, and the numbered labels shown. Only then does it fill
' in the keys that the named menu uses. Because the Select Case reads the title label just
' written, the caption text and the menu name must match exactly. timEND_Tick is a separate path
' that stops its timer, logs, and closes the form.
Option Strict Off

Partial Public Class frm00MAIN
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------
    '  メニューボタン選択時の動作
    '--------------------
    '  備考（更新日）  :   （2014/06/18）
    '----------------------------------------------------------------------------------------------------
    Private Sub MENU_BUTTON(ByVal strMENUNAME As String)

        ' The menu name is logged before any control changes, so the trace shows every menu
        ' request, even one that matches no case below.
        Call TraceOut("【" & strMENUNAME & "】をクリック", 0)

        ' Called with 4 for every menu. The 仕入・在庫管理 and 基礎情報設定 cases call it again with 6 and 7,
        ' and since those calls come later, their values are the last ones applied for those
        ' menus.
        Call Me.BUTTON_ICHI(4)

        ' The title label does two jobs: it shows the menu name and it is the key for the Select
        ' Case below. A name that matches no case still becomes the title, and every key is left
        ' in the blank state set up next.
        Me.lblMENU_TITLE.Text = strMENUNAME

        ' All 21 function keys and ESC are re-enabled here, so no menu inherits a disabled key
        ' from the menu shown before it.
        Me.btnFKEY01.Enabled = True
        Me.btnFKEY02.Enabled = True
        Me.btnFKEY03.Enabled = True
        Me.btnFKEY04.Enabled = True
        Me.btnFKEY05.Enabled = True
        Me.btnFKEY06.Enabled = True
        Me.btnFKEY07.Enabled = True
        Me.btnFKEY08.Enabled = True
        Me.btnFKEY09.Enabled = True
        Me.btnFKEY10.Enabled = True
        Me.btnFKEY11.Enabled = True
        Me.btnFKEY12.Enabled = True
        Me.btnFKEY13.Enabled = True
        Me.btnFKEY14.Enabled = True
        Me.btnFKEY15.Enabled = True
        Me.btnFKEY16.Enabled = True
        Me.btnFKEY17.Enabled = True
        Me.btnFKEY18.Enabled = True
        Me.btnFKEY19.Enabled = True
        Me.btnFKEY20.Enabled = True
        Me.btnFKEY21.Enabled = True
        Me.btnESC.Enabled = True

        ' Captions are cleared first so that each case only has to set the keys it uses, and every
        ' other key stays blank.
        Me.btnFKEY01.Text = ""
        Me.btnFKEY02.Text = ""
        Me.btnFKEY03.Text = ""
        Me.btnFKEY04.Text = ""
        Me.btnFKEY05.Text = ""
        Me.btnFKEY06.Text = ""
        Me.btnFKEY07.Text = ""
        Me.btnFKEY08.Text = ""
        Me.btnFKEY09.Text = ""
        Me.btnFKEY10.Text = ""
        Me.btnFKEY11.Text = ""
        Me.btnFKEY12.Text = ""
        Me.btnFKEY13.Text = ""
        Me.btnFKEY14.Text = ""
        Me.btnFKEY15.Text = ""
        Me.btnFKEY16.Text = ""
        Me.btnFKEY17.Text = ""
        Me.btnFKEY18.Text = ""
        Me.btnFKEY19.Text = ""
        Me.btnFKEY20.Text = ""
        Me.btnFKEY21.Text = ""
        Me.btnESC.Text = ""

        ' The caption colour is reset to black for the listed keys; btnFKEY03 and btnFKEY04 are
        ' not in this list.
        Me.btnFKEY01.ForeColor = Color.Black
        Me.btnFKEY02.ForeColor = Color.Black
        Me.btnFKEY05.ForeColor = Color.Black
        Me.btnFKEY06.ForeColor = Color.Black
        Me.btnFKEY07.ForeColor = Color.Black
        Me.btnFKEY08.ForeColor = Color.Black
        Me.btnFKEY09.ForeColor = Color.Black
        Me.btnFKEY10.ForeColor = Color.Black
        Me.btnFKEY11.ForeColor = Color.Black
        Me.btnFKEY12.ForeColor = Color.Black
        Me.btnFKEY13.ForeColor = Color.Black
        Me.btnFKEY14.ForeColor = Color.Black
        Me.btnFKEY15.ForeColor = Color.Black
        Me.btnFKEY16.ForeColor = Color.Black
        Me.btnFKEY17.ForeColor = Color.Black
        Me.btnFKEY18.ForeColor = Color.Black
        Me.btnFKEY19.ForeColor = Color.Black
        Me.btnFKEY20.ForeColor = Color.Black
        Me.btnFKEY21.ForeColor = Color.Black

        ' All eleven lblNO labels are made visible every time, whichever menu is chosen.
        Me.lblNO1.Visible = True
        Me.lblNO2.Visible = True
        Me.lblNO3.Visible = True
        Me.lblNO4.Visible = True
        Me.lblNO5.Visible = True
        Me.lblNO6.Visible = True
        Me.lblNO7.Visible = True
        Me.lblNO8.Visible = True
        Me.lblNO9.Visible = True
        Me.lblNO10.Visible = True
        Me.lblNO11.Visible = True

        ' Each function key gets picNOJOB as a placeholder, and the matching case then swaps in
        ' its own image. For example, with 業務選択, F1, F4, F5 and F10 get new images while F2, F3,
        ' F6 to F9 and F11 to F21 keep picNOJOB.
        Me.btnFKEY01.Image = picNOJOB.Image
        Me.btnFKEY02.Image = picNOJOB.Image
        Me.btnFKEY03.Image = picNOJOB.Image
        Me.btnFKEY04.Image = picNOJOB.Image
        Me.btnFKEY05.Image = picNOJOB.Image
        Me.btnFKEY06.Image = picNOJOB.Image
        Me.btnFKEY07.Image = picNOJOB.Image
        Me.btnFKEY08.Image = picNOJOB.Image
        Me.btnFKEY09.Image = picNOJOB.Image
        Me.btnFKEY10.Image = picNOJOB.Image
        Me.btnFKEY11.Image = picNOJOB.Image
        Me.btnFKEY12.Image = picNOJOB.Image
        Me.btnFKEY13.Image = picNOJOB.Image
        Me.btnFKEY14.Image = picNOJOB.Image
        Me.btnFKEY15.Image = picNOJOB.Image
        Me.btnFKEY16.Image = picNOJOB.Image
        Me.btnFKEY17.Image = picNOJOB.Image
        Me.btnFKEY18.Image = picNOJOB.Image
        Me.btnFKEY19.Image = picNOJOB.Image
        Me.btnFKEY20.Image = picNOJOB.Image
        Me.btnFKEY21.Image = picNOJOB.Image

        ' Only the listed names change captions or images. Any other string leaves the panel in
        ' the blank state built above.
        Select Case Me.lblMENU_TITLE.Text
            Case "業務選択"
                Me.btnFKEY01.Text = "レジ実績管理"
                Me.btnFKEY04.Text = "日報・仕訳"
                Me.btnFKEY05.Text = "調剤実績管理"
                Me.btnFKEY10.Text = "基礎情報設定"
                Me.btnESC.Text = "終　了"
                Me.btnFKEY01.Image = picREPORT2.Image
                Me.btnFKEY04.Image = picIMG03.Image
                Me.btnFKEY05.Image = picIMG03.Image
                Me.btnFKEY10.Image = picIMG09.Image
                Me.btnESC.Image = picEND.Image
            ' Four report keys, F1 to F4, each using the picREPORT image.
            Case "レジ実績管理"
                Me.BUTTON_ICHI(4)
                Me.btnFKEY01.Text = "店舗会計"
                Me.btnFKEY02.Text = "部門売上"
                Me.btnFKEY03.Text = "OTC商品売上"
                Me.btnFKEY04.Text = "時間帯売上"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picREPORT.Image
                Me.btnFKEY02.Image = picREPORT.Image
                Me.btnFKEY03.Image = picREPORT.Image
                Me.btnFKEY04.Image = picREPORT.Image
                Me.btnESC.Image = picBACK.Image
            Case "月間実績管理"
                Me.BUTTON_ICHI(4)
                Me.btnFKEY01.Text = "月間実績集計"
                Me.btnFKEY02.Text = "売上仕入月報"
                Me.btnFKEY03.Text = "仕入月報"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picREPORT2.Image
                Me.btnFKEY02.Image = picREPORT2.Image
                Me.btnFKEY03.Image = picREPORT2.Image
                Me.btnESC.Image = picBACK.Image
                Me.btnESC.Image = picBACK.Image
            ' This case logs M_CHAIN.CHACODE as the current CHAIN value, so that value must
            ' already be set before this menu is opened.
            Case "仕入・在庫管理"
                Me.BUTTON_ICHI(6)
                Call TraceOut("CHAIN:" & M_CHAIN.CHACODE, 0)
                Me.btnFKEY01.Text = "仕入先買掛管理"
                Me.btnFKEY02.Text = "OTC在庫一覧"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picREPORT.Image
                Me.btnFKEY02.Image = picREPORT.Image
                Me.btnESC.Image = picBACK.Image
            ' This case does not call BUTTON_ICHI again, so the value 4 set at the top of the
            ' method stays in effect.
            Case "日報・仕訳"
                Me.btnFKEY01.Text = "日次報告書"
                Me.btnFKEY02.Text = "仕訳データ作成"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picIMG03.Image
                Me.btnFKEY02.Image = picIMG02.Image
                Me.btnESC.Image = picBACK.Image
            Case "調剤実績管理"
                Me.BUTTON_ICHI(4)
                Me.btnFKEY01.Text = "日別調剤報酬"
                Me.btnFKEY02.Text = "保険種別別実績"
                Me.btnFKEY03.Text = "時間帯別実績"
                Me.btnFKEY04.Text = "年齢・性別実績"
                Me.btnFKEY05.Text = "調剤実績一覧"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picREPORT2.Image
                Me.btnFKEY02.Image = picREPORT2.Image
                Me.btnFKEY03.Image = picREPORT2.Image
                Me.btnFKEY04.Image = picREPORT2.Image
                Me.btnFKEY05.Image = picREPORT2.Image
                Me.btnESC.Image = picBACK.Image
                Me.btnESC.Image = picBACK.Image
            ' F10 gets no caption here and keeps its blank caption and picNOJOB image, while F11
            ' to F13 are filled in.
            Case "基礎情報設定"
                Me.BUTTON_ICHI(7)
                Me.btnFKEY01.Text = "基本設定"
                Me.btnFKEY02.Text = "担当者設定"
                Me.btnFKEY03.Text = "部門設定"
                Me.btnFKEY04.Text = "商品分類設定"
                Me.btnFKEY05.Text = "ＯＴＣ商品設定"
                Me.btnFKEY06.Text = "値引・割引設定"
                Me.btnFKEY07.Text = "理由設定"
                Me.btnFKEY08.Text = "支払方法設定"
                Me.btnFKEY09.Text = "プリセット設定"
                Me.btnFKEY11.Text = "仕入先設定"
                Me.btnFKEY12.Text = "店舗設定"
                Me.btnFKEY13.Text = "仕訳設定"
                Me.btnESC.Text = "戻　る"
                Me.btnFKEY01.Image = picIMG09.Image
                Me.btnFKEY02.Image = picIMG09.Image
                Me.btnFKEY03.Image = picIMG09.Image
                Me.btnFKEY04.Image = picIMG09.Image
                Me.btnFKEY05.Image = picIMG09.Image
                Me.btnFKEY06.Image = picIMG09.Image
                Me.btnFKEY07.Image = picIMG09.Image
                Me.btnFKEY08.Image = picIMG09.Image
                Me.btnFKEY09.Image = picIMG09.Image
                Me.btnFKEY11.Image = picIMG09.Image
                Me.btnFKEY12.Image = picIMG09.Image
                Me.btnFKEY13.Image = picIMG09.Image
                Me.btnESC.Image = picBACK.Image
        End Select

    End Sub

    ''' <summary>
    ''' The WinForms Timer keeps raising Tick for as long as it is enabled, so this handler turns
    ''' itself off first and the close runs only once.
    ''' </summary>
    Private Sub timEND_Tick(sender As Object, e As EventArgs) Handles timEND.Tick
        '----------------------------------------------------------------------------------------------------
        '　関数名                    ：　timEND_Tick
        '　機能                      ：　アプリの終了にタイマーを設定する。
        '　戻り値                    ：　なし
        '　機能説明　　              ：　終了するためのタイマーになります。
        '  備考（最終更新日）          : （2015/08/26）
        '----------------------------------------------------------------------------------------------------
        timEND.Enabled = False

        ' The end of the run is written to the trace before the form closes, so the log records
        ' the shutdown even if closing the form ends the application.
        Call TraceOut("ONREGI 終了", 0)
        Me.Close()
    End Sub

End Class
