' Maintains the sub-monitor image folders: files in DSPIMG under SYS_IMG_PATH are listed as
' displayed images in ListView1, and files in NODSPIMG are listed as hidden images in ListView2.
' Loading the form, and each confirmed change, rescans both folders into the shared arrays
' IMGFILE_NAME1 and IMGFILE_NAME2 and their counts, then rebuilds both thumbnail lists so that
' each item's index equals its array index. Clicking a list item, or picking a file through the
' open dialog, switches to a preview and records in SEL_KBN and ImgFiles_select what the add and
' delete buttons act on. Adding copies a picked file into DSPIMG or moves a hidden one there;
' deleting moves a displayed file into NODSPIMG or erases a hidden one.
Imports System.IO
Public Class frm87MNT_サブモニター画像
    Dim ImgFiles() As String
    ''' <summary>
    ''' Index of the chosen item: it points into IMGFILE_NAME1 when SEL_KBN is 1 and into
    ''' IMGFILE_NAME2 when SEL_KBN is 2, because each list's item indexes equal its array indexes.
    ''' </summary>
    Dim ImgFiles_select As Integer
    ''' <summary>
    ''' 1 when the selection comes from the displayed list or the open-file dialog, 2 when it comes
    ''' from the hidden list; the add and delete handlers branch on it.
    ''' </summary>
    Dim SEL_KBN As Integer
    ''' <summary>
    ''' Set to 1 by each confirmed add or delete so that closing shows the restart notice; nothing
    ''' resets it while the form is open.
    ''' </summary>
    Dim HENKO_KBN As Integer

    Private Sub frm87サブモニター画像_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SYS_SUBDSP_KUBUN = 9
        HENKO_KBN = 0

        ListView2.Top = 134  ' ListView2のトップ位置
        ListView2.Left = 14
        ListView2.Width = ListView1.Width
        ListView2.Height = ListView1.Height
        ' The hidden folder is created first because GET_SUBDISP_GAZOU2 lists it with GetFiles,
        ' which throws if the folder is missing.
        If Directory.Exists(SYS_IMG_PATH & "\NODSPIMG") = False Then    '非表示画像フォルダーが無い場合
            Directory.CreateDirectory(SYS_IMG_PATH & "\NODSPIMG")   '非表示画像フォルダ作成
        End If

        ' Scanning must come before GAZOU_ICHIRAN, which builds the thumbnails from the arrays and
        ' counts filled here; SELECT_CANCEL then starts the form in list mode with no preview and
        ' the action buttons hidden.
        Call GET_SUBDISP_GAZOU2()
        Call GAZOU_ICHIRAN() 'メイン
        Call SELECT_CANCEL()

    End Sub

    ''' <summary>
    ''' Scans only the top level of SYS_IMG_PATH. KAIKEI and KANRYO files with any of the six image
    ''' extensions go to KAIKEI_FILE_NAME and KANRYO_FILE_NAME, a.png is skipped, and every other
    ''' image file is appended to IMGFILE_NAME, with the total stored in IMGFILE_NAME_CNT. If the
    ''' folder is missing nothing changes; an exception is only logged, so the count keeps its old
    ''' value.
    ''' </summary>
    Sub GET_SUBDISP_GAZOU()
        ' Nothing converts to 0 for Int16, so filling starts at index 0.
        Dim idx As Int16 = Nothing

        Try
            Call TraceOut("GET_SUBDISP_GAZOU : " & SYS_IMG_PATH, 0)
            If System.IO.Directory.Exists(SYS_IMG_PATH) Then
                Dim files As String() = System.IO.Directory.GetFiles(SYS_IMG_PATH)
                For Each f As String In files
                    Dim fileName = System.IO.Path.GetFileNameWithoutExtension(f) & System.IO.Path.GetExtension(f)
                    Select Case fileName
                        Case "KAIKEI.gif", "KAIKEI.png", "KAIKEI.jpg", "KAIKEI.jpe", "KAIKEI.jpeg", "KAIKEI.bmp"
                            KAIKEI_FILE_NAME = f
                            Continue For
                        Case "KANRYO.gif", "KANRYO.png", "KANRYO.jpg", "KANRYO.jpe", "KANRYO.jpeg", "KANRYO.bmp"
                            KANRYO_FILE_NAME = f
                            Continue For
                        Case "a.png"
                            Continue For
                        Case Else
                    End Select
                    Dim extStr As String = System.IO.Path.GetExtension(f)
                    ' Compared against the exact extension text; a file matched by the name check
                    ' above has already been passed over by Continue For.
                    Select Case (extStr)
                        Case ".gif", ".png", ".jpg", ".jpe", ".jpeg", ".bmp"
                            IMGFILE_NAME(idx) = f
                            idx += 1
                    End Select
                Next
                IMGFILE_NAME_CNT = idx
            End If
        Catch ex As Exception
            Call TraceOut("GET_SUBDISP_GAZOU 背景画像ファイルリスト取得処理 " & ex.Message, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Fills IMGFILE_NAME1 from DSPIMG and IMGFILE_NAME2 from NODSPIMG, each from index 0, and
    ''' stores the counts that GAZOU_ICHIRAN loops over. In DSPIMG only the exact names KAIKEI.jpg
    ''' and KANRYO.jpg are left out. An exception is only logged: a count not yet assigned keeps its
    ''' previous value, and a failure in the first folder skips the second.
    ''' </summary>
    Sub GET_SUBDISP_GAZOU2()
        Dim idx As Int16 = Nothing

        Try
            Dim files As String() = System.IO.Directory.GetFiles(SYS_IMG_PATH & "\DSPIMG")
            For Each f As String In files
                Dim fileName = System.IO.Path.GetFileName(f)
                If fileName <> "KAIKEI.jpg" AndAlso
                   fileName <> "KANRYO.jpg" Then
                    ' Only the last four characters are compared, lowercased, which is why jpeg
                    ' has no dot: photo.JPEG gives jpeg, and photo.Png gives .png.
                    Dim ext As String = Microsoft.VisualBasic.Right(f, 4).ToLowerInvariant()
                    Select Case ext
                        Case ".gif", ".png", ".jpg", ".jpe", "jpeg", ".bmp"
                            IMGFILE_NAME1(idx) = f
                            idx += 1
                    End Select
                End If
            Next
            IMGFILE_NAME1_CNT = idx

            '非表示画像
            idx = 0
            Dim files2 As String() = System.IO.Directory.GetFiles(SYS_IMG_PATH & "\NODSPIMG")
            For Each f As String In files2
                Dim ext As String = Microsoft.VisualBasic.Right(f, 4).ToLowerInvariant()
                Select Case ext
                    Case ".gif", ".png", ".jpg", ".jpe", "jpeg", ".bmp"
                        IMGFILE_NAME2(idx) = f
                        idx += 1
                End Select
            Next

            IMGFILE_NAME2_CNT = idx

        Catch ex As Exception
            Call TraceOut("GET_SUBDISP_GAZOU2 " & ex.Message, 0)
        End Try
    End Sub

    'imageのサムネールを作る 
    'w、hはサムネール画像の大きさ
    Public Function createThumbnail(ByVal image As Image, ByVal w As Integer, ByVal h As Integer) As Image
        'サムネール画像の作成 
        Dim thumbnailImage As New Bitmap(w, h)

        Dim g As Graphics = Graphics.FromImage(thumbnailImage)

        '背景色を白に 
        g.FillRectangle(New SolidBrush(Color.White), 0, 0, w, h)

        'アスペクト比を変えたときの画像位置を決定 
        '横の比率(fw/w) 縦の比率(fh/h)で小さい方を採用する
        Dim fw As Double = CType(w, Double) / CType(image.Width, Double)
        Dim fh As Double = CType(h, Double) / CType(image.Height, Double)
        ' The smaller ratio makes the whole image fit. For example, a 400×200 image in a 100×80
        ' box gives fw 0.25 and fh 0.4, so f is 0.25 and the image is drawn at 100×50 at (0, 15),
        ' with white bands above and below.
        Dim f As Double = Math.Min(fw, fh)
        '真ん中に描画する 
        Dim aw As Integer = CType(image.Width * f, Integer)
        Dim ah As Integer = CType(image.Height * f, Integer)
        g.DrawImage(image, (w - aw) \ 2, (h - ah) \ 2, aw, ah)
        ' Only the Graphics is released here; the returned bitmap belongs to the caller to
        ' dispose.
        g.Dispose()
        Return thumbnailImage
    End Function

    ''' <summary>
    ''' Rebuilds both thumbnail lists from scratch, using the arrays and counts set by
    ''' GET_SUBDISP_GAZOU2, at a thumbnail size of 100×80.
    ''' </summary>
    Private Sub GAZOU_ICHIRAN()
        Dim W As Integer = 100 'サムネールの幅 
        Dim H As Integer = 80 'サムネールの高さ 
        ' Clearing both the ImageList and the ListView keeps image index i and item index i in
        ' step with array index i, which the click handlers rely on.
        ImageList1.Images.Clear()
        ListView1.Items.Clear()
        ImageList1.ImageSize = New System.Drawing.Size(W, H)
        ListView1.LargeImageList = ImageList1
        With ImageList1
            For i As Integer = 0 To IMGFILE_NAME1_CNT - 1
                ' A file that cannot be loaded as an image throws here, and nothing in this method
                ' catches it.
                Dim bmp As System.Drawing.Image = System.Drawing.Image.FromFile(IMGFILE_NAME1(i))

                Dim thumbnailBmp As Image
                thumbnailBmp = createThumbnail(bmp, W, H)

                .Images.Add(thumbnailBmp) 'ImageListに保存 
                ListView1.Items.Add(System.IO.Path.GetFileName(IMGFILE_NAME1(i)), i) 'ListViewに表示されるファイル名とインデックスを設定 

                ' Image.FromFile keeps the file open until the image is disposed, so releasing it
                ' lets the add and delete buttons move or delete the file later.
                bmp.Dispose()
                thumbnailBmp.Dispose()
            Next i
        End With

        ImageList2.Images.Clear()
        ListView2.Items.Clear()
        ImageList2.ImageSize = New System.Drawing.Size(W, H)
        ListView2.LargeImageList = ImageList2
        With ImageList2
            For i As Integer = 0 To IMGFILE_NAME2_CNT - 1
                Dim bmp As System.Drawing.Image = System.Drawing.Image.FromFile(IMGFILE_NAME2(i))

                Dim thumbnailBmp As Image
                thumbnailBmp = createThumbnail(bmp, W, H)

                .Images.Add(thumbnailBmp) 'ImageListに保存 
                ListView2.Items.Add(System.IO.Path.GetFileName(IMGFILE_NAME2(i)), i) 'ListViewに表示されるファイル名とインデックスを設定 

                bmp.Dispose()
                thumbnailBmp.Dispose()
            Next i
        End With

    End Sub

    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        ' The restart notice appears only when an add or delete was confirmed while the form was
        ' open; it is shown modally through frm01BACKFORM after SYS_BLACKBACK_FORM and the
        ' frm91KAKUNIN texts are set.
        If HENKO_KBN = 1 Then  ''変更があった場合
            frm91KAKUNIN_TITLE = "確認"    '確認画面タイトル設定
            frm91KAKUNIN_MSG1 = "変更した画像を表示するにはレジを再起動してください。"
            frm91KAKUNIN_MSG2 = ""
            frm91KAKUNIN_MSG3 = ""

            SYS_BLACKBACK_FORM = "frm91KAKUNIN"
            Dim frmBACKFORM As New frm01BACKFORM
            frmBACKFORM.ShowDialog()
        End If
        Me.Close()
    End Sub


    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        Try
            lblERRMSG.Text = ""
            If ListView1.SelectedItems.Count = 0 Then Exit Sub
            ' Only the first selected item is used, and its index points into IMGFILE_NAME1.
            ImgFiles_select = ListView1.SelectedItems.Item(0).Index
            Label1.Visible = False
            ListView2.Visible = False
            picGAZOU.Visible = True
            picGAZOU.ImageLocation = IMGFILE_NAME1(ImgFiles_select)
            ' The add button is hidden because the image is already displayed; only moving it to
            ' the hidden folder is offered.
            btnUPDATE.Visible = False
            btnDELETE.Visible = True
            btnCANCEL.Visible = True
            SEL_KBN = 1
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "ListView1_Click", ex.Message)
        End Try
    End Sub

    Private Sub ListView2_Click(sender As Object, e As EventArgs) Handles ListView2.Click
        Try
            If ListView2.SelectedItems.Count = 0 Then Exit Sub
            ImgFiles_select = ListView2.SelectedItems.Item(0).Index
            Label1.Visible = False
            ListView2.Visible = False
            picGAZOU.Visible = True
            ' For a hidden image, both adding (moving it back to DSPIMG) and deleting (erasing the
            ' file) are offered.
            picGAZOU.ImageLocation = IMGFILE_NAME2(ImgFiles_select)
            btnUPDATE.Visible = True
            btnDELETE.Visible = True
            btnCANCEL.Visible = True
            SEL_KBN = 2
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "ListView2_Click", ex.Message)
        End Try
    End Sub

    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click
        frm92KAKUNIN_DEFAULT = "NO"      '初期値
        frm92KAKUNIN_TITLE = "確認"    '確認画面タイトル設定
        frm92KAKUNIN_MSG1 = "この画像を追加しますか？"
        frm92KAKUNIN_MSG2 = ""
        frm92KAKUNIN_MSG3 = ""

        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frmBACKFORM As New frm01BACKFORM
        frmBACKFORM.ShowDialog()
        SYS_FORM_NAME = Me.Name

        ' Any answer other than YES in frm92KAKUNIN_STS leaves the files and lists untouched.
        If frm92KAKUNIN_STS = "YES" Then
            HENKO_KBN = 1
            Select Case SEL_KBN
                Case 1
                    ' SEL_KBN 1 reaches this button only after a file is picked with btnHYOJI,
                    ' because ListView1_Click hides the button. The picked file is copied into
                    ' DSPIMG under its own name, replacing any file of that name.
                    File.Copy(lblGAZOU_PATH.Text, SYS_IMG_PATH & "\DSPIMG\" & Path.GetFileName(lblGAZOU_PATH.Text), True)
                Case 2
                    Dim strFileName = SYS_IMG_PATH & "\DSPIMG\" & Path.GetFileName(IMGFILE_NAME2(ImgFiles_select))
                    Try
                        ' File.Move throws if DSPIMG already has a file of that name; the error is
                        ' shown and the hidden file stays where it is.
                        File.Move(IMGFILE_NAME2(ImgFiles_select), strFileName)
                    Catch ex As Exception
                        Call ERROR_MESSAGE(Me.Name, "btnUPDATE_Click", ex.Message)
                    End Try
            End Select
            ' Rescanning and rebuilding run even when the move failed, and SELECT_CANCEL then
            ' returns to list mode.
            Call GET_SUBDISP_GAZOU2()
            Call GAZOU_ICHIRAN() 'メイン
            Call SELECT_CANCEL()
        End If
    End Sub

    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click
        frm92KAKUNIN_DEFAULT = "NO"      '初期値
        frm92KAKUNIN_TITLE = "確認"    '確認画面タイトル設定
        frm92KAKUNIN_MSG1 = "この画像を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        frm92KAKUNIN_MSG3 = ""

        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frmBACKFORM As New frm01BACKFORM
        frmBACKFORM.ShowDialog()
        SYS_FORM_NAME = Me.Name

        If frm92KAKUNIN_STS = "YES" Then
            HENKO_KBN = 1
            Select Case SEL_KBN
                Case 1
                    ' Deleting a displayed image does not erase it: the file is moved into
                    ' NODSPIMG so it can be added back later, and a failed move is ignored.
                    Dim strFileName = SYS_IMG_PATH & "\NODSPIMG\" & Path.GetFileName(IMGFILE_NAME1(ImgFiles_select))
                    Try
                        File.Move(IMGFILE_NAME1(ImgFiles_select), strFileName)
                    Catch ex As Exception

                    End Try

                Case 2
                    ' A hidden image is erased from disk, and this call is outside any Try.
                    File.Delete(IMGFILE_NAME2(ImgFiles_select))
            End Select

            ' GET_SUBDISP_GAZOU also refreshes the top-level image list and the KAIKEI and KANRYO
            ' names before the two folders are rescanned.
            Call GET_SUBDISP_GAZOU()
            Call GET_SUBDISP_GAZOU2()
            Call GAZOU_ICHIRAN() 'メイン
            Call SELECT_CANCEL()
        End If
    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Call SELECT_CANCEL()

    End Sub

    ''' <summary>
    ''' Returns to list mode by clearing the picked path, hiding the preview and all three action
    ''' buttons, and showing the hidden list again. SEL_KBN and ImgFiles_select keep their values,
    ''' but no button that reads them stays visible.
    ''' </summary>
    Private Sub SELECT_CANCEL()
        lblGAZOU_PATH.Text = ""
        Label1.Visible = True
        ListView2.Visible = True
        picGAZOU.Visible = False
        btnUPDATE.Visible = False
        btnDELETE.Visible = False
        btnCANCEL.Visible = False
        Me.btnHYOJI.Focus()
    End Sub

    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click
        Dim ofd As New OpenFileDialog()

        ofd.FileName = ""
        ofd.InitialDirectory = "C:\"
        ' The dialog offers only gif, jpg/jpeg and png files, although the folder scans also
        ' accept jpe and bmp.
        ofd.Filter =
            "GIFファイル(*.gif)|*.gif|jpegファイル(*.jpg;*.jpeg)|*.jpg;*.jpeg|pngファイル(*.png)|*.png"
        ' FilterIndex is 1-based, so 2 preselects the jpeg entry.
        ofd.FilterIndex = 2
        ofd.Title = "取込むファイルを選択してください"
        ofd.RestoreDirectory = True

        If ofd.ShowDialog() = DialogResult.OK Then
            lblGAZOU_PATH.Text = ofd.FileName
            ' 画像の表示
            Label1.Visible = False
            ListView2.Visible = False
            picGAZOU.Visible = True
            picGAZOU.ImageLocation = ofd.FileName
            btnCANCEL.Visible = True
            btnUPDATE.Visible = True
            btnDELETE.Visible = False
            ' SEL_KBN 1, with the add button shown and the delete button hidden, makes btnUPDATE
            ' copy the file in lblGAZOU_PATH into DSPIMG.
            SEL_KBN = 1
        End If

    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        Call HELP_GAMEN(lblTITLE.Text, "H10_15")
    End Sub

End Class
