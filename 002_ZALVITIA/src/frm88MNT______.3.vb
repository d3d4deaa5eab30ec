' Fills and colors a preset key screen's buttons and labels from shared tables and routes mouse
' and context-menu input on them. HAIRETSU_SETTEI must run first, because it gathers the designer
' controls into arrays (5 tab labels, 30 key buttons with 30 price labels, and groups of 4, 5 and
' 16 further buttons) and attaches menus and MouseDown handlers, and every other routine indexes
' those arrays. The *_SET routines copy captions and "R,G,B" color strings from M_SYSF_TB,
' M_PSET_TB, M_PSET90_TB, M_PSET91_TB and M_PSET92_TB onto the controls, with M_PTAB_SEL choosing
' which row of M_PSET_TB the 30 keys show. Clicking a tab label changes M_PTAB_SEL and repaints
' the keys, while a context-menu choice records PKEY_MENU_NO and M_PTAB_SEL2 and starts
' timPSET_MENU. Routines with a Try block report failures through ERROR_MESSAGE with the form
' name, a routine label and the message.
Partial Public Class frm88MNT_プリセット
    Inherits System.Windows.Forms.Form

    Private Sub HAIRETSU_SETTEI()
        Try

            ' ReDim with upper bound 5 gives six slots, but only 0 to 4 are filled, and every loop
            ' over this array stops at 4.
            ReDim Me.lblTABKEY(5)
            Me.lblTABKEY(0) = Me.lblTABKEY1
            Me.lblTABKEY(1) = Me.lblTABKEY2
            Me.lblTABKEY(2) = Me.lblTABKEY3
            Me.lblTABKEY(3) = Me.lblTABKEY4
            Me.lblTABKEY(4) = Me.lblTABKEY5

            ' A mouse press on a tab label goes to lblTABKEY_Click. AddHandler accumulates, so
            ' running this routine twice would make each press fire the handler twice. It belongs
            ' in one-time setup.
            For i As Integer = 0 To 4
                AddHandler Me.lblTABKEY(i).MouseDown, AddressOf lblTABKEY_Click
            Next

            ' Upper bound 30 gives 31 slots, and keys fill 0 to 29, matching the second index of
            ' M_PSET_TB that SHOKEY_SET reads.
            ReDim Me.btnSHOKEY(30)

            Me.btnSHOKEY(0) = Me.btnSHO01
            Me.btnSHOKEY(1) = Me.btnSHO02
            Me.btnSHOKEY(2) = Me.btnSHO03
            Me.btnSHOKEY(3) = Me.btnSHO04
            Me.btnSHOKEY(4) = Me.btnSHO05

            Me.btnSHOKEY(5) = Me.btnSHO06
            Me.btnSHOKEY(6) = Me.btnSHO07
            Me.btnSHOKEY(7) = Me.btnSHO08
            Me.btnSHOKEY(8) = Me.btnSHO09
            Me.btnSHOKEY(9) = Me.btnSHO10

            Me.btnSHOKEY(10) = Me.btnSHO11
            Me.btnSHOKEY(11) = Me.btnSHO12
            Me.btnSHOKEY(12) = Me.btnSHO13
            Me.btnSHOKEY(13) = Me.btnSHO14
            Me.btnSHOKEY(14) = Me.btnSHO15

            Me.btnSHOKEY(15) = Me.btnSHO16
            Me.btnSHOKEY(16) = Me.btnSHO17
            Me.btnSHOKEY(17) = Me.btnSHO18
            Me.btnSHOKEY(18) = Me.btnSHO19
            Me.btnSHOKEY(19) = Me.btnSHO20

            Me.btnSHOKEY(20) = Me.btnSHO21
            Me.btnSHOKEY(21) = Me.btnSHO22
            Me.btnSHOKEY(22) = Me.btnSHO23
            Me.btnSHOKEY(23) = Me.btnSHO24
            Me.btnSHOKEY(24) = Me.btnSHO25

            Me.btnSHOKEY(25) = Me.btnSHO26
            Me.btnSHOKEY(26) = Me.btnSHO27
            Me.btnSHOKEY(27) = Me.btnSHO28
            Me.btnSHOKEY(28) = Me.btnSHO29
            Me.btnSHOKEY(29) = Me.btnSHO30

            ' lblTANKA(i) is paired with btnSHOKEY(i) by index, and SHOKEY_SET copies each
            ' button's colors onto the label with the same index. The two assignment lists must
            ' therefore stay in the same order.
            ReDim Me.lblTANKA(30)
            Me.lblTANKA(0) = Me.lblTANKA01
            Me.lblTANKA(1) = Me.lblTANKA02
            Me.lblTANKA(2) = Me.lblTANKA03
            Me.lblTANKA(3) = Me.lblTANKA04
            Me.lblTANKA(4) = Me.lblTANKA05

            Me.lblTANKA(5) = Me.lblTANKA06
            Me.lblTANKA(6) = Me.lblTANKA07
            Me.lblTANKA(7) = Me.lblTANKA08
            Me.lblTANKA(8) = Me.lblTANKA09
            Me.lblTANKA(9) = Me.lblTANKA10

            Me.lblTANKA(10) = Me.lblTANKA11
            Me.lblTANKA(11) = Me.lblTANKA12
            Me.lblTANKA(12) = Me.lblTANKA13
            Me.lblTANKA(13) = Me.lblTANKA14
            Me.lblTANKA(14) = Me.lblTANKA15

            Me.lblTANKA(15) = Me.lblTANKA16
            Me.lblTANKA(16) = Me.lblTANKA17
            Me.lblTANKA(17) = Me.lblTANKA18
            Me.lblTANKA(18) = Me.lblTANKA19
            Me.lblTANKA(19) = Me.lblTANKA20

            Me.lblTANKA(20) = Me.lblTANKA21
            Me.lblTANKA(21) = Me.lblTANKA22
            Me.lblTANKA(22) = Me.lblTANKA23
            Me.lblTANKA(23) = Me.lblTANKA24
            Me.lblTANKA(24) = Me.lblTANKA25

            Me.lblTANKA(25) = Me.lblTANKA26
            Me.lblTANKA(26) = Me.lblTANKA27
            Me.lblTANKA(27) = Me.lblTANKA28
            Me.lblTANKA(28) = Me.lblTANKA29
            Me.lblTANKA(29) = Me.lblTANKA30

            ' A key and its price label share ContextMenuStrip1, so right-clicking either one
            ' offers the same three items.
            For i As Integer = 0 To 29
                Me.btnSHOKEY(i).ContextMenuStrip = Me.ContextMenuStrip1
                Me.lblTANKA(i).ContextMenuStrip = Me.ContextMenuStrip1
                AddHandler Me.btnSHOKEY(i).MouseDown, AddressOf btnSHOKEY_MouseDown
                AddHandler Me.lblTANKA(i).MouseDown, AddressOf lblTANKA_MouseDown
            Next

            ' Four buttons sit in five slots. Their ContextMenuStrip2 items set M_PTAB_SEL2 to 90,
            ' matching M_PSET90_TB, which TNEBKEY_SET reads for these buttons.
            ReDim Me.btnTABNEB(4)
            Me.btnTABNEB(0) = Me.btnTABNEB01
            Me.btnTABNEB(1) = Me.btnTABNEB02
            Me.btnTABNEB(2) = Me.btnTABNEB03
            Me.btnTABNEB(3) = Me.btnTABNEB04

            For i As Integer = 0 To 3
                Me.btnTABNEB(i).ContextMenuStrip = Me.ContextMenuStrip2
                AddHandler Me.btnTABNEB(i).MouseDown, AddressOf btnTABNEB_MouseDown
            Next

            ' These five buttons are painted from M_PSET91_TB, and their ContextMenuStrip3 items
            ' set M_PTAB_SEL2 to 91.
            ReDim Me.btnNEBKEY(5)
            Me.btnNEBKEY(0) = Me.btnSNBKEY01
            Me.btnNEBKEY(1) = Me.btnSNBKEY02
            Me.btnNEBKEY(2) = Me.btnSNBKEY03
            Me.btnNEBKEY(3) = Me.btnSNBKEY04
            Me.btnNEBKEY(4) = Me.btnSNBKEY05

            For i As Integer = 0 To 4
                Me.btnNEBKEY(i).ContextMenuStrip = Me.ContextMenuStrip3
                AddHandler Me.btnNEBKEY(i).MouseDown, AddressOf btnNEBKEY_MouseDown
            Next

            ' The bound 16 - 1 gives exactly the 16 slots that TORIHIKI_KEY_SET loops over. The
            ' ContextMenuStrip4 items set M_PTAB_SEL2 to 92.
            ReDim Me.btnTRIKEY(16 - 1)
            Me.btnTRIKEY(0) = Me.btnTRIKEY01
            Me.btnTRIKEY(1) = Me.btnTRIKEY02
            Me.btnTRIKEY(2) = Me.btnTRIKEY03
            Me.btnTRIKEY(3) = Me.btnTRIKEY04
            Me.btnTRIKEY(4) = Me.btnTRIKEY05

            Me.btnTRIKEY(5) = Me.btnTRIKEY06
            Me.btnTRIKEY(6) = Me.btnTRIKEY07
            Me.btnTRIKEY(7) = Me.btnTRIKEY08
            Me.btnTRIKEY(8) = Me.btnTRIKEY09
            Me.btnTRIKEY(9) = Me.btnTRIKEY10

            Me.btnTRIKEY(10) = Me.btnTRIKEY11
            Me.btnTRIKEY(11) = Me.btnTRIKEY12
            Me.btnTRIKEY(12) = Me.btnTRIKEY13
            Me.btnTRIKEY(13) = Me.btnTRIKEY14
            Me.btnTRIKEY(14) = Me.btnTRIKEY15
            Me.btnTRIKEY(15) = Me.btnTRIKEY16

            For i As Integer = 0 To 15
                Me.btnTRIKEY(i).ContextMenuStrip = Me.ContextMenuStrip4
                AddHandler Me.btnTRIKEY(i).MouseDown, AddressOf btnTRIKEY_MouseDown
            Next


        Catch ex As Exception
            ' A failure stops the remaining assignments. Arrays filled before it stay in place,
            ' and the error is only reported.
            ERROR_MESSAGE(Me.Name, "HAIRETSU_SETTEI", ex.Message)
        End Try

    End Sub

    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click

        Me.Close()

    End Sub

    Private Sub PRETAB_KEY_SET()

        ' Tab i reads system record 150 + i, so tabs 0 to 4 use records 150 to 154. PARA1 is the
        ' caption and PARA2 an "R,G,B" string.
        For i As Integer = 0 To 4
            Dim KSEL As Integer = i + 150
            Me.lblTABKEY(i).Text = M_SYSF_TB(KSEL).PARA1
            If M_SYSF_TB(KSEL).PARA2 <> "" Then
                ' RGB packs the parts as R + G*256 + B*65536, and FromOle turns that integer back
                ' into a color; "0,128,255" gives 0 + 32768 + 16711680 = 16744448. There is no Try
                ' here, so a PARA2 with fewer than three parts or a non-numeric part throws to the
                ' caller.
                Dim myColor() As String = M_SYSF_TB(KSEL).PARA2.Split(",")
                Me.lblTABKEY(i).BackColor = Drawing.ColorTranslator.FromOle(RGB(CInt(myColor(0)), CInt(myColor(1)), CInt(myColor(2))))
            End If
        Next


    End Sub

    Private Sub PRESET_KEY_SET()
        Try
            ' M_PTAB_SEL is 1-based, so index i is the selected tab when i = M_PTAB_SEL - 1. The
            ' selected tab turns white and lblTABLINE moves to its Top, while the others go light
            ' gray. A value outside 1 to 5 leaves every tab gray, and these colors replace any set
            ' by PRETAB_KEY_SET.
            For i As Integer = 0 To 4
                If i = M_PTAB_SEL - 1 Then
                    Me.lblTABKEY(i).BackColor = Color.White
                    Me.lblTABLINE.Top = Me.lblTABKEY(i).Top
                Else
                    Me.lblTABKEY(i).BackColor = Color.LightGray
                End If
            Next
            ' Each SHOKEY_SET call has its own Try, so a bad record on one key is reported and the
            ' loop still paints the rest.
            For i As Integer = 0 To 29
                SHOKEY_SET(i)
            Next i
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "PRESET_KEY_SET", ex.Message)
        End Try
    End Sub


    Private Sub SHOKEY_SET(ByVal i As Integer)
        Try
            ' Row M_PTAB_SEL - 1 of M_PSET_TB holds the selected tab's 30 keys. D0060 is the
            ' caption, and D0070 and D0080 are the back and fore colors as "R,G,B" strings, with
            ' empty meaning white on black.
            Me.btnSHOKEY(i).Text = M_PSET_TB(M_PTAB_SEL - 1, i).D0060

            If M_PSET_TB(M_PTAB_SEL - 1, i).D0070 = "" Then
                Me.btnSHOKEY(i).BackColor = Color.White
            Else
                Dim a() As String = M_PSET_TB(M_PTAB_SEL - 1, i).D0070.Split(",")
                Me.btnSHOKEY(i).BackColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

            If M_PSET_TB(M_PTAB_SEL - 1, i).D0080 = "" Then
                Me.btnSHOKEY(i).ForeColor = Color.Black
            Else
                Dim a() As String = M_PSET_TB(M_PTAB_SEL - 1, i).D0080.Split(",")
                Me.btnSHOKEY(i).ForeColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

            ' Mirroring the key's colors makes each price label read as part of its key.
            Me.lblTANKA(i).BackColor = Me.btnSHOKEY(i).BackColor
            Me.lblTANKA(i).ForeColor = Me.btnSHOKEY(i).ForeColor

            ' The label is reset to blank, borderless and centred before the Select. This way,
            ' switching tabs never leaves the previous tab's price or border behind.
            Me.btnSHOKEY(i).Enabled = True
            Me.lblTANKA(i).BorderStyle = BorderStyle.None
            Me.lblTANKA(i).Text = ""
            Me.lblTANKA(i).TextAlign = ContentAlignment.MiddleCenter
            ' D0040 "1" shows TANKA as currency in the current culture's format, right-aligned
            ' with a border, and "2" shows a fixed marker text. Any other value leaves the label
            ' blank.
            Select Case M_PSET_TB(M_PTAB_SEL - 1, i).D0040
                Case "1"
                    Me.lblTANKA(i).Text = M_PSET_TB(M_PTAB_SEL - 1, i).TANKA.ToString("C")
                    Me.lblTANKA(i).BorderStyle = BorderStyle.FixedSingle
                    Me.lblTANKA(i).TextAlign = ContentAlignment.MiddleRight
                Case "2"
                    Me.lblTANKA(i).Text = "◆部門◆"
            End Select

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "PRESET_KEY_SET", ex.Message)
        End Try
    End Sub

    Private Sub TANPIN_NEBIKI_KEY_SET()
        Try
            ' The Short loop variable widens to the Integer parameter. Indices 0 to 3 match the
            ' four btnTABNEB buttons and rows of M_PSET90_TB.
            For i As Short = 0 To 3
                Call TNEBKEY_SET(i)
            Next
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "TANPIN_NEBIKI_KEY_SET", ex.Message)
        End Try
    End Sub

    Private Sub TNEBKEY_SET(ByVal i As Integer)
        Try
            ' The caption and color rules match SHOKEY_SET: D0060 is the text, and D0070 and D0080
            ' are "R,G,B" strings, with empty giving a white background and black text.
            Me.btnTABNEB(i).Text = M_PSET90_TB(i).D0060

            If M_PSET90_TB(i).D0070 = "" Then
                Me.btnTABNEB(i).BackColor = Color.White
            Else
                Dim a() As String = M_PSET90_TB(i).D0070.Split(",")
                Me.btnTABNEB(i).BackColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

            If M_PSET90_TB(i).D0080 = "" Then
                Me.btnTABNEB(i).ForeColor = Color.Black
            Else
                Dim a() As String = M_PSET90_TB(i).D0080.Split(",")
                Me.btnTABNEB(i).ForeColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "TNEBKEY_SET", ex.Message)
        End Try
    End Sub

    Private Sub SYOKEI_NEBIKI_KEY_SET()
        Try
            ' Rows 0 to 4 of M_PSET91_TB go to the five btnNEBKEY buttons with the same caption
            ' and color rules.
            For i As Short = 0 To 4
                Call SNEBKEY_SET(i)
            Next
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "SYOKEI_NEBIKI_KEY_SET", ex.Message)
        End Try
    End Sub

    Private Sub SNEBKEY_SET(ByVal i As Integer)
        Try
            Me.btnNEBKEY(i).Text = M_PSET91_TB(i).D0060

            If M_PSET91_TB(i).D0070 = "" Then
                Me.btnNEBKEY(i).BackColor = Color.White
            Else
                Dim a() As String = M_PSET91_TB(i).D0070.Split(",")
                Me.btnNEBKEY(i).BackColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

            If M_PSET91_TB(i).D0080 = "" Then
                Me.btnNEBKEY(i).ForeColor = Color.Black
            Else
                Dim a() As String = M_PSET91_TB(i).D0080.Split(",")
                Me.btnNEBKEY(i).ForeColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "SNEBKEY_SET", ex.Message)
        End Try
    End Sub

    Private Sub TORIHIKI_KEY_SET()
        Try
            For i As Integer = 0 To 15
                ' A key whose D0050 is "8" is painted only when system record 221 has PARA1 "1".
                ' Otherwise its text is cleared and its background set white, while its fore color
                ' is left as it was. Every other key is always painted.
                If M_PSET92_TB(i).D0050 = "8" Then
                    If M_SYSF_TB(221).PARA1 = "1" Then
                        Call TRIKEY_SET(i)
                    Else
                        Me.btnTRIKEY(i).Text = ""
                        Me.btnTRIKEY(i).BackColor = Color.White
                    End If
                Else
                    Call TRIKEY_SET(i)
                End If
            Next
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "TORIHIKI_LIST_SET", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 取引別プリセットキー設定
    ''' </summary>
    Private Sub TRIKEY_SET(ByVal i As Integer)
        Try
            ' Row i of M_PSET92_TB is applied with the same rules as the other *_SET routines. If
            ' a color string fails to parse, the button keeps whatever was set before the failure,
            ' and the error is reported.
            Me.btnTRIKEY(i).Text = M_PSET92_TB(i).D0060

            If M_PSET92_TB(i).D0070 = "" Then
                Me.btnTRIKEY(i).BackColor = Color.White
            Else
                Dim a() As String = M_PSET92_TB(i).D0070.Split(",")
                Me.btnTRIKEY(i).BackColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If

            If M_PSET92_TB(i).D0080 = "" Then
                Me.btnTRIKEY(i).ForeColor = Color.Black
            Else
                Dim a() As String = M_PSET92_TB(i).D0080.Split(",")
                Me.btnTRIKEY(i).ForeColor = Drawing.ColorTranslator.FromOle(RGB(CInt(a(0)), CInt(a(1)), CInt(a(2))))
            End If
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "TRIKEY_SET", ex.Message)

        End Try
    End Sub

    Private Sub lblTABKEY_Click(sender As Object, e As MouseEventArgs)
        Dim KEYNO As Short

        ' The selection frame is hidden first, so a previously framed key is no longer marked once
        ' the tab changes.
        Call PSET_BUTTON_SELECT("")
        For KEYNO = 0 To 4
            ' Equals on controls compares references, so this finds the label that raised the
            ' event.
            If Me.lblTABKEY(KEYNO).Equals(sender) Then
                ' The formula counts seven tabs per page. On page 1 the third label (KEYNO 2)
                ' gives 0 + 2 + 1 = 3, and on page 2 it gives 7 + 2 + 1 = 10. PRESET_KEY_SET then
                ' uses this value minus one as the row of M_PSET_TB.
                M_PTAB_SEL = CShort(((M_PTAB_PAGE - 1) * 7) + KEYNO + 1)
                Call PRESET_KEY_SET()
                SEL_TABNO = KEYNO
                Me.lblTABNAME.Text = "TAB" & (SEL_TABNO + 1)
                ' The name box loads from the same record (150 + tab) that PRETAB_KEY_SET uses for
                ' the tab caption, and pnlTABUPD is shown so the name can be edited.
                Me.txtTABNAME.Text = M_SYSF_TB(SEL_TABNO + 150).PARA1
                Me.pnlTABUPD.Visible = True

                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' 選択されたボタンに枠を付ける
    ''' </summary>
    Private Sub PSET_BUTTON_SELECT(ByVal wKUBUN As String, Optional ByVal wTOP As Integer = 0, Optional ByVal wLEFT As Integer = 0,
                                   Optional ByVal wHEIGHT As Integer = 0, Optional ByVal wWIDTH As Integer = 0)
        ' "R" draws a frame from four labels around the given rectangle. Two labels go at its
        ' top-left corner, one on the bottom edge and one on the right edge, the last two pulled
        ' in by 3. For top 100, left 50, height 60 and width 80, lblWAKU3 goes to top 157 and
        ' lblWAKU4 to left 127. Only positions change, and the labels keep their own sizes.
        If wKUBUN = "R" Then
            Me.lblWAKU1.Visible = True
            Me.lblWAKU2.Visible = True
            Me.lblWAKU3.Visible = True
            Me.lblWAKU4.Visible = True

            Me.lblWAKU1.Top = wTOP
            Me.lblWAKU1.Left = wLEFT

            Me.lblWAKU2.Top = wTOP
            Me.lblWAKU2.Left = wLEFT

            Me.lblWAKU3.Top = wTOP + wHEIGHT - 3
            Me.lblWAKU3.Left = wLEFT

            Me.lblWAKU4.Top = wTOP
            Me.lblWAKU4.Left = wLEFT + wWIDTH - 3
        ElseIf wKUBUN = "L" Then
            Me.lblWAKU1.Visible = False
            Me.lblWAKU2.Visible = False
            Me.lblWAKU3.Visible = False
            Me.lblWAKU4.Visible = False
        Else
            Me.lblWAKU1.Visible = False
            Me.lblWAKU2.Visible = False
            Me.lblWAKU3.Visible = False
            Me.lblWAKU4.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' プリセットキー右クリック
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip1_1.Click
        ' The click only records which item was chosen (1 to 3 here) and which table group it
        ' targets, here the current preset tab, then starts timPSET_MENU. No other work happens in
        ' the handler itself.
        PKEY_MENU_NO = 1
        M_PTAB_SEL2 = M_PTAB_SEL
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip1_2.Click
        PKEY_MENU_NO = 2
        M_PTAB_SEL2 = M_PTAB_SEL
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip1_3.Click
        PKEY_MENU_NO = 3
        M_PTAB_SEL2 = M_PTAB_SEL
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip2_1.Click
        PKEY_MENU_NO = 4
        ' The value 90 marks the M_PSET90_TB group behind btnTABNEB, in place of a preset tab
        ' number.
        M_PTAB_SEL2 = 90
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip2_2.Click
        PKEY_MENU_NO = 5
        M_PTAB_SEL2 = 90
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip3_1.Click
        PKEY_MENU_NO = 6
        ' The value 91 marks the M_PSET91_TB group behind btnNEBKEY.
        M_PTAB_SEL2 = 91
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip3_2.Click
        PKEY_MENU_NO = 7
        M_PTAB_SEL2 = 91
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip4_1.Click
        PKEY_MENU_NO = 8
        ' The value 92 marks the M_PSET92_TB group behind btnTRIKEY.
        M_PTAB_SEL2 = 92
        timPSET_MENU.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ContextMenuStrip4_2.Click
        PKEY_MENU_NO = 9
        M_PTAB_SEL2 = 92
        timPSET_MENU.Enabled = True
    End Sub


End Class
