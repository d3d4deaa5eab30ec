<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm72MNT_分類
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm72MNT_分類))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnPRINT = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCLOSE = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lvwICHIRAN = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblUPDKBN = New System.Windows.Forms.Label()
        Me.btnHYOJI = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlSAIBUN = New System.Windows.Forms.Panel()
        Me.pnlSAIUPD = New System.Windows.Forms.Panel()
        Me.btnSAIDEL = New System.Windows.Forms.Button()
        Me.btnSAIUPD = New System.Windows.Forms.Button()
        Me.btnSAICAN = New System.Windows.Forms.Button()
        Me.txtSAINAME = New System.Windows.Forms.TextBox()
        Me.txtSAICODE = New System.Windows.Forms.TextBox()
        Me.btnSAIADD = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lvwSAIBUN = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlCHUBUN = New System.Windows.Forms.Panel()
        Me.pnlCHUUPD = New System.Windows.Forms.Panel()
        Me.btnCHUDEL = New System.Windows.Forms.Button()
        Me.btnCHUUPD = New System.Windows.Forms.Button()
        Me.btnCHUCAN = New System.Windows.Forms.Button()
        Me.txtCHUNAME = New System.Windows.Forms.TextBox()
        Me.txtCHUCODE = New System.Windows.Forms.TextBox()
        Me.btnCHUADD = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lvwCHUBUN = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnDELETE = New System.Windows.Forms.Button()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.btnUPDATE = New System.Windows.Forms.Button()
        Me.txtNAME = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnTSUIKA = New System.Windows.Forms.Button()
        Me.btnHENKO = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCODE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.btnIMPORT2 = New System.Windows.Forms.Button()
        Me.btnIMPORT1 = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlSAIBUN.SuspendLayout()
        Me.pnlSAIUPD.SuspendLayout()
        Me.pnlCHUBUN.SuspendLayout()
        Me.pnlCHUUPD.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 24)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnPRINT
        '
        Me.btnPRINT.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnPRINT.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPRINT.ForeColor = System.Drawing.Color.White
        Me.btnPRINT.Location = New System.Drawing.Point(604, 63)
        Me.btnPRINT.Name = "btnPRINT"
        Me.btnPRINT.Size = New System.Drawing.Size(137, 36)
        Me.btnPRINT.TabIndex = 10207
        Me.btnPRINT.Text = "一覧表印刷(F4)"
        Me.btnPRINT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPRINT.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(636, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 21)
        Me.Label8.TabIndex = 10206
        Me.Label8.Text = "コード"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(707, 142)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1, 402)
        Me.Label7.TabIndex = 10205
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(707, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 21)
        Me.Label5.TabIndex = 10198
        Me.Label5.Text = "分類名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCLOSE
        '
        Me.btnCLOSE.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnCLOSE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCLOSE.ForeColor = System.Drawing.Color.White
        Me.btnCLOSE.Location = New System.Drawing.Point(764, 63)
        Me.btnCLOSE.Name = "btnCLOSE"
        Me.btnCLOSE.Size = New System.Drawing.Size(137, 36)
        Me.btnCLOSE.TabIndex = 10197
        Me.btnCLOSE.Text = "閉じる（ESC）"
        Me.btnCLOSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCLOSE.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 564)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(910, 30)
        Me.StatusStrip1.TabIndex = 10204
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
        Me.lvwICHIRAN.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvwICHIRAN.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwICHIRAN.GridLines = True
        Me.lvwICHIRAN.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwICHIRAN.HideSelection = False
        Me.lvwICHIRAN.Location = New System.Drawing.Point(636, 142)
        Me.lvwICHIRAN.MultiSelect = False
        Me.lvwICHIRAN.Name = "lvwICHIRAN"
        Me.lvwICHIRAN.Size = New System.Drawing.Size(265, 402)
        Me.lvwICHIRAN.SmallImageList = Me.ImageList1
        Me.lvwICHIRAN.TabIndex = 10203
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
        'lblUPDKBN
        '
        Me.lblUPDKBN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUPDKBN.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUPDKBN.ForeColor = System.Drawing.Color.Black
        Me.lblUPDKBN.Location = New System.Drawing.Point(303, 67)
        Me.lblUPDKBN.Name = "lblUPDKBN"
        Me.lblUPDKBN.Size = New System.Drawing.Size(108, 30)
        Me.lblUPDKBN.TabIndex = 10202
        Me.lblUPDKBN.Text = "新規追加"
        Me.lblUPDKBN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnHYOJI
        '
        Me.btnHYOJI.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnHYOJI.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHYOJI.Location = New System.Drawing.Point(209, 67)
        Me.btnHYOJI.Name = "btnHYOJI"
        Me.btnHYOJI.Size = New System.Drawing.Size(74, 30)
        Me.btnHYOJI.TabIndex = 10196
        Me.btnHYOJI.Text = "表示"
        Me.btnHYOJI.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnHYOJI.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.pnlSAIBUN)
        Me.Panel1.Controls.Add(Me.pnlCHUBUN)
        Me.Panel1.Controls.Add(Me.btnDELETE)
        Me.Panel1.Controls.Add(Me.btnCANCEL)
        Me.Panel1.Controls.Add(Me.btnUPDATE)
        Me.Panel1.Controls.Add(Me.txtNAME)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnTSUIKA)
        Me.Panel1.Controls.Add(Me.btnHENKO)
        Me.Panel1.Location = New System.Drawing.Point(16, 122)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 422)
        Me.Panel1.TabIndex = 10201
        '
        'pnlSAIBUN
        '
        Me.pnlSAIBUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSAIBUN.Controls.Add(Me.pnlSAIUPD)
        Me.pnlSAIBUN.Controls.Add(Me.btnSAIADD)
        Me.pnlSAIBUN.Controls.Add(Me.Label11)
        Me.pnlSAIBUN.Controls.Add(Me.Label12)
        Me.pnlSAIBUN.Controls.Add(Me.Label13)
        Me.pnlSAIBUN.Controls.Add(Me.Label14)
        Me.pnlSAIBUN.Controls.Add(Me.lvwSAIBUN)
        Me.pnlSAIBUN.Location = New System.Drawing.Point(308, 56)
        Me.pnlSAIBUN.Name = "pnlSAIBUN"
        Me.pnlSAIBUN.Size = New System.Drawing.Size(286, 241)
        Me.pnlSAIBUN.TabIndex = 4377
        '
        'pnlSAIUPD
        '
        Me.pnlSAIUPD.Controls.Add(Me.btnSAIDEL)
        Me.pnlSAIUPD.Controls.Add(Me.btnSAIUPD)
        Me.pnlSAIUPD.Controls.Add(Me.btnSAICAN)
        Me.pnlSAIUPD.Controls.Add(Me.txtSAINAME)
        Me.pnlSAIUPD.Controls.Add(Me.txtSAICODE)
        Me.pnlSAIUPD.Location = New System.Drawing.Point(9, 174)
        Me.pnlSAIUPD.Name = "pnlSAIUPD"
        Me.pnlSAIUPD.Size = New System.Drawing.Size(269, 61)
        Me.pnlSAIUPD.TabIndex = 4375
        '
        'btnSAIDEL
        '
        Me.btnSAIDEL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSAIDEL.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSAIDEL.Location = New System.Drawing.Point(129, 28)
        Me.btnSAIDEL.Name = "btnSAIDEL"
        Me.btnSAIDEL.Size = New System.Drawing.Size(43, 28)
        Me.btnSAIDEL.TabIndex = 4374
        Me.btnSAIDEL.Text = "削除"
        Me.btnSAIDEL.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSAIDEL.UseVisualStyleBackColor = False
        '
        'btnSAIUPD
        '
        Me.btnSAIUPD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSAIUPD.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSAIUPD.Location = New System.Drawing.Point(178, 28)
        Me.btnSAIUPD.Name = "btnSAIUPD"
        Me.btnSAIUPD.Size = New System.Drawing.Size(43, 28)
        Me.btnSAIUPD.TabIndex = 4373
        Me.btnSAIUPD.Text = "追加"
        Me.btnSAIUPD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSAIUPD.UseVisualStyleBackColor = False
        '
        'btnSAICAN
        '
        Me.btnSAICAN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSAICAN.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSAICAN.Location = New System.Drawing.Point(227, 28)
        Me.btnSAICAN.Name = "btnSAICAN"
        Me.btnSAICAN.Size = New System.Drawing.Size(43, 28)
        Me.btnSAICAN.TabIndex = 4372
        Me.btnSAICAN.Text = "中止"
        Me.btnSAICAN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSAICAN.UseVisualStyleBackColor = False
        '
        'txtSAINAME
        '
        Me.txtSAINAME.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSAINAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtSAINAME.Location = New System.Drawing.Point(49, 0)
        Me.txtSAINAME.MaxLength = 20
        Me.txtSAINAME.Name = "txtSAINAME"
        Me.txtSAINAME.Size = New System.Drawing.Size(220, 22)
        Me.txtSAINAME.TabIndex = 4371
        Me.txtSAINAME.Text = "9999"
        '
        'txtSAICODE
        '
        Me.txtSAICODE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSAICODE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSAICODE.Location = New System.Drawing.Point(0, 0)
        Me.txtSAICODE.MaxLength = 4
        Me.txtSAICODE.Name = "txtSAICODE"
        Me.txtSAICODE.Size = New System.Drawing.Size(50, 22)
        Me.txtSAICODE.TabIndex = 4370
        Me.txtSAICODE.Text = "9999"
        Me.txtSAICODE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSAIADD
        '
        Me.btnSAIADD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSAIADD.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSAIADD.Location = New System.Drawing.Point(205, 2)
        Me.btnSAIADD.Name = "btnSAIADD"
        Me.btnSAIADD.Size = New System.Drawing.Size(74, 28)
        Me.btnSAIADD.TabIndex = 4369
        Me.btnSAIADD.Text = "新規追加"
        Me.btnSAIADD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSAIADD.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SteelBlue
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(58, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1, 114)
        Me.Label11.TabIndex = 4368
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.SteelBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(9, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 18)
        Me.Label12.TabIndex = 4367
        Me.Label12.Text = "コード"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.SteelBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(58, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(220, 18)
        Me.Label13.TabIndex = 4366
        Me.Label13.Text = "細分類名"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.SteelBlue
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 30)
        Me.Label14.TabIndex = 4047
        Me.Label14.Text = "細分類"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvwSAIBUN
        '
        Me.lvwSAIBUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwSAIBUN.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.lvwSAIBUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwSAIBUN.FullRowSelect = True
        Me.lvwSAIBUN.GridLines = True
        Me.lvwSAIBUN.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSAIBUN.HideSelection = False
        Me.lvwSAIBUN.Location = New System.Drawing.Point(9, 54)
        Me.lvwSAIBUN.Name = "lvwSAIBUN"
        Me.lvwSAIBUN.Size = New System.Drawing.Size(269, 116)
        Me.lvwSAIBUN.TabIndex = 4046
        Me.lvwSAIBUN.UseCompatibleStateImageBehavior = False
        Me.lvwSAIBUN.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 0
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "コード"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 50
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "施設"
        Me.ColumnHeader6.Width = 200
        '
        'pnlCHUBUN
        '
        Me.pnlCHUBUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCHUBUN.Controls.Add(Me.pnlCHUUPD)
        Me.pnlCHUBUN.Controls.Add(Me.btnCHUADD)
        Me.pnlCHUBUN.Controls.Add(Me.Label10)
        Me.pnlCHUBUN.Controls.Add(Me.Label6)
        Me.pnlCHUBUN.Controls.Add(Me.Label9)
        Me.pnlCHUBUN.Controls.Add(Me.Label1)
        Me.pnlCHUBUN.Controls.Add(Me.lvwCHUBUN)
        Me.pnlCHUBUN.Location = New System.Drawing.Point(11, 56)
        Me.pnlCHUBUN.Name = "pnlCHUBUN"
        Me.pnlCHUBUN.Size = New System.Drawing.Size(286, 241)
        Me.pnlCHUBUN.TabIndex = 4376
        '
        'pnlCHUUPD
        '
        Me.pnlCHUUPD.Controls.Add(Me.btnCHUDEL)
        Me.pnlCHUUPD.Controls.Add(Me.btnCHUUPD)
        Me.pnlCHUUPD.Controls.Add(Me.btnCHUCAN)
        Me.pnlCHUUPD.Controls.Add(Me.txtCHUNAME)
        Me.pnlCHUUPD.Controls.Add(Me.txtCHUCODE)
        Me.pnlCHUUPD.Location = New System.Drawing.Point(9, 174)
        Me.pnlCHUUPD.Name = "pnlCHUUPD"
        Me.pnlCHUUPD.Size = New System.Drawing.Size(269, 61)
        Me.pnlCHUUPD.TabIndex = 4375
        '
        'btnCHUDEL
        '
        Me.btnCHUDEL.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCHUDEL.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHUDEL.Location = New System.Drawing.Point(129, 28)
        Me.btnCHUDEL.Name = "btnCHUDEL"
        Me.btnCHUDEL.Size = New System.Drawing.Size(43, 28)
        Me.btnCHUDEL.TabIndex = 4374
        Me.btnCHUDEL.Text = "削除"
        Me.btnCHUDEL.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCHUDEL.UseVisualStyleBackColor = False
        '
        'btnCHUUPD
        '
        Me.btnCHUUPD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCHUUPD.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHUUPD.Location = New System.Drawing.Point(178, 28)
        Me.btnCHUUPD.Name = "btnCHUUPD"
        Me.btnCHUUPD.Size = New System.Drawing.Size(43, 28)
        Me.btnCHUUPD.TabIndex = 4373
        Me.btnCHUUPD.Text = "追加"
        Me.btnCHUUPD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCHUUPD.UseVisualStyleBackColor = False
        '
        'btnCHUCAN
        '
        Me.btnCHUCAN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCHUCAN.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHUCAN.Location = New System.Drawing.Point(227, 28)
        Me.btnCHUCAN.Name = "btnCHUCAN"
        Me.btnCHUCAN.Size = New System.Drawing.Size(43, 28)
        Me.btnCHUCAN.TabIndex = 4372
        Me.btnCHUCAN.Text = "中止"
        Me.btnCHUCAN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCHUCAN.UseVisualStyleBackColor = False
        '
        'txtCHUNAME
        '
        Me.txtCHUNAME.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCHUNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCHUNAME.Location = New System.Drawing.Point(49, 0)
        Me.txtCHUNAME.MaxLength = 20
        Me.txtCHUNAME.Name = "txtCHUNAME"
        Me.txtCHUNAME.Size = New System.Drawing.Size(220, 22)
        Me.txtCHUNAME.TabIndex = 4371
        Me.txtCHUNAME.Text = "9999"
        '
        'txtCHUCODE
        '
        Me.txtCHUCODE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCHUCODE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCHUCODE.Location = New System.Drawing.Point(0, 0)
        Me.txtCHUCODE.MaxLength = 4
        Me.txtCHUCODE.Name = "txtCHUCODE"
        Me.txtCHUCODE.Size = New System.Drawing.Size(50, 22)
        Me.txtCHUCODE.TabIndex = 4370
        Me.txtCHUCODE.Text = "9999"
        Me.txtCHUCODE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCHUADD
        '
        Me.btnCHUADD.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnCHUADD.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCHUADD.Location = New System.Drawing.Point(205, 2)
        Me.btnCHUADD.Name = "btnCHUADD"
        Me.btnCHUADD.Size = New System.Drawing.Size(74, 28)
        Me.btnCHUADD.TabIndex = 4369
        Me.btnCHUADD.Text = "新規追加"
        Me.btnCHUADD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCHUADD.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.SteelBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(58, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(1, 114)
        Me.Label10.TabIndex = 4368
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(9, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 18)
        Me.Label6.TabIndex = 4367
        Me.Label6.Text = "コード"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SteelBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(58, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(220, 18)
        Me.Label9.TabIndex = 4366
        Me.Label9.Text = "中分類名"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 30)
        Me.Label1.TabIndex = 4047
        Me.Label1.Text = "中分類"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvwCHUBUN
        '
        Me.lvwCHUBUN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwCHUBUN.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvwCHUBUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwCHUBUN.FullRowSelect = True
        Me.lvwCHUBUN.GridLines = True
        Me.lvwCHUBUN.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwCHUBUN.HideSelection = False
        Me.lvwCHUBUN.Location = New System.Drawing.Point(9, 54)
        Me.lvwCHUBUN.Name = "lvwCHUBUN"
        Me.lvwCHUBUN.Size = New System.Drawing.Size(269, 116)
        Me.lvwCHUBUN.TabIndex = 4046
        Me.lvwCHUBUN.UseCompatibleStateImageBehavior = False
        Me.lvwCHUBUN.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "コード"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 50
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "施設"
        Me.ColumnHeader3.Width = 200
        '
        'btnDELETE
        '
        Me.btnDELETE.BackColor = System.Drawing.SystemColors.Control
        Me.btnDELETE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDELETE.Image = CType(resources.GetObject("btnDELETE.Image"), System.Drawing.Image)
        Me.btnDELETE.Location = New System.Drawing.Point(331, 331)
        Me.btnDELETE.Name = "btnDELETE"
        Me.btnDELETE.Size = New System.Drawing.Size(120, 70)
        Me.btnDELETE.TabIndex = 10
        Me.btnDELETE.TabStop = False
        Me.btnDELETE.UseVisualStyleBackColor = False
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(20, 331)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 9
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'btnUPDATE
        '
        Me.btnUPDATE.BackColor = System.Drawing.SystemColors.Control
        Me.btnUPDATE.Image = CType(resources.GetObject("btnUPDATE.Image"), System.Drawing.Image)
        Me.btnUPDATE.Location = New System.Drawing.Point(461, 331)
        Me.btnUPDATE.Name = "btnUPDATE"
        Me.btnUPDATE.Size = New System.Drawing.Size(120, 70)
        Me.btnUPDATE.TabIndex = 8
        Me.btnUPDATE.UseVisualStyleBackColor = False
        '
        'txtNAME
        '
        Me.txtNAME.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNAME.Location = New System.Drawing.Point(125, 10)
        Me.txtNAME.MaxLength = 10
        Me.txtNAME.Multiline = True
        Me.txtNAME.Name = "txtNAME"
        Me.txtNAME.Size = New System.Drawing.Size(195, 30)
        Me.txtNAME.TabIndex = 4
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
        Me.Label4.Text = "分類名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTSUIKA
        '
        Me.btnTSUIKA.BackColor = System.Drawing.SystemColors.Control
        Me.btnTSUIKA.Image = CType(resources.GetObject("btnTSUIKA.Image"), System.Drawing.Image)
        Me.btnTSUIKA.Location = New System.Drawing.Point(482, 310)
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
        Me.btnHENKO.Location = New System.Drawing.Point(503, 290)
        Me.btnHENKO.Name = "btnHENKO"
        Me.btnHENKO.Size = New System.Drawing.Size(120, 70)
        Me.btnHENKO.TabIndex = 40
        Me.btnHENKO.UseVisualStyleBackColor = False
        Me.btnHENKO.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.DimGray
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(890, 2)
        Me.Label3.TabIndex = 10200
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCODE
        '
        Me.txtCODE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCODE.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtCODE.Location = New System.Drawing.Point(141, 67)
        Me.txtCODE.MaxLength = 4
        Me.txtCODE.Name = "txtCODE"
        Me.txtCODE.Size = New System.Drawing.Size(50, 30)
        Me.txtCODE.TabIndex = 10195
        Me.txtCODE.Text = "9999"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(27, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 30)
        Me.Label2.TabIndex = 10199
        Me.Label2.Text = "分類コード"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Controls.Add(Me.btnIMPORT2)
        Me.Panel3.Controls.Add(Me.btnIMPORT1)
        Me.Panel3.Location = New System.Drawing.Point(0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(915, 45)
        Me.Panel3.TabIndex = 10194
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(865, 2)
        Me.picHELP.Name = "picHELP"
        Me.picHELP.Size = New System.Drawing.Size(40, 40)
        Me.picHELP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHELP.TabIndex = 10193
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
        Me.lblTITLE.Text = "商品分類設定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnIMPORT2
        '
        Me.btnIMPORT2.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnIMPORT2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnIMPORT2.ForeColor = System.Drawing.Color.White
        Me.btnIMPORT2.Location = New System.Drawing.Point(580, 10)
        Me.btnIMPORT2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnIMPORT2.Name = "btnIMPORT2"
        Me.btnIMPORT2.Size = New System.Drawing.Size(155, 24)
        Me.btnIMPORT2.TabIndex = 10192
        Me.btnIMPORT2.Text = "細分類マスタ インポート"
        Me.btnIMPORT2.UseVisualStyleBackColor = False
        '
        'btnIMPORT1
        '
        Me.btnIMPORT1.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnIMPORT1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnIMPORT1.ForeColor = System.Drawing.Color.White
        Me.btnIMPORT1.Location = New System.Drawing.Point(417, 10)
        Me.btnIMPORT1.Margin = New System.Windows.Forms.Padding(4)
        Me.btnIMPORT1.Name = "btnIMPORT1"
        Me.btnIMPORT1.Size = New System.Drawing.Size(155, 24)
        Me.btnIMPORT1.TabIndex = 10191
        Me.btnIMPORT1.Text = "分類マスタ インポート"
        Me.btnIMPORT1.UseVisualStyleBackColor = False
        '
        'frm72MNT_分類
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(910, 594)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPRINT)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCLOSE)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lvwICHIRAN)
        Me.Controls.Add(Me.lblUPDKBN)
        Me.Controls.Add(Me.btnHYOJI)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCODE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm72MNT_分類"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlSAIBUN.ResumeLayout(False)
        Me.pnlSAIUPD.ResumeLayout(False)
        Me.pnlSAIUPD.PerformLayout()
        Me.pnlCHUBUN.ResumeLayout(False)
        Me.pnlCHUUPD.ResumeLayout(False)
        Me.pnlCHUUPD.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btnPRINT As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCLOSE As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblERRMSG As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lvwICHIRAN As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblUPDKBN As System.Windows.Forms.Label
    Friend WithEvents btnHYOJI As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlSAIBUN As System.Windows.Forms.Panel
    Friend WithEvents pnlSAIUPD As System.Windows.Forms.Panel
    Friend WithEvents btnSAIDEL As System.Windows.Forms.Button
    Friend WithEvents btnSAIUPD As System.Windows.Forms.Button
    Friend WithEvents btnSAICAN As System.Windows.Forms.Button
    Friend WithEvents txtSAINAME As System.Windows.Forms.TextBox
    Friend WithEvents txtSAICODE As System.Windows.Forms.TextBox
    Friend WithEvents btnSAIADD As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lvwSAIBUN As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlCHUBUN As System.Windows.Forms.Panel
    Friend WithEvents pnlCHUUPD As System.Windows.Forms.Panel
    Friend WithEvents btnCHUDEL As System.Windows.Forms.Button
    Friend WithEvents btnCHUUPD As System.Windows.Forms.Button
    Friend WithEvents btnCHUCAN As System.Windows.Forms.Button
    Friend WithEvents txtCHUNAME As System.Windows.Forms.TextBox
    Friend WithEvents txtCHUCODE As System.Windows.Forms.TextBox
    Friend WithEvents btnCHUADD As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lvwCHUBUN As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDELETE As System.Windows.Forms.Button
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents btnUPDATE As System.Windows.Forms.Button
    Friend WithEvents txtNAME As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnTSUIKA As System.Windows.Forms.Button
    Friend WithEvents btnHENKO As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picHELP As System.Windows.Forms.PictureBox
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents btnIMPORT2 As System.Windows.Forms.Button
    Friend WithEvents btnIMPORT1 As System.Windows.Forms.Button
End Class
