<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm54OTC在庫一覧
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm54OTC在庫一覧))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.timZAIKO = New System.Windows.Forms.Timer(Me.components)
        Me.timSTART = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSTART = New System.Windows.Forms.Button()
        Me.cmbBUMON = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbSHIIRE = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbNENGETSU = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.picSEL3_ON = New System.Windows.Forms.PictureBox()
        Me.picSEL3_OFF = New System.Windows.Forms.PictureBox()
        Me.lblZEN_KISYU = New System.Windows.Forms.Label()
        Me.lblGEN_KISYU = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.picSEL1_ON = New System.Windows.Forms.PictureBox()
        Me.picSEL1_OFF = New System.Windows.Forms.PictureBox()
        Me.picSEL2_ON = New System.Windows.Forms.PictureBox()
        Me.picSEL2_OFF = New System.Windows.Forms.PictureBox()
        Me.cmbTENPO = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblSORT2 = New System.Windows.Forms.Label()
        Me.lblSORT1 = New System.Windows.Forms.Label()
        Me.pnlRIREKI = New System.Windows.Forms.Panel()
        Me.picRIREKI_OFF = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lvwRIREKI = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSYUKEI = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnlJANCD = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnKENSAKU = New System.Windows.Forms.Button()
        Me.txtJANCD = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnREPORT1 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblListTitle = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lvwZaikoList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.btnCLOSE = New System.Windows.Forms.Button()
        Me.lblZEN_KIMATSU = New System.Windows.Forms.Label()
        Me.lblGEN_KIMATSU = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.picSEL3_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSEL3_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSEL1_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSEL1_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSEL2_ON, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSEL2_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRIREKI.SuspendLayout()
        CType(Me.picRIREKI_OFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlJANCD.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 736)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1364, 30)
        Me.StatusStrip1.TabIndex = 10359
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
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnSTART
        '
        Me.btnSTART.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnSTART.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSTART.ForeColor = System.Drawing.Color.White
        Me.btnSTART.Location = New System.Drawing.Point(627, 71)
        Me.btnSTART.Name = "btnSTART"
        Me.btnSTART.Size = New System.Drawing.Size(85, 33)
        Me.btnSTART.TabIndex = 10284
        Me.btnSTART.Text = "検索開始"
        Me.btnSTART.UseVisualStyleBackColor = False
        Me.btnSTART.Visible = False
        '
        'cmbBUMON
        '
        Me.cmbBUMON.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBUMON.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBUMON.FormattingEnabled = True
        Me.cmbBUMON.Location = New System.Drawing.Point(463, 71)
        Me.cmbBUMON.Name = "cmbBUMON"
        Me.cmbBUMON.Size = New System.Drawing.Size(130, 31)
        Me.cmbBUMON.TabIndex = 10320
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label33.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(376, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 32)
        Me.Label33.TabIndex = 10321
        Me.Label33.Text = "部門"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(462, 70)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(132, 33)
        Me.Label34.TabIndex = 10322
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSHIIRE
        '
        Me.cmbSHIIRE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSHIIRE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSHIIRE.FormattingEnabled = True
        Me.cmbSHIIRE.Location = New System.Drawing.Point(107, 110)
        Me.cmbSHIIRE.Name = "cmbSHIIRE"
        Me.cmbSHIIRE.Size = New System.Drawing.Size(246, 31)
        Me.cmbSHIIRE.TabIndex = 10281
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label44.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(20, 109)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(83, 32)
        Me.Label44.TabIndex = 10282
        Me.Label44.Text = "仕入先"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(106, 109)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(248, 33)
        Me.Label25.TabIndex = 10285
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbNENGETSU
        '
        Me.cmbNENGETSU.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNENGETSU.FormattingEnabled = True
        Me.cmbNENGETSU.Location = New System.Drawing.Point(1174, 101)
        Me.cmbNENGETSU.Name = "cmbNENGETSU"
        Me.cmbNENGETSU.Size = New System.Drawing.Size(150, 27)
        Me.cmbNENGETSU.TabIndex = 10319
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(1169, 76)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 28)
        Me.Label30.TabIndex = 10318
        Me.Label30.Text = "月末在庫"
        '
        'picSEL3_ON
        '
        Me.picSEL3_ON.Image = CType(resources.GetObject("picSEL3_ON.Image"), System.Drawing.Image)
        Me.picSEL3_ON.Location = New System.Drawing.Point(1117, 80)
        Me.picSEL3_ON.Name = "picSEL3_ON"
        Me.picSEL3_ON.Size = New System.Drawing.Size(48, 48)
        Me.picSEL3_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL3_ON.TabIndex = 10317
        Me.picSEL3_ON.TabStop = False
        Me.picSEL3_ON.Visible = False
        Me.picSEL3_ON.WaitOnLoad = True
        '
        'picSEL3_OFF
        '
        Me.picSEL3_OFF.Image = CType(resources.GetObject("picSEL3_OFF.Image"), System.Drawing.Image)
        Me.picSEL3_OFF.Location = New System.Drawing.Point(1117, 80)
        Me.picSEL3_OFF.Name = "picSEL3_OFF"
        Me.picSEL3_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picSEL3_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL3_OFF.TabIndex = 10316
        Me.picSEL3_OFF.TabStop = False
        '
        'lblZEN_KISYU
        '
        Me.lblZEN_KISYU.BackColor = System.Drawing.Color.Transparent
        Me.lblZEN_KISYU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZEN_KISYU.ForeColor = System.Drawing.Color.Black
        Me.lblZEN_KISYU.Location = New System.Drawing.Point(1001, 100)
        Me.lblZEN_KISYU.Name = "lblZEN_KISYU"
        Me.lblZEN_KISYU.Size = New System.Drawing.Size(103, 19)
        Me.lblZEN_KISYU.TabIndex = 10312
        Me.lblZEN_KISYU.Text = "期首 9999/99/99"
        '
        'lblGEN_KISYU
        '
        Me.lblGEN_KISYU.BackColor = System.Drawing.Color.Transparent
        Me.lblGEN_KISYU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGEN_KISYU.ForeColor = System.Drawing.Color.Black
        Me.lblGEN_KISYU.Location = New System.Drawing.Point(829, 100)
        Me.lblGEN_KISYU.Name = "lblGEN_KISYU"
        Me.lblGEN_KISYU.Size = New System.Drawing.Size(103, 19)
        Me.lblGEN_KISYU.TabIndex = 10310
        Me.lblGEN_KISYU.Text = "期首 9999/99/99"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(997, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 28)
        Me.Label1.TabIndex = 10272
        Me.Label1.Text = "前期末在庫"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(824, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 28)
        Me.Label21.TabIndex = 10271
        Me.Label21.Text = "現在在庫"
        '
        'picSEL1_ON
        '
        Me.picSEL1_ON.Image = CType(resources.GetObject("picSEL1_ON.Image"), System.Drawing.Image)
        Me.picSEL1_ON.Location = New System.Drawing.Point(772, 80)
        Me.picSEL1_ON.Name = "picSEL1_ON"
        Me.picSEL1_ON.Size = New System.Drawing.Size(48, 48)
        Me.picSEL1_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL1_ON.TabIndex = 10252
        Me.picSEL1_ON.TabStop = False
        Me.picSEL1_ON.Visible = False
        Me.picSEL1_ON.WaitOnLoad = True
        '
        'picSEL1_OFF
        '
        Me.picSEL1_OFF.Image = CType(resources.GetObject("picSEL1_OFF.Image"), System.Drawing.Image)
        Me.picSEL1_OFF.Location = New System.Drawing.Point(772, 80)
        Me.picSEL1_OFF.Name = "picSEL1_OFF"
        Me.picSEL1_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picSEL1_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL1_OFF.TabIndex = 10251
        Me.picSEL1_OFF.TabStop = False
        '
        'picSEL2_ON
        '
        Me.picSEL2_ON.Image = CType(resources.GetObject("picSEL2_ON.Image"), System.Drawing.Image)
        Me.picSEL2_ON.Location = New System.Drawing.Point(945, 80)
        Me.picSEL2_ON.Name = "picSEL2_ON"
        Me.picSEL2_ON.Size = New System.Drawing.Size(48, 48)
        Me.picSEL2_ON.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL2_ON.TabIndex = 10255
        Me.picSEL2_ON.TabStop = False
        Me.picSEL2_ON.Visible = False
        Me.picSEL2_ON.WaitOnLoad = True
        '
        'picSEL2_OFF
        '
        Me.picSEL2_OFF.Image = CType(resources.GetObject("picSEL2_OFF.Image"), System.Drawing.Image)
        Me.picSEL2_OFF.Location = New System.Drawing.Point(945, 80)
        Me.picSEL2_OFF.Name = "picSEL2_OFF"
        Me.picSEL2_OFF.Size = New System.Drawing.Size(48, 48)
        Me.picSEL2_OFF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSEL2_OFF.TabIndex = 10254
        Me.picSEL2_OFF.TabStop = False
        '
        'cmbTENPO
        '
        Me.cmbTENPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTENPO.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTENPO.FormattingEnabled = True
        Me.cmbTENPO.Location = New System.Drawing.Point(107, 71)
        Me.cmbTENPO.Name = "cmbTENPO"
        Me.cmbTENPO.Size = New System.Drawing.Size(246, 31)
        Me.cmbTENPO.TabIndex = 10393
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label37.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(20, 70)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(83, 32)
        Me.Label37.TabIndex = 10394
        Me.Label37.Text = "店　舗"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(106, 70)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(248, 33)
        Me.Label38.TabIndex = 10395
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSORT2
        '
        Me.lblSORT2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSORT2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSORT2.ForeColor = System.Drawing.Color.Black
        Me.lblSORT2.Location = New System.Drawing.Point(701, 170)
        Me.lblSORT2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSORT2.Name = "lblSORT2"
        Me.lblSORT2.Size = New System.Drawing.Size(24, 18)
        Me.lblSORT2.TabIndex = 10392
        Me.lblSORT2.Text = "▼"
        Me.lblSORT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSORT1
        '
        Me.lblSORT1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSORT1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSORT1.ForeColor = System.Drawing.Color.Black
        Me.lblSORT1.Location = New System.Drawing.Point(363, 170)
        Me.lblSORT1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSORT1.Name = "lblSORT1"
        Me.lblSORT1.Size = New System.Drawing.Size(24, 18)
        Me.lblSORT1.TabIndex = 10391
        Me.lblSORT1.Text = "▼"
        Me.lblSORT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRIREKI
        '
        Me.pnlRIREKI.Controls.Add(Me.picRIREKI_OFF)
        Me.pnlRIREKI.Controls.Add(Me.Label23)
        Me.pnlRIREKI.Controls.Add(Me.Label20)
        Me.pnlRIREKI.Controls.Add(Me.Label16)
        Me.pnlRIREKI.Controls.Add(Me.Label12)
        Me.pnlRIREKI.Controls.Add(Me.Label4)
        Me.pnlRIREKI.Controls.Add(Me.Label2)
        Me.pnlRIREKI.Controls.Add(Me.Label5)
        Me.pnlRIREKI.Controls.Add(Me.lvwRIREKI)
        Me.pnlRIREKI.Controls.Add(Me.Label26)
        Me.pnlRIREKI.Location = New System.Drawing.Point(1094, 147)
        Me.pnlRIREKI.Name = "pnlRIREKI"
        Me.pnlRIREKI.Size = New System.Drawing.Size(258, 128)
        Me.pnlRIREKI.TabIndex = 10382
        '
        'picRIREKI_OFF
        '
        Me.picRIREKI_OFF.Image = CType(resources.GetObject("picRIREKI_OFF.Image"), System.Drawing.Image)
        Me.picRIREKI_OFF.Location = New System.Drawing.Point(225, 2)
        Me.picRIREKI_OFF.Name = "picRIREKI_OFF"
        Me.picRIREKI_OFF.Size = New System.Drawing.Size(31, 18)
        Me.picRIREKI_OFF.TabIndex = 10305
        Me.picRIREKI_OFF.TabStop = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.DarkGray
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(237, 42)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(1, 544)
        Me.Label23.TabIndex = 10303
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.DarkGray
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(158, 42)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(1, 544)
        Me.Label20.TabIndex = 10302
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.DarkGray
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(109, 42)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(1, 544)
        Me.Label16.TabIndex = 10301
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(237, 22)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 21)
        Me.Label12.TabIndex = 10300
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(158, 22)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 21)
        Me.Label4.TabIndex = 10299
        Me.Label4.Text = "入出庫数量"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(109, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 21)
        Me.Label2.TabIndex = 10298
        Me.Label2.Text = "区分"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 22)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 21)
        Me.Label5.TabIndex = 10296
        Me.Label5.Text = "入出庫日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvwRIREKI
        '
        Me.lvwRIREKI.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lvwRIREKI.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwRIREKI.FullRowSelect = True
        Me.lvwRIREKI.GridLines = True
        Me.lvwRIREKI.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwRIREKI.Location = New System.Drawing.Point(0, 42)
        Me.lvwRIREKI.Margin = New System.Windows.Forms.Padding(4)
        Me.lvwRIREKI.Name = "lvwRIREKI"
        Me.lvwRIREKI.Size = New System.Drawing.Size(258, 517)
        Me.lvwRIREKI.TabIndex = 10295
        Me.lvwRIREKI.UseCompatibleStateImageBehavior = False
        Me.lvwRIREKI.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "連番"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 108
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "仕入先"
        Me.ColumnHeader11.Width = 49
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "部門"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 79
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(-1, 1)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(124, 21)
        Me.Label26.TabIndex = 10304
        Me.Label26.Text = "入出庫履歴"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(730, 169)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 21)
        Me.Label7.TabIndex = 10372
        Me.Label7.Text = "部門"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSYUKEI
        '
        Me.lblSYUKEI.BackColor = System.Drawing.Color.Salmon
        Me.lblSYUKEI.Font = New System.Drawing.Font("メイリオ", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSYUKEI.Location = New System.Drawing.Point(385, 233)
        Me.lblSYUKEI.Name = "lblSYUKEI"
        Me.lblSYUKEI.Size = New System.Drawing.Size(391, 101)
        Me.lblSYUKEI.TabIndex = 10389
        Me.lblSYUKEI.Text = "集　計　中"
        Me.lblSYUKEI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSYUKEI.Visible = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.DarkGray
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(1061, 190)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(1, 516)
        Me.Label31.TabIndex = 10386
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.DarkGray
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(997, 190)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(1, 516)
        Me.Label29.TabIndex = 10385
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(997, 169)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 21)
        Me.Label27.TabIndex = 10384
        Me.Label27.Text = "発注数"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(933, 169)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 21)
        Me.Label24.TabIndex = 10383
        Me.Label24.Text = "発注点"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlJANCD
        '
        Me.pnlJANCD.Controls.Add(Me.Label32)
        Me.pnlJANCD.Controls.Add(Me.btnKENSAKU)
        Me.pnlJANCD.Controls.Add(Me.txtJANCD)
        Me.pnlJANCD.Controls.Add(Me.Label35)
        Me.pnlJANCD.Location = New System.Drawing.Point(371, 109)
        Me.pnlJANCD.Name = "pnlJANCD"
        Me.pnlJANCD.Size = New System.Drawing.Size(342, 36)
        Me.pnlJANCD.TabIndex = 10381
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Label32.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Image = CType(resources.GetObject("Label32.Image"), System.Drawing.Image)
        Me.Label32.Location = New System.Drawing.Point(5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 32)
        Me.Label32.TabIndex = 10283
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnKENSAKU
        '
        Me.btnKENSAKU.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnKENSAKU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKENSAKU.ForeColor = System.Drawing.Color.White
        Me.btnKENSAKU.Location = New System.Drawing.Point(295, 0)
        Me.btnKENSAKU.Name = "btnKENSAKU"
        Me.btnKENSAKU.Size = New System.Drawing.Size(46, 34)
        Me.btnKENSAKU.TabIndex = 10242
        Me.btnKENSAKU.Text = "表示"
        Me.btnKENSAKU.UseVisualStyleBackColor = False
        '
        'txtJANCD
        '
        Me.txtJANCD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtJANCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJANCD.Location = New System.Drawing.Point(92, 7)
        Me.txtJANCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJANCD.MaxLength = 16
        Me.txtJANCD.Name = "txtJANCD"
        Me.txtJANCD.Size = New System.Drawing.Size(200, 21)
        Me.txtJANCD.TabIndex = 10242
        Me.txtJANCD.Text = "12345678901234"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(91, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(203, 32)
        Me.Label35.TabIndex = 10284
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnREPORT1
        '
        Me.btnREPORT1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnREPORT1.Image = CType(resources.GetObject("btnREPORT1.Image"), System.Drawing.Image)
        Me.btnREPORT1.Location = New System.Drawing.Point(1210, 567)
        Me.btnREPORT1.Name = "btnREPORT1"
        Me.btnREPORT1.Size = New System.Drawing.Size(120, 70)
        Me.btnREPORT1.TabIndex = 10380
        Me.btnREPORT1.UseVisualStyleBackColor = True
        Me.btnREPORT1.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(1061, 169)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 21)
        Me.Label22.TabIndex = 10378
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DarkGray
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(772, 190)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1, 516)
        Me.Label11.TabIndex = 10377
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.DarkGray
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(234, 190)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(1, 516)
        Me.Label19.TabIndex = 10375
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(68, 169)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(167, 21)
        Me.Label18.TabIndex = 10374
        Me.Label18.Text = "仕入先"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.DarkGray
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(933, 190)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(1, 516)
        Me.Label17.TabIndex = 10373
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(772, 169)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 21)
        Me.Label3.TabIndex = 10371
        Me.Label3.Text = "原価"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(392, 169)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(339, 21)
        Me.Label15.TabIndex = 10370
        Me.Label15.Text = "商　品　名"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(864, 169)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 21)
        Me.Label14.TabIndex = 10369
        Me.Label14.Text = "在庫数量"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(15, 169)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 21)
        Me.Label6.TabIndex = 10368
        Me.Label6.Text = "連番"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(234, 169)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(159, 21)
        Me.Label13.TabIndex = 10367
        Me.Label13.Text = "ＪＡＮコード"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DarkGray
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(864, 190)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(1, 516)
        Me.Label10.TabIndex = 10366
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.DarkGray
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(730, 190)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(1, 516)
        Me.Label9.TabIndex = 10365
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(392, 190)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(1, 516)
        Me.Label8.TabIndex = 10364
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblListTitle
        '
        Me.lblListTitle.AutoSize = True
        Me.lblListTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblListTitle.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListTitle.ForeColor = System.Drawing.Color.Black
        Me.lblListTitle.Location = New System.Drawing.Point(14, 147)
        Me.lblListTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblListTitle.Name = "lblListTitle"
        Me.lblListTitle.Size = New System.Drawing.Size(70, 23)
        Me.lblListTitle.TabIndex = 10363
        Me.lblListTitle.Text = "在庫一覧"
        Me.lblListTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.DarkGray
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(68, 190)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(1, 516)
        Me.Label28.TabIndex = 10362
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lvwZaikoList
        '
        Me.lvwZaikoList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader9, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader8, Me.ColumnHeader10, Me.ColumnHeader5, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvwZaikoList.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvwZaikoList.FullRowSelect = True
        Me.lvwZaikoList.GridLines = True
        Me.lvwZaikoList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwZaikoList.Location = New System.Drawing.Point(15, 189)
        Me.lvwZaikoList.Margin = New System.Windows.Forms.Padding(4)
        Me.lvwZaikoList.Name = "lvwZaikoList"
        Me.lvwZaikoList.Size = New System.Drawing.Size(1067, 518)
        Me.lvwZaikoList.TabIndex = 10361
        Me.lvwZaikoList.UseCompatibleStateImageBehavior = False
        Me.lvwZaikoList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 0
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "連番"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 51
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "仕入先"
        Me.ColumnHeader9.Width = 165
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ＪＡＮコード"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 158
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "商品名"
        Me.ColumnHeader4.Width = 340
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "部門"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 42
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "原価"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 90
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "在庫数量"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 70
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "発注点"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader13.Width = 65
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "発注数"
        Me.ColumnHeader14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader14.Width = 65
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(0, 10)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1365, 50)
        Me.Panel3.TabIndex = 10360
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(1316, 5)
        Me.picHELP.Name = "picHELP"
        Me.picHELP.Size = New System.Drawing.Size(40, 40)
        Me.picHELP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHELP.TabIndex = 4014
        Me.picHELP.TabStop = False
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.White
        Me.lblTITLE.Location = New System.Drawing.Point(67, 5)
        Me.lblTITLE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(500, 45)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "OTC・一般品在庫管理　在庫一覧"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCLOSE
        '
        Me.btnCLOSE.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCLOSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCLOSE.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCLOSE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCLOSE.Image = CType(resources.GetObject("btnCLOSE.Image"), System.Drawing.Image)
        Me.btnCLOSE.Location = New System.Drawing.Point(1210, 655)
        Me.btnCLOSE.Name = "btnCLOSE"
        Me.btnCLOSE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCLOSE.Size = New System.Drawing.Size(120, 70)
        Me.btnCLOSE.TabIndex = 10400
        Me.btnCLOSE.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCLOSE.UseVisualStyleBackColor = False
        '
        'lblZEN_KIMATSU
        '
        Me.lblZEN_KIMATSU.BackColor = System.Drawing.Color.Transparent
        Me.lblZEN_KIMATSU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZEN_KIMATSU.ForeColor = System.Drawing.Color.Black
        Me.lblZEN_KIMATSU.Location = New System.Drawing.Point(1001, 114)
        Me.lblZEN_KIMATSU.Name = "lblZEN_KIMATSU"
        Me.lblZEN_KIMATSU.Size = New System.Drawing.Size(103, 19)
        Me.lblZEN_KIMATSU.TabIndex = 10390
        Me.lblZEN_KIMATSU.Text = "期首 9999/99/99"
        '
        'lblGEN_KIMATSU
        '
        Me.lblGEN_KIMATSU.BackColor = System.Drawing.Color.Transparent
        Me.lblGEN_KIMATSU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGEN_KIMATSU.ForeColor = System.Drawing.Color.Black
        Me.lblGEN_KIMATSU.Location = New System.Drawing.Point(829, 114)
        Me.lblGEN_KIMATSU.Name = "lblGEN_KIMATSU"
        Me.lblGEN_KIMATSU.Size = New System.Drawing.Size(103, 19)
        Me.lblGEN_KIMATSU.TabIndex = 10389
        Me.lblGEN_KIMATSU.Text = "期首 9999/99/99"
        '
        'frm54OTC在庫一覧
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(1364, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSTART)
        Me.Controls.Add(Me.lblZEN_KIMATSU)
        Me.Controls.Add(Me.cmbBUMON)
        Me.Controls.Add(Me.btnCLOSE)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.lblGEN_KIMATSU)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.cmbSHIIRE)
        Me.Controls.Add(Me.cmbTENPO)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.lblSORT2)
        Me.Controls.Add(Me.cmbNENGETSU)
        Me.Controls.Add(Me.lblSORT1)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.pnlRIREKI)
        Me.Controls.Add(Me.picSEL3_ON)
        Me.Controls.Add(Me.picSEL3_OFF)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblZEN_KISYU)
        Me.Controls.Add(Me.lblSYUKEI)
        Me.Controls.Add(Me.lblGEN_KISYU)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.pnlJANCD)
        Me.Controls.Add(Me.picSEL1_ON)
        Me.Controls.Add(Me.picSEL1_OFF)
        Me.Controls.Add(Me.btnREPORT1)
        Me.Controls.Add(Me.picSEL2_ON)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.picSEL2_OFF)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblListTitle)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.lvwZaikoList)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm54OTC在庫一覧"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.picSEL3_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSEL3_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSEL1_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSEL1_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSEL2_ON, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSEL2_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRIREKI.ResumeLayout(False)
        CType(Me.picRIREKI_OFF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlJANCD.ResumeLayout(False)
        Me.pnlJANCD.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lblERRMSG As ToolStripStatusLabel
    Friend WithEvents timZAIKO As Timer
    Friend WithEvents timSTART As Timer
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents btnSTART As Button
    Friend WithEvents cmbBUMON As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents cmbNENGETSU As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents picSEL3_ON As PictureBox
    Friend WithEvents picSEL3_OFF As PictureBox
    Friend WithEvents lblZEN_KISYU As Label
    Friend WithEvents lblGEN_KISYU As Label
    Friend WithEvents cmbSHIIRE As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents picSEL1_ON As PictureBox
    Friend WithEvents picSEL1_OFF As PictureBox
    Friend WithEvents picSEL2_ON As PictureBox
    Friend WithEvents picSEL2_OFF As PictureBox
    Friend WithEvents Label25 As Label
    Friend WithEvents cmbTENPO As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents lblSORT2 As Label
    Friend WithEvents lblSORT1 As Label
    Friend WithEvents pnlRIREKI As Panel
    Friend WithEvents picRIREKI_OFF As PictureBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lvwRIREKI As ListView
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ColumnHeader7 As ColumnHeader
    Friend WithEvents ColumnHeader11 As ColumnHeader
    Friend WithEvents ColumnHeader12 As ColumnHeader
    Friend WithEvents Label26 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblSYUKEI As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents pnlJANCD As Panel
    Friend WithEvents Label32 As Label
    Friend WithEvents btnKENSAKU As Button
    Friend WithEvents txtJANCD As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents btnREPORT1 As Button
    Friend WithEvents Label22 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblListTitle As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents lvwZaikoList As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader9 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader8 As ColumnHeader
    Friend WithEvents ColumnHeader10 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader13 As ColumnHeader
    Friend WithEvents ColumnHeader14 As ColumnHeader
    Friend WithEvents Panel3 As Panel
    Friend WithEvents picHELP As PictureBox
    Friend WithEvents lblTITLE As Label
    Public WithEvents btnCLOSE As Button
    Friend WithEvents lblZEN_KIMATSU As Label
    Friend WithEvents lblGEN_KIMATSU As Label
End Class
