Option Explicit On

''' <summary>
''' Colour choice for a preset key. frm81MNT_キー割付 passes the current colour in
''' frm81MNT_キー割付_COLOR ("R,G,B", or "" for none) and reads the choice back from it; "" means
''' 中止.
''' </summary>
Public Class frm82MNT_色割付
    Private Sub frm82MNT_色割付_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TraceOut("【" & Me.Name & "】開始", 0)

        ' The caller's SYS_FORM_NAME is kept here and put back on closing, so SYS_FORM_NAME names
        ' this dialog while it is open; only one level is saved.
        SYS_FORM_NAME_SAVE = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name

        '現在の色
        If frm81MNT_キー割付_COLOR = "" Then
            lblSENTAKU.BackColor = Color.White
        Else
            Dim W_COLOR() As String = frm81MNT_キー割付_COLOR.Split(","c)
            ' Parses the "R,G,B" string the caller passed: RGB packs the three parts into an OLE
            ' colour number and FromOle turns it back into a Color, so "255,128,0" shows orange.
            lblSENTAKU.BackColor = ColorTranslator.FromOle(RGB(W_COLOR(0), W_COLOR(1), W_COLOR(2)))
        End If
    End Sub

    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAVE
    End Sub

    Private Sub frm82MNT_色割付_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Escape
                '中止
                btnCANCEL_Click(sender, e)
            ' F12 and the keypad + both accept the colour, as Escape cancels it.
            Case Keys.F12, Keys.Add
                '決定
                btnKETTEI_Click(sender, e)
        End Select
    End Sub

    '色の選択
    Private Sub lblCOLOR_Click(sender As Object, e As EventArgs) Handles lblCOLOR01.Click, lblCOLOR02.Click, lblCOLOR03.Click, lblCOLOR04.Click, lblCOLOR05.Click, _
                                  lblCOLOR06.Click, lblCOLOR07.Click, lblCOLOR08.Click, lblCOLOR09.Click, lblCOLOR10.Click, _
                                  lblCOLOR11.Click, lblCOLOR12.Click, lblCOLOR13.Click, lblCOLOR14.Click, lblCOLOR15.Click, _
                                  lblCOLOR16.Click, lblCOLOR17.Click, lblCOLOR18.Click, lblCOLOR19.Click, lblCOLOR20.Click
        ' Every swatch shares this handler; the clicked label's BackColor becomes the pending
        ' choice, and nothing reaches the caller until 決定.
        lblSENTAKU.BackColor = CType(sender, Label).BackColor
    End Sub

    Private Sub btnKETTEI_Click(sender As Object, e As EventArgs) Handles btnKETTEI.Click
        ' Writes the same "R,G,B" form that Load parses, from the Color's byte parts, e.g.
        ' "255,128,0"; alpha is not kept.
        frm81MNT_キー割付_COLOR = lblSENTAKU.BackColor.R & "," & lblSENTAKU.BackColor.G & "," & lblSENTAKU.BackColor.B
        Me.Close()
    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        ' An empty string tells frm81MNT_キー割付 nothing was chosen; Escape also ends here.
        frm81MNT_キー割付_COLOR = ""
        Me.Close()
    End Sub
End Class
