<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm71MNT_担当
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm71MNT_担当))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnPRINT = New System.Windows.Forms.Button()
        Me.btnBCLIST = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.btnCLOSE = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lvwICHIRAN = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblUPDKBN = New System.Windows.Forms.Label()
        Me.btnHYOJI = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtKANA = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dtpBDAY = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpEDATE = New System.Windows.Forms.DateTimePicker()
        Me.dtpSDATE = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblKENGEN20 = New System.Windows.Forms.Label()
        Me.lblKENGEN19 = New System.Windows.Forms.Label()
        Me.lblKENGEN18 = New System.Windows.Forms.Label()
        Me.lblKENGEN17 = New System.Windows.Forms.Label()
        Me.lblKENGEN13 = New System.Windows.Forms.Label()
        Me.lblKENGEN12 = New System.Windows.Forms.Label()
        Me.lblKENGEN11 = New System.Windows.Forms.Label()
        Me.lblKENGEN10 = New System.Windows.Forms.Label()
        Me.lblKENGEN16 = New System.Windows.Forms.Label()
        Me.lblKENGEN15 = New System.Windows.Forms.Label()
        Me.lblKENGEN14 = New System.Windows.Forms.Label()
        Me.lblKENGEN9 = New System.Windows.Forms.Label()
        Me.lblKENGEN8 = New System.Windows.Forms.Label()
        Me.lblKENGEN4 = New System.Windows.Forms.Label()
        Me.lblKENGEN2 = New System.Windows.Forms.Label()
        Me.lblKENGEN7 = New System.Windows.Forms.Label()
        Me.lblKENGEN6 = New System.Windows.Forms.Label()
        Me.lblKENGEN5 = New System.Windows.Forms.Label()
        Me.lblKENGEN3 = New System.Windows.Forms.Label()
        Me.lblKENGEN1 = New System.Windows.Forms.Label()
        Me.txtKENGEN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.btnUPDATE = New System.Windows.Forms.Button()
        Me.txtPSWD = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNAME = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnTSUIKA = New System.Windows.Forms.Button()
        Me.btnHENKO = New System.Windows.Forms.Button()
        Me.btnDELETE = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCODE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 24)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.SteelBlue
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(857, 122)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 21)
        Me.Label17.TabIndex = 4378
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.SteelBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(858, 142)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(1, 402)
        Me.Label15.TabIndex = 4377
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.SteelBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(809, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(1, 402)
        Me.Label14.TabIndex = 4376
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SteelBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(809, 122)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 21)
        Me.Label13.TabIndex = 4375
        Me.Label13.Text = "権限"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPRINT
        '
        Me.btnPRINT.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnPRINT.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPRINT.ForeColor = System.Drawing.Color.White
        Me.btnPRINT.Location = New System.Drawing.Point(603, 63)
        Me.btnPRINT.Name = "btnPRINT"
        Me.btnPRINT.Size = New System.Drawing.Size(137, 36)
        Me.btnPRINT.TabIndex = 4374
        Me.btnPRINT.Text = "一覧表印刷(F4)"
        Me.btnPRINT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPRINT.UseVisualStyleBackColor = False
        '
        'btnBCLIST
        '
        Me.btnBCLIST.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnBCLIST.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBCLIST.ForeColor = System.Drawing.Color.White
        Me.btnBCLIST.Location = New System.Drawing.Point(429, 63)
        Me.btnBCLIST.Name = "btnBCLIST"
        Me.btnBCLIST.Size = New System.Drawing.Size(169, 36)
        Me.btnBCLIST.TabIndex = 4373
        Me.btnBCLIST.Text = "バーコードシール印刷"
        Me.btnBCLIST.UseVisualStyleBackColor = False
        Me.btnBCLIST.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(568, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 21)
        Me.Label8.TabIndex = 4372
        Me.Label8.Text = "コード"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(639, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 402)
        Me.Label7.TabIndex = 4371
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(639, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(171, 21)
        Me.Label5.TabIndex = 4362
        Me.Label5.Text = "担当者名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(-1, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(900, 45)
        Me.Panel3.TabIndex = 4370
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(850, 2)
        Me.picHELP.Name = "picHELP"
        Me.picHELP.Size = New System.Drawing.Size(40, 40)
        Me.picHELP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHELP.TabIndex = 4015
        Me.picHELP.TabStop = False
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.White
        Me.lblTITLE.Location = New System.Drawing.Point(50, 7)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(242, 36)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "担当者設定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCLOSE
        '
        Me.btnCLOSE.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnCLOSE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCLOSE.ForeColor = System.Drawing.Color.White
        Me.btnCLOSE.Location = New System.Drawing.Point(746, 63)
        Me.btnCLOSE.Name = "btnCLOSE"
        Me.btnCLOSE.Size = New System.Drawing.Size(137, 36)
        Me.btnCLOSE.TabIndex = 4369
        Me.btnCLOSE.Text = "閉じる（ESC）"
        Me.btnCLOSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCLOSE.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 568)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(898, 30)
        Me.StatusStrip1.TabIndex = 4368
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblERRMSG
        '
        Me.lblERRMSG.AutoSize = False
        Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(500, 25)
        Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvwICHIRAN
        '
        Me.lvwICHIRAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwICHIRAN.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader2})
        Me.lvwICHIRAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwICHIRAN.GridLines = True
        Me.lvwICHIRAN.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwICHIRAN.HideSelection = False
        Me.lvwICHIRAN.Location = New System.Drawing.Point(568, 142)
        Me.lvwICHIRAN.MultiSelect = False
        Me.lvwICHIRAN.Name = "lvwICHIRAN"
        Me.lvwICHIRAN.Size = New System.Drawing.Size(313, 402)
        Me.lvwICHIRAN.SmallImageList = Me.ImageList1
        Me.lvwICHIRAN.TabIndex = 4367
        Me.lvwICHIRAN.UseCompatibleStateImageBehavior = False
        Me.lvwICHIRAN.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "コード"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader11.Width = 70
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "名前"
        Me.ColumnHeader12.Width = 170
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 50
        '
        'lblUPDKBN
        '
        Me.lblUPDKBN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUPDKBN.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUPDKBN.ForeColor = System.Drawing.Color.Black
        Me.lblUPDKBN.Location = New System.Drawing.Point(330, 67)
        Me.lblUPDKBN.Name = "lblUPDKBN"
        Me.lblUPDKBN.Size = New System.Drawing.Size(80, 30)
        Me.lblUPDKBN.TabIndex = 4366
        Me.lblUPDKBN.Text = "新規追加"
        Me.lblUPDKBN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHYOJI
        '
        Me.btnHYOJI.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnHYOJI.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHYOJI.Location = New System.Drawing.Point(250, 67)
        Me.btnHYOJI.Name = "btnHYOJI"
        Me.btnHYOJI.Size = New System.Drawing.Size(60, 30)
        Me.btnHYOJI.TabIndex = 4361
        Me.btnHYOJI.Text = "表示"
        Me.btnHYOJI.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHYOJI.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.txtKANA)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.dtpBDAY)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.dtpEDATE)
        Me.Panel1.Controls.Add(Me.dtpSDATE)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.lblKENGEN20)
        Me.Panel1.Controls.Add(Me.lblKENGEN19)
        Me.Panel1.Controls.Add(Me.lblKENGEN18)
        Me.Panel1.Controls.Add(Me.lblKENGEN17)
        Me.Panel1.Controls.Add(Me.lblKENGEN13)
        Me.Panel1.Controls.Add(Me.lblKENGEN12)
        Me.Panel1.Controls.Add(Me.lblKENGEN11)
        Me.Panel1.Controls.Add(Me.lblKENGEN10)
        Me.Panel1.Controls.Add(Me.lblKENGEN16)
        Me.Panel1.Controls.Add(Me.lblKENGEN15)
        Me.Panel1.Controls.Add(Me.lblKENGEN14)
        Me.Panel1.Controls.Add(Me.lblKENGEN9)
        Me.Panel1.Controls.Add(Me.lblKENGEN8)
        Me.Panel1.Controls.Add(Me.lblKENGEN4)
        Me.Panel1.Controls.Add(Me.lblKENGEN2)
        Me.Panel1.Controls.Add(Me.lblKENGEN7)
        Me.Panel1.Controls.Add(Me.lblKENGEN6)
        Me.Panel1.Controls.Add(Me.lblKENGEN5)
        Me.Panel1.Controls.Add(Me.lblKENGEN3)
        Me.Panel1.Controls.Add(Me.lblKENGEN1)
        Me.Panel1.Controls.Add(Me.txtKENGEN)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnCANCEL)
        Me.Panel1.Controls.Add(Me.btnUPDATE)
        Me.Panel1.Controls.Add(Me.txtPSWD)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtNAME)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnTSUIKA)
        Me.Panel1.Controls.Add(Me.btnHENKO)
        Me.Panel1.Controls.Add(Me.btnDELETE)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(15, 122)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(540, 422)
        Me.Panel1.TabIndex = 4365
        '
        'txtKANA
        '
        Me.txtKANA.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKANA.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtKANA.Location = New System.Drawing.Point(125, 45)
        Me.txtKANA.MaxLength = 20
        Me.txtKANA.Multiline = True
        Me.txtKANA.Name = "txtKANA"
        Me.txtKANA.Size = New System.Drawing.Size(186, 30)
        Me.txtKANA.TabIndex = 312
        Me.txtKANA.Text = "漢漢漢漢漢漢漢漢漢漢"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.SteelBlue
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(11, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 30)
        Me.Label18.TabIndex = 311
        Me.Label18.Text = "カナ名"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpBDAY
        '
        Me.dtpBDAY.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpBDAY.Location = New System.Drawing.Point(125, 80)
        Me.dtpBDAY.Name = "dtpBDAY"
        Me.dtpBDAY.Size = New System.Drawing.Size(186, 31)
        Me.dtpBDAY.TabIndex = 310
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SteelBlue
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(11, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 30)
        Me.Label9.TabIndex = 309
        Me.Label9.Text = "生年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(364, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 281)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 308
        Me.PictureBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.SteelBlue
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(11, 220)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 30)
        Me.Label12.TabIndex = 307
        Me.Label12.Text = "使用終了日"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpEDATE
        '
        Me.dtpEDATE.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpEDATE.Location = New System.Drawing.Point(125, 220)
        Me.dtpEDATE.Name = "dtpEDATE"
        Me.dtpEDATE.Size = New System.Drawing.Size(186, 31)
        Me.dtpEDATE.TabIndex = 306
        '
        'dtpSDATE
        '
        Me.dtpSDATE.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpSDATE.Location = New System.Drawing.Point(125, 185)
        Me.dtpSDATE.Name = "dtpSDATE"
        Me.dtpSDATE.Size = New System.Drawing.Size(186, 31)
        Me.dtpSDATE.TabIndex = 305
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.SteelBlue
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(11, 185)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(108, 30)
        Me.Label16.TabIndex = 304
        Me.Label16.Text = "使用開始日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(156, 154)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 20)
        Me.Label11.TabIndex = 303
        Me.Label11.Text = "0:無　1～3"
        '
        'lblKENGEN20
        '
        Me.lblKENGEN20.BackColor = System.Drawing.Color.White
        Me.lblKENGEN20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN20.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN20.Location = New System.Drawing.Point(399, 292)
        Me.lblKENGEN20.Name = "lblKENGEN20"
        Me.lblKENGEN20.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN20.TabIndex = 300
        '
        'lblKENGEN19
        '
        Me.lblKENGEN19.BackColor = System.Drawing.Color.White
        Me.lblKENGEN19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN19.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN19.Location = New System.Drawing.Point(399, 278)
        Me.lblKENGEN19.Name = "lblKENGEN19"
        Me.lblKENGEN19.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN19.TabIndex = 298
        '
        'lblKENGEN18
        '
        Me.lblKENGEN18.BackColor = System.Drawing.Color.White
        Me.lblKENGEN18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN18.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN18.Location = New System.Drawing.Point(399, 264)
        Me.lblKENGEN18.Name = "lblKENGEN18"
        Me.lblKENGEN18.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN18.TabIndex = 297
        '
        'lblKENGEN17
        '
        Me.lblKENGEN17.BackColor = System.Drawing.Color.White
        Me.lblKENGEN17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN17.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN17.Location = New System.Drawing.Point(399, 250)
        Me.lblKENGEN17.Name = "lblKENGEN17"
        Me.lblKENGEN17.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN17.TabIndex = 296
        '
        'lblKENGEN13
        '
        Me.lblKENGEN13.BackColor = System.Drawing.Color.White
        Me.lblKENGEN13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN13.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN13.Location = New System.Drawing.Point(399, 194)
        Me.lblKENGEN13.Name = "lblKENGEN13"
        Me.lblKENGEN13.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN13.TabIndex = 294
        Me.lblKENGEN13.Text = "調剤実績"
        '
        'lblKENGEN12
        '
        Me.lblKENGEN12.BackColor = System.Drawing.Color.White
        Me.lblKENGEN12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN12.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN12.Location = New System.Drawing.Point(399, 180)
        Me.lblKENGEN12.Name = "lblKENGEN12"
        Me.lblKENGEN12.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN12.TabIndex = 293
        Me.lblKENGEN12.Text = "売上・仕入実績"
        '
        'lblKENGEN11
        '
        Me.lblKENGEN11.BackColor = System.Drawing.Color.White
        Me.lblKENGEN11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN11.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN11.Location = New System.Drawing.Point(399, 166)
        Me.lblKENGEN11.Name = "lblKENGEN11"
        Me.lblKENGEN11.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN11.TabIndex = 291
        Me.lblKENGEN11.Text = "内容訂正・入金"
        '
        'lblKENGEN10
        '
        Me.lblKENGEN10.BackColor = System.Drawing.Color.White
        Me.lblKENGEN10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN10.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN10.Location = New System.Drawing.Point(399, 152)
        Me.lblKENGEN10.Name = "lblKENGEN10"
        Me.lblKENGEN10.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN10.TabIndex = 290
        Me.lblKENGEN10.Text = "表示・請求書印刷"
        '
        'lblKENGEN16
        '
        Me.lblKENGEN16.BackColor = System.Drawing.Color.White
        Me.lblKENGEN16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN16.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN16.Location = New System.Drawing.Point(399, 236)
        Me.lblKENGEN16.Name = "lblKENGEN16"
        Me.lblKENGEN16.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN16.TabIndex = 288
        Me.lblKENGEN16.Text = "マスタ設定Ｂ"
        '
        'lblKENGEN15
        '
        Me.lblKENGEN15.BackColor = System.Drawing.Color.White
        Me.lblKENGEN15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN15.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN15.Location = New System.Drawing.Point(399, 222)
        Me.lblKENGEN15.Name = "lblKENGEN15"
        Me.lblKENGEN15.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN15.TabIndex = 287
        Me.lblKENGEN15.Text = "マスタ設定Ａ"
        '
        'lblKENGEN14
        '
        Me.lblKENGEN14.BackColor = System.Drawing.Color.White
        Me.lblKENGEN14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN14.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN14.Location = New System.Drawing.Point(399, 208)
        Me.lblKENGEN14.Name = "lblKENGEN14"
        Me.lblKENGEN14.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN14.TabIndex = 286
        Me.lblKENGEN14.Text = "基本情報設定"
        '
        'lblKENGEN9
        '
        Me.lblKENGEN9.BackColor = System.Drawing.Color.White
        Me.lblKENGEN9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN9.Location = New System.Drawing.Point(399, 138)
        Me.lblKENGEN9.Name = "lblKENGEN9"
        Me.lblKENGEN9.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN9.TabIndex = 284
        Me.lblKENGEN9.Text = "月末在庫入力"
        '
        'lblKENGEN8
        '
        Me.lblKENGEN8.BackColor = System.Drawing.Color.White
        Me.lblKENGEN8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN8.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN8.Location = New System.Drawing.Point(399, 124)
        Me.lblKENGEN8.Name = "lblKENGEN8"
        Me.lblKENGEN8.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN8.TabIndex = 283
        Me.lblKENGEN8.Text = "仕入伝票入力"
        '
        'lblKENGEN4
        '
        Me.lblKENGEN4.BackColor = System.Drawing.Color.White
        Me.lblKENGEN4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN4.Location = New System.Drawing.Point(399, 68)
        Me.lblKENGEN4.Name = "lblKENGEN4"
        Me.lblKENGEN4.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN4.TabIndex = 282
        Me.lblKENGEN4.Text = "領収書・ﾚｼｰﾄ再印刷"
        '
        'lblKENGEN2
        '
        Me.lblKENGEN2.BackColor = System.Drawing.Color.White
        Me.lblKENGEN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN2.Location = New System.Drawing.Point(399, 40)
        Me.lblKENGEN2.Name = "lblKENGEN2"
        Me.lblKENGEN2.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN2.TabIndex = 281
        Me.lblKENGEN2.Text = "出金"
        '
        'lblKENGEN7
        '
        Me.lblKENGEN7.BackColor = System.Drawing.Color.White
        Me.lblKENGEN7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN7.Location = New System.Drawing.Point(399, 110)
        Me.lblKENGEN7.Name = "lblKENGEN7"
        Me.lblKENGEN7.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN7.TabIndex = 280
        Me.lblKENGEN7.Text = "ポイント加減"
        '
        'lblKENGEN6
        '
        Me.lblKENGEN6.BackColor = System.Drawing.Color.White
        Me.lblKENGEN6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN6.Location = New System.Drawing.Point(399, 96)
        Me.lblKENGEN6.Name = "lblKENGEN6"
        Me.lblKENGEN6.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN6.TabIndex = 279
        Me.lblKENGEN6.Text = "精算後操作開始"
        '
        'lblKENGEN5
        '
        Me.lblKENGEN5.BackColor = System.Drawing.Color.White
        Me.lblKENGEN5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN5.Location = New System.Drawing.Point(399, 82)
        Me.lblKENGEN5.Name = "lblKENGEN5"
        Me.lblKENGEN5.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN5.TabIndex = 278
        Me.lblKENGEN5.Text = "点検・精算"
        '
        'lblKENGEN3
        '
        Me.lblKENGEN3.BackColor = System.Drawing.Color.White
        Me.lblKENGEN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN3.Location = New System.Drawing.Point(399, 54)
        Me.lblKENGEN3.Name = "lblKENGEN3"
        Me.lblKENGEN3.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN3.TabIndex = 277
        Me.lblKENGEN3.Text = "レシート取消・返品"
        '
        'lblKENGEN1
        '
        Me.lblKENGEN1.BackColor = System.Drawing.Color.White
        Me.lblKENGEN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblKENGEN1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKENGEN1.Location = New System.Drawing.Point(399, 26)
        Me.lblKENGEN1.Name = "lblKENGEN1"
        Me.lblKENGEN1.Size = New System.Drawing.Size(120, 15)
        Me.lblKENGEN1.TabIndex = 276
        Me.lblKENGEN1.Text = "売上 入金 釣銭準備金"
        '
        'txtKENGEN
        '
        Me.txtKENGEN.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKENGEN.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKENGEN.Location = New System.Drawing.Point(125, 150)
        Me.txtKENGEN.MaxLength = 1
        Me.txtKENGEN.Name = "txtKENGEN"
        Me.txtKENGEN.Size = New System.Drawing.Size(25, 31)
        Me.txtKENGEN.TabIndex = 41
        Me.txtKENGEN.Text = "1"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 30)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "操作権限"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(91, 329)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 14
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'btnUPDATE
        '
        Me.btnUPDATE.BackColor = System.Drawing.SystemColors.Control
        Me.btnUPDATE.Image = CType(resources.GetObject("btnUPDATE.Image"), System.Drawing.Image)
        Me.btnUPDATE.Location = New System.Drawing.Point(367, 329)
        Me.btnUPDATE.Name = "btnUPDATE"
        Me.btnUPDATE.Size = New System.Drawing.Size(120, 70)
        Me.btnUPDATE.TabIndex = 12
        Me.btnUPDATE.UseVisualStyleBackColor = False
        '
        'txtPSWD
        '
        Me.txtPSWD.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPSWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPSWD.Location = New System.Drawing.Point(125, 115)
        Me.txtPSWD.MaxLength = 4
        Me.txtPSWD.Name = "txtPSWD"
        Me.txtPSWD.Size = New System.Drawing.Size(60, 31)
        Me.txtPSWD.TabIndex = 8
        Me.txtPSWD.Text = "1234"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 115)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 30)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "パスワード"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNAME
        '
        Me.txtNAME.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNAME.Location = New System.Drawing.Point(125, 10)
        Me.txtNAME.MaxLength = 20
        Me.txtNAME.Multiline = True
        Me.txtNAME.Name = "txtNAME"
        Me.txtNAME.Size = New System.Drawing.Size(186, 30)
        Me.txtNAME.TabIndex = 5
        Me.txtNAME.Text = "漢漢漢漢漢漢漢漢漢漢"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(11, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 30)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "担当者名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTSUIKA
        '
        Me.btnTSUIKA.BackColor = System.Drawing.SystemColors.Control
        Me.btnTSUIKA.Image = CType(resources.GetObject("btnTSUIKA.Image"), System.Drawing.Image)
        Me.btnTSUIKA.Location = New System.Drawing.Point(389, 308)
        Me.btnTSUIKA.Name = "btnTSUIKA"
        Me.btnTSUIKA.Size = New System.Drawing.Size(120, 70)
        Me.btnTSUIKA.TabIndex = 39
        Me.btnTSUIKA.UseVisualStyleBackColor = False
        Me.btnTSUIKA.Visible = False
        '
        'btnHENKO
        '
        Me.btnHENKO.BackColor = System.Drawing.SystemColors.Control
        Me.btnHENKO.Image = CType(resources.GetObject("btnHENKO.Image"), System.Drawing.Image)
        Me.btnHENKO.Location = New System.Drawing.Point(406, 288)
        Me.btnHENKO.Name = "btnHENKO"
        Me.btnHENKO.Size = New System.Drawing.Size(120, 70)
        Me.btnHENKO.TabIndex = 40
        Me.btnHENKO.UseVisualStyleBackColor = False
        Me.btnHENKO.Visible = False
        '
        'btnDELETE
        '
        Me.btnDELETE.BackColor = System.Drawing.SystemColors.Control
        Me.btnDELETE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDELETE.Image = CType(resources.GetObject("btnDELETE.Image"), System.Drawing.Image)
        Me.btnDELETE.Location = New System.Drawing.Point(230, 329)
        Me.btnDELETE.Name = "btnDELETE"
        Me.btnDELETE.Size = New System.Drawing.Size(120, 70)
        Me.btnDELETE.TabIndex = 10
        Me.btnDELETE.TabStop = False
        Me.btnDELETE.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(364, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 20)
        Me.Label10.TabIndex = 302
        Me.Label10.Text = "操作可能機能"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(870, 2)
        Me.Label3.TabIndex = 4364
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCODE
        '
        Me.txtCODE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCODE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCODE.Location = New System.Drawing.Point(140, 67)
        Me.txtCODE.MaxLength = 8
        Me.txtCODE.Name = "txtCODE"
        Me.txtCODE.Size = New System.Drawing.Size(90, 30)
        Me.txtCODE.TabIndex = 4360
        Me.txtCODE.Text = "99999999"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(26, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 30)
        Me.Label2.TabIndex = 4363
        Me.Label2.Text = "担当者コード"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm71MNT_担当
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(898, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnPRINT)
        Me.Controls.Add(Me.btnBCLIST)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnCLOSE)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lvwICHIRAN)
        Me.Controls.Add(Me.lblUPDKBN)
        Me.Controls.Add(Me.btnHYOJI)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCODE)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm71MNT_担当"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnPRINT As System.Windows.Forms.Button
    Friend WithEvents btnBCLIST As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picHELP As System.Windows.Forms.PictureBox
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents btnCLOSE As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblERRMSG As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvwICHIRAN As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblUPDKBN As System.Windows.Forms.Label
    Friend WithEvents btnHYOJI As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtpBDAY As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpEDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpSDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN20 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN19 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN18 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN17 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN13 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN12 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN11 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN10 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN16 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN15 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN14 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN9 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN8 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN4 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN2 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN7 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN6 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN5 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN3 As System.Windows.Forms.Label
    Friend WithEvents lblKENGEN1 As System.Windows.Forms.Label
    Friend WithEvents txtKENGEN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents btnUPDATE As System.Windows.Forms.Button
    Friend WithEvents txtPSWD As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNAME As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTSUIKA As System.Windows.Forms.Button
    Friend WithEvents btnHENKO As System.Windows.Forms.Button
    Friend WithEvents btnDELETE As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKANA As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
