''' <summary>
''' Scales a form or panel and every control nested in it to fit the primary screen's working area,
''' then places the form on screen or over a parent. setResizeMode must run first: it turns a
''' location mode and a resize mode into module-level X, Y and font ratios, plus a target position
''' and size, which resizeForm then reads. resizeForm and resizePanel both hand the work to
''' doResize, which walks the control tree recursively, scaling positions, sizes, ListView columns,
''' StatusStrip items and fonts. resizeForm marks a finished form in its Tag, so a second call on
''' the same form does nothing.
''' </summary>
Module mod22Resize

    ''' <summary>
    ''' Position and size requested by setResizeMode; the top and left are used only for location
    ''' mode SET, the width and height only for resize mode SET.
    ''' </summary>
    Dim pFormTop As Integer
    Dim pFormLeft As Integer
    Dim pFormWidth As Integer
    Dim pFormHeight As Integer

    ''' <summary>
    ''' Scale factors for width, height and font size; they stay at 1 until setResizeMode computes
    ''' them, and an unknown resize mode leaves the previous values in place.
    ''' </summary>
    Dim pRatioX As Single = 1
    Dim pRatioY As Single = 1
    Dim pRatioFont As Single = 1
    ''' <summary>
    ''' One of LEFT, CENTER or SET; setResizeMode falls back to LEFT for any other value.
    ''' </summary>
    Dim pLocationMode As String = "LEFT"

    ''' <summary>
    ''' Trimmed resize mode from the last setResizeMode call; resizeForm checks it for SET to center
    ''' within the requested size instead of the working area.
    ''' </summary>
    Public pResizeMode As String = "NONE"

    'フォームのリサイズ処理
    Sub Gamen_Resize(ByVal iFrm As Form)

        ' The design size is fixed at 1366 by 768, placed at 0,0; the location and resize modes
        ' and the SET height and width come from entry 7 of M_SYSF_TB, with PARA4 as height and
        ' PARA3 as width.
        setResizeMode(
            M_SYSF_TB(7).PARA1,   '場所変更
            M_SYSF_TB(7).PARA2,   '画面の大きさ
            768,                  '設定No1の時のフォームの高さ
            1366,                 '設定No1の時のフォームの幅
            0,                    '出力する開始位置の上位置
            0,                    '出力する開始位置の左位置
            M_SYSF_TB(7).PARA4,
            M_SYSF_TB(7).PARA3)

        ' Passing the design size makes the form's final size the design size times the ratios,
        ' whatever its current size; with no parent the form is placed on the screen.
        resizeForm(Nothing, iFrm, 768, 1366)
    End Sub

    '*******************************************************************************
    '* 機能    : フォーム・パネルなどのリサイズ処理 - 方針の設定
    '* 形式    : Sub setResizeMode(ByVal iLocationMode As String, ByVal iResizeMode As String, ByVal iOrgHeight As Integer, ByVal iOrgWidth As Integer, ByVal iSetTop As Integer, ByVal iSetLeft As Integer, ByVal iSetHeight As Integer, ByVal iSetWidth As Integer)
    '* 戻り値  :
    '* 引数    :
    '  (i) iLocationMode       CENTER: 表示位置が画面の中央、  LEFT: 表示位置が画面の左   SET: 表示位置か指定された場所(少なくとも一部が画面内であれば指定場所、そうでなければ画面中央)
    '  (i) iResizeMode         リサイズ方針(NONE: リサイズしない  AUTO1: 縦横のリサイズ率が異なる場合には小さい方に合わせる   AUTO2: 縦横のリサイズ率が異なる場合には大きい方に合わせる
    '                                       SET: 指定された大きさにリサイズする)
    '  (i) iOrgHeight          オリジナル(デザイン時)のフォーム・パネルなどの高さ(ピクセル単位)
    '  (i) iOrgWidth           オリジナル(デザイン時)のフォーム・パネルなどの幅(ピクセル単位)
    '  (i) iSetTop             LocationModeがSETの時に指定するトップ位置(ピクセル単位)
    '  (i) iSetLeft            LocationModeがSETの時に指定する左位置(ピクセル単位)
    '  (i) iSetHeight          ResizeModeがSETの時に指定する高さ(ピクセル単位)
    '  (i) iSetWidth           ResizeModeがSETの時に指定する幅(ピクセル単位)
    '* 機能説明    :
    '  フォーム・パネル・グループボックスなどのResizeの方針を指定する
    '* 備考  :
    '*-----------------------------------------------------------------------------*
    Public Sub setResizeMode(ByVal iLocationMode As String, ByVal iResizeMode As String,
                ByVal iOrgHeight As Integer, ByVal iOrgWidth As Integer,
                ByVal iSetTop As Integer, ByVal iSetLeft As Integer,
                ByVal iSetHeight As Integer, ByVal iSetWidth As Integer)
        Try
            Dim w_Rect As Rectangle

            ' AUTO1 and AUTO2 measure their ratios against the primary screen's working area,
            ' which excludes the taskbar.
            w_Rect = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea

            Select Case Trim(iLocationMode)

                Case "CENTER", "LEFT", "SET"

                    pLocationMode = Trim(iLocationMode)

                Case Else
                    pLocationMode = "LEFT"
            End Select

            pFormTop = iSetTop
            pFormLeft = iSetLeft
            ' Saved even when it matches no case below, so resizeForm sees the caller's value
            ' while the ratios stay as they were.
            pResizeMode = Trim(iResizeMode)

            Select Case Trim(iResizeMode)

                Case "NONE"

                    pRatioX = 1.0
                    pRatioY = 1.0
                    pRatioFont = 1.0

                Case "AUTO1"

                    ' Width and height scale independently and the font takes the smaller ratio;
                    ' e.g. a 1920 by 1040 working area with the 1366 by 768 design gives X about
                    ' 1.406, Y about 1.354 and font 1.354.
                    pRatioX = w_Rect.Width / iOrgWidth
                    pRatioY = w_Rect.Height / iOrgHeight
                    If pRatioX > pRatioY Then
                        pRatioFont = pRatioY
                    Else
                        pRatioFont = pRatioX
                    End If

                Case "AUTO2"

                    pRatioX = w_Rect.Width / iOrgWidth
                    pRatioY = w_Rect.Height / iOrgHeight
                    ' Both axes take the smaller ratio, keeping the proportions; with the numbers
                    ' above, X, Y and font all become about 1.354.
                    If pRatioX > pRatioY Then
                        pRatioX = pRatioY
                        pRatioFont = pRatioY
                    Else
                        pRatioY = pRatioX
                        pRatioFont = pRatioX
                    End If

                Case "SET"

                    ' The requested size is first clamped to the working area, then the ratios map
                    ' the design size onto it, with the font again taking the smaller one.
                    If w_Rect.Height < iSetHeight Then iSetHeight = w_Rect.Height
                    If w_Rect.Width < iSetWidth Then iSetWidth = w_Rect.Width

                    pRatioX = iSetWidth / iOrgWidth
                    pRatioY = iSetHeight / iOrgHeight
                    If pRatioX > pRatioY Then
                        pRatioFont = pRatioY
                    Else
                        pRatioFont = pRatioX
                    End If
                    ' Kept so resizeForm can center the form inside this size rather than inside
                    ' the working area.
                    pFormWidth = iSetWidth
                    pFormHeight = iSetHeight
                Case Else            'リサイズしない

            End Select

        Catch ex As Exception
            ERROR_MESSAGE("", "setResizeMode", ex.Message)
        End Try

    End Sub

    '*******************************************************************************
    '* 機能    : フォームをリサイズする
    '* 形式    : Sub resizeForm(ByVal iParentForm As Form, ByVal iFrm As Form, Optional ByVal iFormHeight As Integer = 0, Optional ByVal iFormWidth As Integer = 0)
    '* 戻り値  :
    '* 引数    :     (i) iParentForm       親フォーム  (省略されている場合は親フォーム無しとみなす)
    '               (i) iFrm      リサイズするフォーム
    '               (i) iFormHeight     フォームの高さ(省略された場合はフォームの現在の高さを使用、省略されていない場合はこの値をフォームの高さに設定する)
    '               (i) iFormWidth      フォームの幅(省略された場合はフォームの現在の幅を使用、省略されていない場合はこの値をフォームの幅に設定する)
    '* 機能説明  :
    '   フォームをリサイズする
    '   iFormHeight, iFormWidthにピクセル単位の値を指定すると、その値を指定された寸法として、Resizeする
    '* 備考  :   iParentFormがNothingの場合親フォーム無しとみなす
    '   iParentFormがNothing以外の場合、iFrmは親フォームの中央に移動する
    '*-----------------------------------------------------------------------------*
    Public Sub resizeForm(ByVal iParentForm As Form, ByVal iFrm As Form,
           Optional ByVal iFormHeight As Integer = 0, Optional ByVal iFormWidth As Integer = 0)
        Try
            ' The marker is set only after a run finishes without an outer exception, so repeated
            ' calls do not scale the same form twice.
            If iFrm.Tag = "済" Then Exit Sub
            ' Turning off WinForms auto-scaling keeps the framework from rescaling the form on top
            ' of the ratios applied here.
            iFrm.AutoScaleMode = AutoScaleMode.None

            ' doResize neither moves nor sizes the form itself, only its children; the form's size
            ' is set just below.
            doResize(True, iFrm, pRatioX, pRatioY, pRatioFont)
            Try
                If iFormHeight <> 0 Then
                    ' Truncation drops the fraction: 768 times 1.354 gives 1039.9, so the height
                    ' becomes 1039.
                    iFrm.Height = CInt(Math.Truncate(iFormHeight * pRatioY))
                Else
                    iFrm.Height = CInt(Math.Truncate(iFrm.Height * pRatioY))
                End If
                If iFormWidth <> 0 Then
                    iFrm.Width = CInt(Math.Truncate(iFormWidth * pRatioX))
                Else
                    iFrm.Width = CInt(Math.Truncate(iFrm.Width * pRatioX))
                End If
            Catch ex As Exception
                ERROR_MESSAGE("", "resizeForm フォームのHeight/Width設定", ex.Message)
            End Try

            Dim w_Rect As Rectangle
            w_Rect = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' Whatever the ratios produced, the form never exceeds the working area in either
            ' direction.
            If iFrm.Width > w_Rect.Width Then
                iFrm.Width = w_Rect.Width
            End If
            If iFrm.Height > w_Rect.Height Then
                iFrm.Height = w_Rect.Height
            End If

            ' Manual start position is needed, or Windows Forms would ignore the Left and Top set
            ' below when the form is shown.
            iFrm.StartPosition = FormStartPosition.Manual
            If iParentForm Is Nothing Then                     '親がいない

                ' For SET, centering uses the requested size as the box, starting at 0,0, instead
                ' of the working area.
                If pResizeMode = "SET" Then
                    w_Rect.Width = pFormWidth
                    w_Rect.Height = pFormHeight
                End If

                Select Case pLocationMode

                    Case "LEFT"                                 '縦に中央

                        iFrm.Left = 0
                        ' The division yields a Double that is converted back with rounding to
                        ' nearest, ties to even: (1040 - 1001) / 2 = 19.5 becomes 20.
                        iFrm.Top = (w_Rect.Height - iFrm.Height) / 2

                    Case "CENTER"                              '中央

                        iFrm.Left = (w_Rect.Width - iFrm.Width) / 2
                        iFrm.Top = (w_Rect.Height - iFrm.Height) / 2

                    Case "SET"                                 '指定位置

                        iFrm.Left = pFormLeft
                        iFrm.Top = pFormTop
                        ' If the requested position puts the form wholly outside the working area,
                        ' it falls back to centering.
                        If Not System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.IntersectsWith(iFrm.Bounds) Then
                            iFrm.Left = (w_Rect.Width - iFrm.Width) / 2
                            iFrm.Top = (w_Rect.Height - iFrm.Height) / 2
                        End If
                End Select

            Else                                              '親がある

                ' A child form is centered over its parent and clamped so its left and top edges
                ' stay at 0 or more; the right and bottom edges are not clamped.
                iFrm.Left = iParentForm.Left + (iParentForm.Width - iFrm.Width) / 2
                If iFrm.Left < 0 Then
                    iFrm.Left = 0
                End If
                iFrm.Top = iParentForm.Top + (iParentForm.Height - iFrm.Height) / 2
                If iFrm.Top < 0 Then
                    iFrm.Top = 0
                End If

            End If
            iFrm.Tag = "済"
        Catch ex As Exception
            ERROR_MESSAGE("", "resizeForm", ex.Message)
        End Try
    End Sub

    '*******************************************************************************
    '* 機能    : パネルをリサイズする
    '* 形式    : Sub resizePanel(ByVal iPanel As Panel, ByVal iNewHeight As Integer, ByVal iNewWidth As Integer)
    '* 戻り値  :
    '* 引数  :
    '  (i) iPanel        リサイズするパネル
    '  (i) iNewHeight        新しい高さ
    '  (i) iNewWidth     新しい幅
    '* 機能説明    :
    '*- 備考  :              *
    Public Sub resizePanel(ByVal iPanel As Panel, ByVal iNewHeight As Integer, ByVal iNewWidth As Integer)

        Try
            Dim w_RatioX As Single
            Dim w_RatioY As Single
            Dim w_RatioFont As Single

            ' Ratios map the panel's current size onto the new one; e.g. 400 by 200 resized to 600
            ' by 300 gives X, Y and font all 1.5.
            w_RatioX = iNewWidth / iPanel.Width
            w_RatioY = iNewHeight / iPanel.Height
            If w_RatioX > w_RatioY Then
                w_RatioFont = w_RatioY
            Else
                w_RatioFont = w_RatioX
            End If

            ' With top level set, the panel keeps its position, but its own size is still scaled
            ' because only forms are skipped for sizing; its own font is not changed.
            doResize(True, iPanel, w_RatioX, w_RatioY, w_RatioFont)
        Catch ex As Exception
            ERROR_MESSAGE("", "resizePanel", ex.Message)
        End Try
    End Sub

    '*******************************************************************************
    '* 機能： コントロールのリサイズを実行
    '* 形式   ： Private Sub doResize(ByVal iTopLevel As Boolean, ByVal iControl As Control, ByVal iRatioX As Single, ByVal iRatioY As Single, ByVal iRatioFont As Single)
    '* 戻り値 ：
    '* 引数   ：(i) iTopLevel は True: フォームもしくはパネルを指し、位置の変更を行わない
    '          (i) iControl     リサイズするコントロール
    '          (i) iRatioX      コントロール(フォームを含む)の幅率
    '          (i) iRatioY      コントロール(フォームを含む)の高さ率
    '          (i) iRatioFont   フォントサイズの率
    '* 機能説明: 配下にコントロールがある場合、Recursive呼び出しを行う
    '* 備考  :
    '*-----------------------------------------------------------------------------*
    Private Sub doResize(ByVal iTopLevel As Boolean, ByVal iControl As Control, ByVal iRatioX As Single, ByVal iRatioY As Single, ByVal iRatioFont As Single)
        Try

            ' Only nested controls are moved; positions scale from the container's origin, and Top
            ' is truncated.
            If iTopLevel = False Then

                Try

                    iControl.Top = CInt(Math.Truncate(iControl.Top * iRatioY))
                    'リサイズ後のLabel座標は切り上げる必要あり
                    If _
                        TypeOf iControl Is Label _
                        And iControl.Width <= 2 Then
                        ' Labels at most 2 pixels wide, used as thin lines, round Left up instead
                        ' of down; their width is left unscaled below.
                        iControl.Left = CInt(Math.Ceiling(iControl.Left * iRatioX))
                    Else
                        iControl.Left = CInt(Math.Truncate(iControl.Left * iRatioX))
                    End If

                Catch ex As Exception
                    ERROR_MESSAGE("", "doResize Top/Left設定", ex.Message)
                End Try
            End If
            If TypeOf iControl Is PictureBox Then
                Try
                    Dim w_Pctr As PictureBox
                    w_Pctr = iControl
                    ' Stretching makes the image follow the box's new size.
                    w_Pctr.SizeMode = PictureBoxSizeMode.StretchImage

                Catch ex As Exception
                    ERROR_MESSAGE("", "doResize PictureBox.SizeMode設定", ex.Message)
                End Try
            End If
            ' Forms are sized by resizeForm, so here only other controls get new sizes.
            If Not TypeOf iControl Is Form Then
                If TypeOf iControl Is StatusStrip Then
                    Try
                        ' The minimum size left by an earlier pass is cleared first, or it could
                        ' block shrinking; it is set again to the new size further down.
                        iControl.MinimumSize = New System.Drawing.Size(0, 0)
                    Catch ex As Exception
                        ERROR_MESSAGE("", "doResize StatusStrip.MinimumSize設定解除", ex.Message)
                    End Try
                End If
                Try

                    ' Labels no more than 2 pixels tall or wide keep that dimension, so thin line
                    ' labels stay thin; other sizes round up, e.g. a height of 23 at 1.354 gives
                    ' 31.14 and becomes 32.
                    If _
                        TypeOf iControl Is Label _
                        And iControl.Height <= 2 Then
                    Else
                        iControl.Height = CInt(Math.Ceiling(iControl.Height * iRatioY))
                    End If

                    If _
                        TypeOf iControl Is Label _
                        And iControl.Width <= 2 Then
                    Else
                        iControl.Width = CInt(Math.Ceiling(iControl.Width * iRatioX))
                    End If
                Catch ex As Exception
                    ERROR_MESSAGE("", "doResize Height/Width設定", ex.Message)
                End Try
            End If
            If TypeOf iControl Is ListView Then
                Try
                    'ListViewの場合、ヘッダーごとの幅を指定する必要あり
                    Dim w_Lv As ListView
                    Dim w_Ctr As Integer

                    w_Lv = iControl
                    ' Column widths do not follow the control's width, so each one is scaled by X
                    ' and rounded up.
                    For w_Ctr = 0 To w_Lv.Columns.Count - 1
                        w_Lv.Columns(w_Ctr).Width = CInt(Math.Ceiling(w_Lv.Columns(w_Ctr).Width * iRatioX))
                    Next w_Ctr
                Catch ex As Exception
                    ERROR_MESSAGE("", "doResize ListView.Columns.Width設定", ex.Message)
                End Try
            End If
            If TypeOf iControl Is StatusStrip Then
                ' Status strip items are not in the Controls collection, so they are scaled here
                ' instead of by recursion.
                For Each f As ToolStripItem In CType(iControl, StatusStrip).Items

                    Try
                        f.Width = CInt(Math.Ceiling(f.Width * iRatioX))
                    Catch ex As Exception
                        ERROR_MESSAGE("", "doResize ToolStripItem Height/Width設定", ex.Message)
                    End Try

                    ' Shrinking keeps one decimal, e.g. 9 pt at 0.8 gives 7.2; growing keeps whole
                    ' points, e.g. 9 pt at 1.354 gives 12.19 and becomes 12; a ratio of exactly 1
                    ' leaves the font as it is.
                    If iRatioFont < 1 Then
                        Try
                            Dim w_newSize As Single
                            Dim w_Font As Font
                            w_newSize = Math.Truncate(f.Font.Size * 10 * iRatioFont) / 10
                            w_Font = New Font(f.Font.FontFamily, w_newSize, f.Font.Style)
                            f.Font = w_Font
                        Catch ex As Exception
                            ERROR_MESSAGE("", "doResize ToolStripItem Fontサイズ設定", ex.Message)
                        End Try
                    ElseIf iRatioFont <> 1 Then
                        Try
                            Dim w_newSize As Single
                            Dim w_Font As Font
                            w_newSize = Math.Truncate(f.Font.Size * iRatioFont)
                            w_Font = New Font(f.Font.FontFamily, w_newSize, f.Font.Style)
                            f.Font = w_Font
                        Catch ex As Exception
                            ERROR_MESSAGE("", "doResize ToolStripItem Fontサイズ設定", ex.Message)
                        End Try
                    End If
                Next f
                Try
                    ' Pins the strip at its new size so later layout does not shrink it.
                    iControl.MinimumSize = New Size(iControl.Width, iControl.Height)
                Catch ex As Exception
                    ERROR_MESSAGE("", "doResize StatusStrip.MinimumSize設定", ex.Message)
                End Try
            Else
                ' Recursion runs depth first; children are passed with top level False, so they
                ' are moved as well as sized.
                For Each ctr As Control In iControl.Controls
                    doResize(False, ctr, iRatioX, iRatioY, iRatioFont)
                Next ctr
            End If
            ' Form and panel fonts are left as they are; each child control gets its own scaled
            ' font. A container's font is scaled after its children and items.
            If Not (TypeOf iControl Is Form Or TypeOf iControl Is Panel) Then
                ' Same rounding rules as for the status strip items above.
                If iRatioFont < 1 Then
                    Try
                        Dim w_newSize As Single
                        Dim w_Font As Font
                        w_newSize = Math.Truncate(iControl.Font.Size * 10 * iRatioFont) / 10
                        w_Font = New Font(iControl.Font.FontFamily, w_newSize, iControl.Font.Style)
                        iControl.Font = w_Font
                    Catch ex As Exception
                        ERROR_MESSAGE("", "doResize Fontサイズ設定", ex.Message)
                    End Try
                ElseIf iRatioFont <> 1 Then
                    Try
                        Dim w_newSize As Single
                        Dim w_Font As Font
                        w_newSize = Math.Truncate(iControl.Font.Size * iRatioFont)
                        w_Font = New Font(iControl.Font.FontFamily, w_newSize, iControl.Font.Style)
                        iControl.Font = w_Font
                    Catch ex As Exception
                        ERROR_MESSAGE("", "doResize Fontサイズ設定", ex.Message)
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Each step has its own handler, so one failing property does not stop the rest; a
            ' failure in one child's call is caught there, and the parent's loop carries on with
            ' the remaining children.
            ERROR_MESSAGE("", "doResize", ex.Message)
        End Try
    End Sub
End Module
