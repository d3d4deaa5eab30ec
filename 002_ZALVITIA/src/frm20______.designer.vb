<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm20月間実績帳票))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btnFOCUS = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbPRINTER = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picKIKAN2_ON = New System.Windows.Forms.PictureBox()
        Me.picKIKAN2_OFF = New System.Windows.Forms.PictureBox()
        Me.picKIKAN1_ON = New System.Windows.Forms.PictureBox()
        Me.picKIKAN1_OFF = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlKIKAN1 = New System.Windows.Forms.Panel()
        Me.dtpDATE2 = New System.Windows.Forms.DateTimePicker()
        Me.dtpDATE1 = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pnlTENPO = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.cmbTENPO = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.picTENPO2_ON = New System.Windows.Forms.PictureBox()
        Me.picTENPO2_OFF = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.picTENPO1_ON = New System.Windows.Forms.PictureBox()
        Me.picTENPO1_OFF = New System.Windows.Forms.PictureBox()
        Me.pnlKIKAN2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cmbYYMM1 = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cmbYYMM2 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblKikanStart = New System.Windows.Forms.Label()
        Me.btnCSVFILE = New System.Windows.Forms.Button()
        Me.btnPRINT = New System.Windows.Forms.Button()
        Me.btnPREVIEW = New System.Windows.Forms.Button()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.btnNIPPO = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.picKIKAN2_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKIKAN2_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKIKAN1_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKIKAN1_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKIKAN1.SuspendLayout()
        Me.pnlTENPO.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.picTENPO2_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTENPO2_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTENPO1_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTENPO1_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKIKAN2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 468)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(978, 30)
        Me.StatusStrip1.TabIndex = 4029
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblERRMSG
        '
        Me.lblERRMSG.AutoSize = False
        Me.lblERRMSG.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(500, 25)
        Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btnFOCUS
        '
        Me.btnFOCUS.Location = New System.Drawing.Point(559, 466)
        Me.btnFOCUS.Name = "btnFOCUS"
        Me.btnFOCUS.Size = New System.Drawing.Size(75, 23)
        Me.btnFOCUS.TabIndex = 10147
        Me.btnFOCUS.Text = "btnFOCUS"
        Me.btnFOCUS.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(18, 340)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(391, 27)
        Me.Label12.TabIndex = 10156
        Me.Label12.Text = "プリンターの選択"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Location = New System.Drawing.Point(19, 369)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(390, 77)
        Me.Panel1.TabIndex = 10155
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbPRINTER)
        Me.Panel7.Location = New System.Drawing.Point(14, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(360, 36)
        Me.Panel7.TabIndex = 10219
        '
        'cmbPRINTER
        '
        Me.cmbPRINTER.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPRINTER.FormattingEnabled = True
        Me.cmbPRINTER.Location = New System.Drawing.Point(-1, -1)
        Me.cmbPRINTER.Name = "cmbPRINTER"
        Me.cmbPRINTER.Size = New System.Drawing.Size(360, 36)
        Me.cmbPRINTER.TabIndex = 98
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Controls.Add(Me.pnlKIKAN1)
        Me.Panel2.Controls.Add(Me.pnlTENPO)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.pnlKIKAN2)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Location = New System.Drawing.Point(18, 115)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(940, 221)
        Me.Panel2.TabIndex = 10154
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(52, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 24)
        Me.Label4.TabIndex = 10222
        Me.Label4.Text = "指定"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(52, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 24)
        Me.Label5.TabIndex = 10221
        Me.Label5.Text = "日付"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(155, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 24)
        Me.Label1.TabIndex = 10220
        Me.Label1.Text = "指定"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(155, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 24)
        Me.Label3.TabIndex = 10219
        Me.Label3.Text = "年月"
        '
        'picKIKAN2_ON
        '
        Me.picKIKAN2_ON.Image = CType(resources.GetObject("picKIKAN2_ON.Image"), System.Drawing.Image)
        Me.picKIKAN2_ON.Location = New System.Drawing.Point(106, 4)
        Me.picKIKAN2_ON.Name = "picKIKAN2_ON"
        Me.picKIKAN2_ON.Size = New System.Drawing.Size(48, 48)
        Me.picKIKAN2_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKIKAN2_ON.TabIndex = 10218
        Me.picKIKAN2_ON.TabStop = False
        Me.picKIKAN2_ON.Visible = False
        Me.picKIKAN2_ON.WaitOnLoad = True
        '
        'picKIKAN2_OFF
        '
        Me.picKIKAN2_OFF.Image = CType(resources.GetObject("picKIKAN2_OFF.Image"), System.Drawing.Image)
        Me.picKIKAN2_OFF.Location = New System.Drawing.Point(106, 4)
        Me.picKIKAN2_OFF.Name = "picKIKAN2_OFF"
        Me.picKIKAN2_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picKIKAN2_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKIKAN2_OFF.TabIndex = 10217
        Me.picKIKAN2_OFF.TabStop = False
        '
        'picKIKAN1_ON
        '
        Me.picKIKAN1_ON.Image = CType(resources.GetObject("picKIKAN1_ON.Image"), System.Drawing.Image)
        Me.picKIKAN1_ON.Location = New System.Drawing.Point(2, 4)
        Me.picKIKAN1_ON.Name = "picKIKAN1_ON"
        Me.picKIKAN1_ON.Size = New System.Drawing.Size(48, 48)
        Me.picKIKAN1_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKIKAN1_ON.TabIndex = 10215
        Me.picKIKAN1_ON.TabStop = False
        Me.picKIKAN1_ON.Visible = False
        Me.picKIKAN1_ON.WaitOnLoad = True
        '
        'picKIKAN1_OFF
        '
        Me.picKIKAN1_OFF.Image = CType(resources.GetObject("picKIKAN1_OFF.Image"), System.Drawing.Image)
        Me.picKIKAN1_OFF.Location = New System.Drawing.Point(2, 4)
        Me.picKIKAN1_OFF.Name = "picKIKAN1_OFF"
        Me.picKIKAN1_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picKIKAN1_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKIKAN1_OFF.TabIndex = 10214
        Me.picKIKAN1_OFF.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(157, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 24)
        Me.Label2.TabIndex = 10213
        Me.Label2.Text = "指定"
        '
        'pnlKIKAN1
        '
        Me.pnlKIKAN1.Controls.Add(Me.Panel11)
        Me.pnlKIKAN1.Controls.Add(Me.dtpDATE1)
        Me.pnlKIKAN1.Controls.Add(Me.Label10)
        Me.pnlKIKAN1.Location = New System.Drawing.Point(231, 54)
        Me.pnlKIKAN1.Name = "pnlKIKAN1"
        Me.pnlKIKAN1.Size = New System.Drawing.Size(584, 40)
        Me.pnlKIKAN1.TabIndex = 10211
        '
        'dtpDATE2
        '
        Me.dtpDATE2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpDATE2.Location = New System.Drawing.Point(38, 0)
        Me.dtpDATE2.Name = "dtpDATE2"
        Me.dtpDATE2.Size = New System.Drawing.Size(195, 36)
        Me.dtpDATE2.TabIndex = 10216
        '
        'dtpDATE1
        '
        Me.dtpDATE1.CalendarFont = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpDATE1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpDATE1.Location = New System.Drawing.Point(77, 0)
        Me.dtpDATE1.Name = "dtpDATE1"
        Me.dtpDATE1.Size = New System.Drawing.Size(195, 36)
        Me.dtpDATE1.TabIndex = 10213
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(75, 36)
        Me.Label10.TabIndex = 4134
        Me.Label10.Text = "期間"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(2, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 28)
        Me.Label11.TabIndex = 10215
        Me.Label11.Text = "～"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTENPO
        '
        Me.pnlTENPO.Controls.Add(Me.Panel6)
        Me.pnlTENPO.Controls.Add(Me.Label14)
        Me.pnlTENPO.Location = New System.Drawing.Point(231, 150)
        Me.pnlTENPO.Name = "pnlTENPO"
        Me.pnlTENPO.Size = New System.Drawing.Size(584, 56)
        Me.pnlTENPO.TabIndex = 10202
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cmbTENPO)
        Me.Panel6.Location = New System.Drawing.Point(77, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(423, 40)
        Me.Panel6.TabIndex = 10202
        '
        'cmbTENPO
        '
        Me.cmbTENPO.BackColor = System.Drawing.Color.White
        Me.cmbTENPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTENPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbTENPO.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTENPO.FormattingEnabled = True
        Me.cmbTENPO.Location = New System.Drawing.Point(1, 1)
        Me.cmbTENPO.Name = "cmbTENPO"
        Me.cmbTENPO.Size = New System.Drawing.Size(417, 36)
        Me.cmbTENPO.TabIndex = 10201
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(75, 40)
        Me.Label14.TabIndex = 10200
        Me.Label14.Text = "店舗"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(15, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(181, 27)
        Me.Label16.TabIndex = 4148
        Me.Label16.Text = "集計期間"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(157, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 24)
        Me.Label17.TabIndex = 10199
        Me.Label17.Text = "店舗"
        '
        'picTENPO2_ON
        '
        Me.picTENPO2_ON.Image = CType(resources.GetObject("picTENPO2_ON.Image"), System.Drawing.Image)
        Me.picTENPO2_ON.Location = New System.Drawing.Point(106, 6)
        Me.picTENPO2_ON.Name = "picTENPO2_ON"
        Me.picTENPO2_ON.Size = New System.Drawing.Size(48, 48)
        Me.picTENPO2_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTENPO2_ON.TabIndex = 10198
        Me.picTENPO2_ON.TabStop = False
        Me.picTENPO2_ON.Visible = False
        Me.picTENPO2_ON.WaitOnLoad = True
        '
        'picTENPO2_OFF
        '
        Me.picTENPO2_OFF.Image = CType(resources.GetObject("picTENPO2_OFF.Image"), System.Drawing.Image)
        Me.picTENPO2_OFF.Location = New System.Drawing.Point(106, 6)
        Me.picTENPO2_OFF.Name = "picTENPO2_OFF"
        Me.picTENPO2_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picTENPO2_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTENPO2_OFF.TabIndex = 10197
        Me.picTENPO2_OFF.TabStop = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(15, 115)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(181, 27)
        Me.Label18.TabIndex = 10196
        Me.Label18.Text = "表示店舗"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(53, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 24)
        Me.Label19.TabIndex = 10195
        Me.Label19.Text = "全店"
        '
        'picTENPO1_ON
        '
        Me.picTENPO1_ON.Image = CType(resources.GetObject("picTENPO1_ON.Image"), System.Drawing.Image)
        Me.picTENPO1_ON.Location = New System.Drawing.Point(2, 6)
        Me.picTENPO1_ON.Name = "picTENPO1_ON"
        Me.picTENPO1_ON.Size = New System.Drawing.Size(48, 48)
        Me.picTENPO1_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTENPO1_ON.TabIndex = 10194
        Me.picTENPO1_ON.TabStop = False
        Me.picTENPO1_ON.Visible = False
        Me.picTENPO1_ON.WaitOnLoad = True
        '
        'picTENPO1_OFF
        '
        Me.picTENPO1_OFF.Image = CType(resources.GetObject("picTENPO1_OFF.Image"), System.Drawing.Image)
        Me.picTENPO1_OFF.Location = New System.Drawing.Point(2, 6)
        Me.picTENPO1_OFF.Name = "picTENPO1_OFF"
        Me.picTENPO1_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picTENPO1_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTENPO1_OFF.TabIndex = 10193
        Me.picTENPO1_OFF.TabStop = False
        '
        'pnlKIKAN2
        '
        Me.pnlKIKAN2.Controls.Add(Me.Panel10)
        Me.pnlKIKAN2.Controls.Add(Me.Panel5)
        Me.pnlKIKAN2.Controls.Add(Me.Label8)
        Me.pnlKIKAN2.Location = New System.Drawing.Point(231, 97)
        Me.pnlKIKAN2.Name = "pnlKIKAN2"
        Me.pnlKIKAN2.Size = New System.Drawing.Size(584, 40)
        Me.pnlKIKAN2.TabIndex = 10223
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cmbYYMM1)
        Me.Panel5.Location = New System.Drawing.Point(77, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(195, 36)
        Me.Panel5.TabIndex = 10218
        '
        'cmbYYMM1
        '
        Me.cmbYYMM1.BackColor = System.Drawing.Color.White
        Me.cmbYYMM1.DropDownHeight = 260
        Me.cmbYYMM1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYYMM1.DropDownWidth = 135
        Me.cmbYYMM1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbYYMM1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbYYMM1.FormattingEnabled = True
        Me.cmbYYMM1.IntegralHeight = False
        Me.cmbYYMM1.ItemHeight = 28
        Me.cmbYYMM1.Location = New System.Drawing.Point(0, -2)
        Me.cmbYYMM1.Name = "cmbYYMM1"
        Me.cmbYYMM1.Size = New System.Drawing.Size(190, 36)
        Me.cmbYYMM1.TabIndex = 3868
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cmbYYMM2)
        Me.Panel4.Location = New System.Drawing.Point(38, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(195, 36)
        Me.Panel4.TabIndex = 10217
        '
        'cmbYYMM2
        '
        Me.cmbYYMM2.BackColor = System.Drawing.Color.White
        Me.cmbYYMM2.DropDownHeight = 260
        Me.cmbYYMM2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYYMM2.DropDownWidth = 135
        Me.cmbYYMM2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbYYMM2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbYYMM2.FormattingEnabled = True
        Me.cmbYYMM2.IntegralHeight = False
        Me.cmbYYMM2.ItemHeight = 28
        Me.cmbYYMM2.Location = New System.Drawing.Point(0, -2)
        Me.cmbYYMM2.Name = "cmbYYMM2"
        Me.cmbYYMM2.Size = New System.Drawing.Size(191, 36)
        Me.cmbYYMM2.TabIndex = 10215
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(75, 36)
        Me.Label8.TabIndex = 4134
        Me.Label8.Text = "期間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(2, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 28)
        Me.Label7.TabIndex = 10214
        Me.Label7.Text = "～"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKikanStart
        '
        Me.lblKikanStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblKikanStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKikanStart.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKikanStart.ForeColor = System.Drawing.Color.White
        Me.lblKikanStart.Location = New System.Drawing.Point(18, 86)
        Me.lblKikanStart.Name = "lblKikanStart"
        Me.lblKikanStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKikanStart.Size = New System.Drawing.Size(370, 27)
        Me.lblKikanStart.TabIndex = 10153
        Me.lblKikanStart.Text = "集計条件"
        Me.lblKikanStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCSVFILE
        '
        Me.btnCSVFILE.BackColor = System.Drawing.SystemColors.Control
        Me.btnCSVFILE.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCSVFILE.Image = CType(resources.GetObject("btnCSVFILE.Image"), System.Drawing.Image)
        Me.btnCSVFILE.Location = New System.Drawing.Point(565, 369)
        Me.btnCSVFILE.Name = "btnCSVFILE"
        Me.btnCSVFILE.Size = New System.Drawing.Size(120, 69)
        Me.btnCSVFILE.TabIndex = 10152
        Me.btnCSVFILE.UseVisualStyleBackColor = False
        '
        'btnPRINT
        '
        Me.btnPRINT.BackColor = System.Drawing.SystemColors.Control
        Me.btnPRINT.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPRINT.Image = CType(resources.GetObject("btnPRINT.Image"), System.Drawing.Image)
        Me.btnPRINT.Location = New System.Drawing.Point(700, 369)
        Me.btnPRINT.Name = "btnPRINT"
        Me.btnPRINT.Size = New System.Drawing.Size(120, 69)
        Me.btnPRINT.TabIndex = 10150
        Me.btnPRINT.UseVisualStyleBackColor = False
        '
        'btnPREVIEW
        '
        Me.btnPREVIEW.BackColor = System.Drawing.SystemColors.Control
        Me.btnPREVIEW.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPREVIEW.Image = CType(resources.GetObject("btnPREVIEW.Image"), System.Drawing.Image)
        Me.btnPREVIEW.Location = New System.Drawing.Point(835, 369)
        Me.btnPREVIEW.Name = "btnPREVIEW"
        Me.btnPREVIEW.Size = New System.Drawing.Size(120, 68)
        Me.btnPREVIEW.TabIndex = 10149
        Me.btnPREVIEW.UseVisualStyleBackColor = False
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(430, 369)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 10151
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(978, 50)
        Me.Panel3.TabIndex = 10148
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.White
        Me.lblTITLE.Location = New System.Drawing.Point(50, 10)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(428, 36)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "レポート名称"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNIPPO
        '
        Me.btnNIPPO.BackColor = System.Drawing.SystemColors.Control
        Me.btnNIPPO.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNIPPO.Image = CType(resources.GetObject("btnNIPPO.Image"), System.Drawing.Image)
        Me.btnNIPPO.Location = New System.Drawing.Point(855, 342)
        Me.btnNIPPO.Name = "btnNIPPO"
        Me.btnNIPPO.Size = New System.Drawing.Size(120, 68)
        Me.btnNIPPO.TabIndex = 10157
        Me.btnNIPPO.UseVisualStyleBackColor = False
        Me.btnNIPPO.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.picKIKAN2_ON)
        Me.Panel8.Controls.Add(Me.picKIKAN2_OFF)
        Me.Panel8.Controls.Add(Me.picKIKAN1_ON)
        Me.Panel8.Controls.Add(Me.picKIKAN1_OFF)
        Me.Panel8.Location = New System.Drawing.Point(26, 46)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(199, 55)
        Me.Panel8.TabIndex = 10224
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.picTENPO2_ON)
        Me.Panel9.Controls.Add(Me.picTENPO2_OFF)
        Me.Panel9.Controls.Add(Me.Label19)
        Me.Panel9.Controls.Add(Me.picTENPO1_ON)
        Me.Panel9.Controls.Add(Me.picTENPO1_OFF)
        Me.Panel9.Location = New System.Drawing.Point(25, 144)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(200, 61)
        Me.Panel9.TabIndex = 10225
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Panel4)
        Me.Panel10.Controls.Add(Me.Label7)
        Me.Panel10.Location = New System.Drawing.Point(276, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(240, 38)
        Me.Panel10.TabIndex = 10219
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.dtpDATE2)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Location = New System.Drawing.Point(276, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(240, 38)
        Me.Panel11.TabIndex = 10217
        '
        'frm20月間実績帳票
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(978, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblKikanStart)
        Me.Controls.Add(Me.btnCSVFILE)
        Me.Controls.Add(Me.btnPRINT)
        Me.Controls.Add(Me.btnPREVIEW)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnNIPPO)
        Me.Controls.Add(Me.btnFOCUS)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm20月間実績帳票"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.picKIKAN2_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKIKAN2_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKIKAN1_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKIKAN1_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKIKAN1.ResumeLayout(False)
        Me.pnlTENPO.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.picTENPO2_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTENPO2_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTENPO1_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTENPO1_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKIKAN2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
