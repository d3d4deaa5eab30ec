' Edits, twenty rows per page, a category-dependent table of records held in DSP_DATA_TB, through
' parallel arrays of controls: label columns A and B and editable text columns C to F. Each row's
' text boxes share one handler per column and event, which finds the row by scanning its array for
' the sender and maps it to the absolute record (NOW_PAGE - 1) * 20 + row. Every edit is written
' straight back into fields D0030 to D0060 of that record, and the box turns LightSalmon whenever
' its value differs from what the selected category (SEL_MODE) expects there. Switching category
' in cmbKUBUN or closing the form first calls SAVE_DATA for the current category, and closing also
' calls SIWAKE_UPLORD when SYS_MSTUPD_FLG is True. HAIRETSU_SETTEI must run before DISP_DATA or
' any handler, since all of them index the control arrays.
Partial Public Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up shared state, control arrays, the category list and master lookups, then shows page
    ''' 1 of the data.
    ''' </summary>
    Private Sub frm78SIWAKE_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form is rescaled against frm00MAIN only when the global scale factor is not 1.
        If SYS_BAI_RITSU <> 1 Then
            resizeForm(frm00MAIN, Me, Me.Height, Me.Width)
        End If

        TraceOut("【" & Me.Name & "】開始", 0)
        ' The previous form name is kept before it is overwritten, so that ME_FormClosing can put
        ' it back.
        SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name
        ' Each opening starts with the flag cleared; btnCLOSE_Click uploads only if it has become
        ' True since then.
        SYS_MSTUPD_FLG = False

        ' Must come before DISP_DATA, because filling the rows sets Text on these text boxes,
        ' which raises the TextChanged handlers that index the arrays.
        HAIRETSU_SETTEI()

        ' These item texts are the same strings that SEL_MODE is compared against in the
        ' TextChanged handlers. Adding items does not change the selection, so
        ' SelectedIndexChanged does not fire during Load.
        cmbKUBUN.Items.Clear()
        cmbKUBUN.Items.Add("売上")
        cmbKUBUN.Items.Add("支払")
        cmbKUBUN.Items.Add("入金")
        cmbKUBUN.Items.Add("出金")
        cmbKUBUN.Items.Add("現金在高")

        M_TORI_GETALL()
        M_BUMN_GETALL("")

        ' The paging is reset so that the row formula in the handlers starts at page 1, which
        ' covers records 0 to 19.
        MAX_PAGE = 1
        NOW_PAGE = 1
        DSP_DATA_CNT = 0

        DISP_DATA()

        lblERRMSG.Text = ""

    End Sub
    ''' <summary>
    ''' Restores the form name saved in Load, so the global again names the form that was active
    ''' before this one.
    ''' </summary>
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2

    End Sub
    ''' <summary>
    ''' Builds the arrays that map row index 0 to 19 to the designer controls, then wires the shared
    ''' keyboard and text handlers to every text box.
    ''' </summary>
    Private Sub HAIRETSU_SETTEI()
        Try
            ' ReDim with an upper bound of 20 creates 21 slots, 0 to 20. Slot 20 is left Nothing,
            ' and every loop over the arrays stops at 19.
            ReDim lblFLD_A(20)
            lblFLD_A(0) = lblFLD_A01
            lblFLD_A(1) = lblFLD_A02
            lblFLD_A(2) = lblFLD_A03
            lblFLD_A(3) = lblFLD_A04
            lblFLD_A(4) = lblFLD_A05
            lblFLD_A(5) = lblFLD_A06
            lblFLD_A(6) = lblFLD_A07
            lblFLD_A(7) = lblFLD_A08
            lblFLD_A(8) = lblFLD_A09
            lblFLD_A(9) = lblFLD_A10
            lblFLD_A(10) = lblFLD_A11
            lblFLD_A(11) = lblFLD_A12
            lblFLD_A(12) = lblFLD_A13
            lblFLD_A(13) = lblFLD_A14
            lblFLD_A(14) = lblFLD_A15
            lblFLD_A(15) = lblFLD_A16
            lblFLD_A(16) = lblFLD_A17
            lblFLD_A(17) = lblFLD_A18
            lblFLD_A(18) = lblFLD_A19
            lblFLD_A(19) = lblFLD_A20


            ReDim lblFLD_B(20)
            lblFLD_B(0) = lblFLD_B01
            lblFLD_B(1) = lblFLD_B02
            lblFLD_B(2) = lblFLD_B03
            lblFLD_B(3) = lblFLD_B04
            lblFLD_B(4) = lblFLD_B05
            lblFLD_B(5) = lblFLD_B06
            lblFLD_B(6) = lblFLD_B07
            lblFLD_B(7) = lblFLD_B08
            lblFLD_B(8) = lblFLD_B09
            lblFLD_B(9) = lblFLD_B10
            lblFLD_B(10) = lblFLD_B11
            lblFLD_B(11) = lblFLD_B12
            lblFLD_B(12) = lblFLD_B13
            lblFLD_B(13) = lblFLD_B14
            lblFLD_B(14) = lblFLD_B15
            lblFLD_B(15) = lblFLD_B16
            lblFLD_B(16) = lblFLD_B17
            lblFLD_B(17) = lblFLD_B18
            lblFLD_B(18) = lblFLD_B19
            lblFLD_B(19) = lblFLD_B20


            ReDim txtFLD_C(20)
            txtFLD_C(0) = txtFLD_C01
            txtFLD_C(1) = txtFLD_C02
            txtFLD_C(2) = txtFLD_C03
            txtFLD_C(3) = txtFLD_C04
            txtFLD_C(4) = txtFLD_C05
            txtFLD_C(5) = txtFLD_C06
            txtFLD_C(6) = txtFLD_C07
            txtFLD_C(7) = txtFLD_C08
            txtFLD_C(8) = txtFLD_C09
            txtFLD_C(9) = txtFLD_C10
            txtFLD_C(10) = txtFLD_C11
            txtFLD_C(11) = txtFLD_C12
            txtFLD_C(12) = txtFLD_C13
            txtFLD_C(13) = txtFLD_C14
            txtFLD_C(14) = txtFLD_C15
            txtFLD_C(15) = txtFLD_C16
            txtFLD_C(16) = txtFLD_C17
            txtFLD_C(17) = txtFLD_C18
            txtFLD_C(18) = txtFLD_C19
            txtFLD_C(19) = txtFLD_C20


            ReDim txtFLD_D(20)
            txtFLD_D(0) = txtFLD_D01
            txtFLD_D(1) = txtFLD_D02
            txtFLD_D(2) = txtFLD_D03
            txtFLD_D(3) = txtFLD_D04
            txtFLD_D(4) = txtFLD_D05
            txtFLD_D(5) = txtFLD_D06
            txtFLD_D(6) = txtFLD_D07
            txtFLD_D(7) = txtFLD_D08
            txtFLD_D(8) = txtFLD_D09
            txtFLD_D(9) = txtFLD_D10
            txtFLD_D(10) = txtFLD_D11
            txtFLD_D(11) = txtFLD_D12
            txtFLD_D(12) = txtFLD_D13
            txtFLD_D(13) = txtFLD_D14
            txtFLD_D(14) = txtFLD_D15
            txtFLD_D(15) = txtFLD_D16
            txtFLD_D(16) = txtFLD_D17
            txtFLD_D(17) = txtFLD_D18
            txtFLD_D(18) = txtFLD_D19
            txtFLD_D(19) = txtFLD_D20


            ReDim txtFLD_E(20)
            txtFLD_E(0) = txtFLD_E01
            txtFLD_E(1) = txtFLD_E02
            txtFLD_E(2) = txtFLD_E03
            txtFLD_E(3) = txtFLD_E04
            txtFLD_E(4) = txtFLD_E05
            txtFLD_E(5) = txtFLD_E06
            txtFLD_E(6) = txtFLD_E07
            txtFLD_E(7) = txtFLD_E08
            txtFLD_E(8) = txtFLD_E09
            txtFLD_E(9) = txtFLD_E10
            txtFLD_E(10) = txtFLD_E11
            txtFLD_E(11) = txtFLD_E12
            txtFLD_E(12) = txtFLD_E13
            txtFLD_E(13) = txtFLD_E14
            txtFLD_E(14) = txtFLD_E15
            txtFLD_E(15) = txtFLD_E16
            txtFLD_E(16) = txtFLD_E17
            txtFLD_E(17) = txtFLD_E18
            txtFLD_E(18) = txtFLD_E19
            txtFLD_E(19) = txtFLD_E20


            ReDim txtFLD_F(20)
            txtFLD_F(0) = txtFLD_F01
            txtFLD_F(1) = txtFLD_F02
            txtFLD_F(2) = txtFLD_F03
            txtFLD_F(3) = txtFLD_F04
            txtFLD_F(4) = txtFLD_F05
            txtFLD_F(5) = txtFLD_F06
            txtFLD_F(6) = txtFLD_F07
            txtFLD_F(7) = txtFLD_F08
            txtFLD_F(8) = txtFLD_F09
            txtFLD_F(9) = txtFLD_F10
            txtFLD_F(10) = txtFLD_F11
            txtFLD_F(11) = txtFLD_F12
            txtFLD_F(12) = txtFLD_F13
            txtFLD_F(13) = txtFLD_F14
            txtFLD_F(14) = txtFLD_F15
            txtFLD_F(15) = txtFLD_F16
            txtFLD_F(16) = txtFLD_F17
            txtFLD_F(17) = txtFLD_F18
            txtFLD_F(18) = txtFLD_F19
            txtFLD_F(19) = txtFLD_F20

            ' Handlers are attached with AddHandler at run time, so calling this method a second
            ' time would attach each handler twice and run it twice per event. Any exception
            ' raised during this setup is caught and ignored, and loading continues.
            For I As Integer = 0 To 19
                AddHandler txtFLD_C(I).KeyPress, AddressOf txtFLD_C_KeyPress
                AddHandler txtFLD_D(I).KeyPress, AddressOf txtFLD_D_KeyPress
                AddHandler txtFLD_E(I).KeyPress, AddressOf txtFLD_E_KeyPress
                AddHandler txtFLD_F(I).KeyPress, AddressOf txtFLD_F_KeyPress

                AddHandler txtFLD_C(I).KeyDown, AddressOf txtFLD_C_KeyDown
                AddHandler txtFLD_D(I).KeyDown, AddressOf txtFLD_D_KeyDown
                AddHandler txtFLD_E(I).KeyDown, AddressOf txtFLD_E_KeyDown
                AddHandler txtFLD_F(I).KeyDown, AddressOf txtFLD_F_KeyDown

                AddHandler txtFLD_C(I).TextChanged, AddressOf txtFLD_C_TextChanged
                AddHandler txtFLD_D(I).TextChanged, AddressOf txtFLD_D_TextChanged
                AddHandler txtFLD_E(I).TextChanged, AddressOf txtFLD_E_TextChanged
                AddHandler txtFLD_F(I).TextChanged, AddressOf txtFLD_F_TextChanged

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closing saves and uploads before the form goes away.
    ''' </summary>
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        ' An empty SEL_MODE means no category has been chosen yet, so there is nothing to save.
        If SEL_MODE <> "" Then
            SAVE_DATA()
        End If
        ' The flag is checked after SAVE_DATA has run, so a value it sets during the save is seen
        ' here.
        If SYS_MSTUPD_FLG = True Then
            SIWAKE_UPLORD()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter moves focus along a row, from C to D, then E, then F.
    ''' </summary>
    Private Sub txtFLD_C_KeyPress(sender As Object, e As KeyPressEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_C(I).Equals(sender) Then
                ' Setting Handled keeps the Enter character from being processed by the text box.
                If e.KeyChar = ChrW(Keys.Return) Then
                    e.Handled = True
                    txtFLD_D(I).Focus()
                End If
            End If
        Next
    End Sub
    Private Sub txtFLD_D_KeyPress(sender As Object, e As KeyPressEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_D(I).Equals(sender) Then
                If e.KeyChar = ChrW(Keys.Return) Then
                    e.Handled = True
                    txtFLD_E(I).Focus()
                End If
            End If
        Next
    End Sub
    Private Sub txtFLD_E_KeyPress(sender As Object, e As KeyPressEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_E(I).Equals(sender) Then
                If e.KeyChar = ChrW(Keys.Return) Then
                    e.Handled = True
                    txtFLD_F(I).Focus()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' From column F, Enter wraps to column C of the next row.
    ''' </summary>
    Private Sub txtFLD_F_KeyPress(sender As Object, e As KeyPressEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_F(I).Equals(sender) Then
                If e.KeyChar = ChrW(Keys.Return) Then
                    e.Handled = True
                    ' On row 19, or when the next row is hidden because the page has fewer
                    ' records, focus stays where it is.
                    If I < 19 AndAlso txtFLD_C(I + 1).Visible = True Then
                        txtFLD_C(I + 1).Focus()
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Up and Down move focus within the column. KeyData includes modifier keys, so Shift+Up or
    ''' Ctrl+Down match neither case and are ignored.
    ''' </summary>
    Private Sub txtFLD_C_KeyDown(sender As Object, e As KeyEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_C(I).Equals(sender) Then
                Select Case e.KeyData
                    Case Keys.Up
                        ' Row 0 has no row above it, so Up does nothing there. No visibility check
                        ' is made when moving up.
                        If I > 0 Then
                            txtFLD_C(I - 1).Focus()
                        End If
                    Case Keys.Down
                        ' Down stops at row 19, or at the first hidden row.
                        If I < 19 AndAlso txtFLD_C(I + 1).Visible = True Then
                            txtFLD_C(I + 1).Focus()
                        End If

                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same column navigation as in column C, applied to column D.
    ''' </summary>
    Private Sub txtFLD_D_KeyDown(sender As Object, e As KeyEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_D(I).Equals(sender) Then
                Select Case e.KeyData
                    Case Keys.Up
                        If I > 0 Then
                            txtFLD_D(I - 1).Focus()
                        End If
                    Case Keys.Down
                        If I < 19 AndAlso txtFLD_D(I + 1).Visible = True Then
                            txtFLD_D(I + 1).Focus()
                        End If

                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same column navigation as in column C, applied to column E.
    ''' </summary>
    Private Sub txtFLD_E_KeyDown(sender As Object, e As KeyEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_E(I).Equals(sender) Then
                Select Case e.KeyData
                    Case Keys.Up
                        If I > 0 Then
                            txtFLD_E(I - 1).Focus()
                        End If
                    Case Keys.Down
                        If I < 19 AndAlso txtFLD_E(I + 1).Visible = True Then
                            txtFLD_E(I + 1).Focus()
                        End If

                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same column navigation as in column C, applied to column F.
    ''' </summary>
    Private Sub txtFLD_F_KeyDown(sender As Object, e As KeyEventArgs)
        For I As Integer = 0 To 19
            If txtFLD_F(I).Equals(sender) Then
                Select Case e.KeyData
                    Case Keys.Up
                        If I > 0 Then
                            txtFLD_F(I - 1).Focus()
                        End If
                    Case Keys.Down
                        If I < 19 AndAlso txtFLD_F(I + 1).Visible = True Then
                            txtFLD_F(I + 1).Focus()
                        End If

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs both for typing and for programmatic Text assignments made while rows are filled, so
    ''' the colors are recomputed every time a page is shown.
    ''' </summary>
    Private Sub txtFLD_C_TextChanged(sender As Object, e As EventArgs)
        Dim trow As Integer = 0

        For i As Integer = 0 To 19
            If txtFLD_C(i).Equals(sender) Then
                ' Converts the on-screen row to an absolute record index, for example page 2, row
                ' 3 gives (2 - 1) * 20 + 3 = 23. DSP_DATA_TB must therefore hold at least NOW_PAGE
                ' * 20 entries.
                trow = (NOW_PAGE - 1) * 20 + i

                DSP_DATA_TB(trow).D0030 = txtFLD_C(i).Text

                ' Column C is expected to be empty, so any text marks the cell as changed.
                If DSP_DATA_TB(trow).D0030 = "" Then
                    txtFLD_C(i).BackColor = Color.White
                Else
                    txtFLD_C(i).BackColor = Color.LightSalmon
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Column D is compared with a default that depends on the category.
    ''' </summary>
    Private Sub txtFLD_D_TextChanged(sender As Object, e As EventArgs)
        Dim trow As Integer = 0

        For i As Integer = 0 To 19
            If txtFLD_D(i).Equals(sender) Then
                trow = (NOW_PAGE - 1) * 20 + i

                DSP_DATA_TB(trow).D0040 = txtFLD_D(i).Text

                Select Case SEL_MODE
                    Case "売上"
                        ' For this category every row expects the literal category text in column
                        ' D.
                        If DSP_DATA_TB(trow).D0040 = "売上" Then
                            txtFLD_D(i).BackColor = Color.White
                        Else
                            txtFLD_D(i).BackColor = Color.LightSalmon
                        End If
                    Case "現金在高"
                        ' trow is the absolute record index, so these cases can match only rows on
                        ' page 1. In this category, every other row keeps whatever BackColor it
                        ' already had.
                        Select Case trow
                            Case 0
                                If DSP_DATA_TB(trow).D0040 = "小口現金" Then
                                    txtFLD_D(i).BackColor = Color.White
                                Else
                                    txtFLD_D(i).BackColor = Color.LightSalmon
                                End If
                            Case 6
                                If DSP_DATA_TB(trow).D0040 = "現金過不足" Then
                                    txtFLD_D(i).BackColor = Color.White
                                Else
                                    txtFLD_D(i).BackColor = Color.LightSalmon
                                End If
                            Case 7
                                If DSP_DATA_TB(trow).D0040 = "普通預金" Then
                                    txtFLD_D(i).BackColor = Color.White
                                Else
                                    txtFLD_D(i).BackColor = Color.LightSalmon
                                End If
                            Case 8
                                If DSP_DATA_TB(trow).D0040 = "小口現金" Then
                                    txtFLD_D(i).BackColor = Color.White
                                Else
                                    txtFLD_D(i).BackColor = Color.LightSalmon
                                End If
                        End Select

                    Case Else
                        ' In the other categories, column D is expected to match the record's
                        ' D0020 value.
                        If DSP_DATA_TB(trow).D0040 = DSP_DATA_TB(trow).D0020 Then
                            txtFLD_D(i).BackColor = Color.White
                        Else
                            txtFLD_D(i).BackColor = Color.LightSalmon
                        End If
                End Select

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the edit back into D0050 and tints the cell when it is not empty.
    ''' </summary>
    Private Sub txtFLD_E_TextChanged(sender As Object, e As EventArgs)
        Dim trow As Integer = 0

        For I As Integer = 0 To 19
            If txtFLD_E(I).Equals(sender) Then
                trow = (NOW_PAGE - 1) * 20 + I

                DSP_DATA_TB(trow).D0050 = txtFLD_E(I).Text

                ' E's default is empty in every category, as in DISP_DATA.
                Select Case SEL_MODE
                    Case "売上"
                        If DSP_DATA_TB(trow).D0050 <> "" Then
                            txtFLD_E(I).BackColor = Color.LightSalmon
                        Else
                            txtFLD_E(I).BackColor = Color.White
                        End If
                    Case Else
                        If DSP_DATA_TB(trow).D0050 = "" Then
                            txtFLD_E(I).BackColor = Color.White
                        Else
                            txtFLD_E(I).BackColor = Color.LightSalmon
                        End If
                End Select

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the edit back into D0060 and compares it with the category default.
    ''' </summary>
    Private Sub txtFLD_F_TextChanged(sender As Object, e As EventArgs)
        Dim trow As Integer = 0

        For I As Integer = 0 To 19
            If txtFLD_F(I).Equals(sender) Then
                trow = (NOW_PAGE - 1) * 20 + I

                DSP_DATA_TB(trow).D0060 = txtFLD_F(I).Text

                Select Case SEL_MODE
                    Case "売上"
                        ' For this category, F is expected to equal D0020, the same source the
                        ' other categories use for column D.
                        If DSP_DATA_TB(trow).D0060 = DSP_DATA_TB(trow).D0020 Then
                            txtFLD_F(I).BackColor = Color.White
                        Else
                            txtFLD_F(I).BackColor = Color.LightSalmon
                        End If
                    Case Else
                        ' Outside that category, F is expected to be empty.
                        If DSP_DATA_TB(trow).D0060 = "" Then
                            txtFLD_F(I).BackColor = Color.White
                        Else
                            txtFLD_F(I).BackColor = Color.LightSalmon
                        End If
                End Select

            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the outgoing category before loading the newly selected one.
    ''' </summary>
    Private Sub cmbKUBUN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKUBUN.SelectedIndexChanged
        ' SAVE_DATA must run before SET_DATA loads the new category, otherwise edits to the
        ' outgoing category would not be saved. The check skips the save on the first selection,
        ' when no category is loaded.
        If SEL_MODE <> "" Then
            SAVE_DATA()
        End If

        ' The reset button is shown only once a category has been chosen.
        btnRESET.Visible = True

        ' Loads the selected category, passing the combo text, which is one of the strings tested
        ' against SEL_MODE in the handlers.
        SET_DATA(cmbKUBUN.Text, "")

    End Sub

End Class
