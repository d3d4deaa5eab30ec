Partial Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm80MNT_仕訳基本))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnRESET = New System.Windows.Forms.Button()
        Me.btnDOWN = New System.Windows.Forms.Button()
        Me.btnUP = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtFLD_F20 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E20 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B20 = New System.Windows.Forms.Label()
        Me.lblFLD_A20 = New System.Windows.Forms.Label()
        Me.txtFLD_D20 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C20 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F19 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E19 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B19 = New System.Windows.Forms.Label()
        Me.lblFLD_A19 = New System.Windows.Forms.Label()
        Me.txtFLD_D19 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C19 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F18 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E18 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B18 = New System.Windows.Forms.Label()
        Me.lblFLD_A18 = New System.Windows.Forms.Label()
        Me.txtFLD_D18 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C18 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F17 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E17 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B17 = New System.Windows.Forms.Label()
        Me.lblFLD_A17 = New System.Windows.Forms.Label()
        Me.txtFLD_D17 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C17 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F16 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E16 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B16 = New System.Windows.Forms.Label()
        Me.lblFLD_A16 = New System.Windows.Forms.Label()
        Me.txtFLD_D16 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C16 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F15 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E15 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B15 = New System.Windows.Forms.Label()
        Me.lblFLD_A15 = New System.Windows.Forms.Label()
        Me.txtFLD_D15 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C15 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F14 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E14 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B14 = New System.Windows.Forms.Label()
        Me.lblFLD_A14 = New System.Windows.Forms.Label()
        Me.txtFLD_D14 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C14 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F13 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E13 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B13 = New System.Windows.Forms.Label()
        Me.lblFLD_A13 = New System.Windows.Forms.Label()
        Me.txtFLD_D13 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C13 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F12 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E12 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B12 = New System.Windows.Forms.Label()
        Me.lblFLD_A12 = New System.Windows.Forms.Label()
        Me.txtFLD_D12 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C12 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F11 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E11 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B11 = New System.Windows.Forms.Label()
        Me.lblFLD_A11 = New System.Windows.Forms.Label()
        Me.txtFLD_D11 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C11 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F10 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E10 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B10 = New System.Windows.Forms.Label()
        Me.lblFLD_A10 = New System.Windows.Forms.Label()
        Me.txtFLD_D10 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C10 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F09 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E09 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B09 = New System.Windows.Forms.Label()
        Me.lblFLD_A09 = New System.Windows.Forms.Label()
        Me.txtFLD_D09 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C09 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F08 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E08 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B08 = New System.Windows.Forms.Label()
        Me.lblFLD_A08 = New System.Windows.Forms.Label()
        Me.txtFLD_D08 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C08 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F07 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E07 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B07 = New System.Windows.Forms.Label()
        Me.lblFLD_A07 = New System.Windows.Forms.Label()
        Me.txtFLD_D07 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C07 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F06 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E06 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B06 = New System.Windows.Forms.Label()
        Me.lblFLD_A06 = New System.Windows.Forms.Label()
        Me.txtFLD_D06 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C06 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F05 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E05 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B05 = New System.Windows.Forms.Label()
        Me.lblFLD_A05 = New System.Windows.Forms.Label()
        Me.txtFLD_D05 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C05 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F04 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E04 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B04 = New System.Windows.Forms.Label()
        Me.lblFLD_A04 = New System.Windows.Forms.Label()
        Me.txtFLD_D04 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C04 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F03 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E03 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B03 = New System.Windows.Forms.Label()
        Me.lblFLD_A03 = New System.Windows.Forms.Label()
        Me.txtFLD_D03 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C03 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F02 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E02 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B02 = New System.Windows.Forms.Label()
        Me.lblFLD_A02 = New System.Windows.Forms.Label()
        Me.txtFLD_D02 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C02 = New System.Windows.Forms.TextBox()
        Me.txtFLD_F01 = New System.Windows.Forms.TextBox()
        Me.txtFLD_E01 = New System.Windows.Forms.TextBox()
        Me.lblFLD_B01 = New System.Windows.Forms.Label()
        Me.lblFLD_A01 = New System.Windows.Forms.Label()
        Me.txtFLD_D01 = New System.Windows.Forms.TextBox()
        Me.txtFLD_C01 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblTBLNAME = New System.Windows.Forms.Label()
        Me.btnCLOSE = New System.Windows.Forms.Button()
        Me.cmbKUBUN = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnEXPORT = New System.Windows.Forms.Button()
        Me.btnIMPORT = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(-1, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(910, 45)
        Me.Panel3.TabIndex = 10022
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(860, 2)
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
        Me.lblTITLE.Location = New System.Drawing.Point(50, 7)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(242, 36)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "仕訳基本設定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Lavender
        Me.Panel2.Controls.Add(Me.btnRESET)
        Me.Panel2.Controls.Add(Me.btnDOWN)
        Me.Panel2.Controls.Add(Me.btnUP)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Location = New System.Drawing.Point(15, 110)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(873, 480)
        Me.Panel2.TabIndex = 10023
        '
        'btnRESET
        '
        Me.btnRESET.BackColor = System.Drawing.Color.Navy
        Me.btnRESET.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRESET.ForeColor = System.Drawing.Color.White
        Me.btnRESET.Location = New System.Drawing.Point(40, 427)
        Me.btnRESET.Name = "btnRESET"
        Me.btnRESET.Size = New System.Drawing.Size(114, 32)
        Me.btnRESET.TabIndex = 10266
        Me.btnRESET.Text = "初期値に戻す"
        Me.btnRESET.UseVisualStyleBackColor = False
        Me.btnRESET.Visible = False
        '
        'btnDOWN
        '
        Me.btnDOWN.BackColor = System.Drawing.Color.Navy
        Me.btnDOWN.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDOWN.ForeColor = System.Drawing.Color.White
        Me.btnDOWN.Location = New System.Drawing.Point(747, 427)
        Me.btnDOWN.Name = "btnDOWN"
        Me.btnDOWN.Size = New System.Drawing.Size(114, 32)
        Me.btnDOWN.TabIndex = 10264
        Me.btnDOWN.Text = "▼"
        Me.btnDOWN.UseVisualStyleBackColor = False
        '
        'btnUP
        '
        Me.btnUP.BackColor = System.Drawing.Color.Navy
        Me.btnUP.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUP.ForeColor = System.Drawing.Color.White
        Me.btnUP.Location = New System.Drawing.Point(616, 427)
        Me.btnUP.Name = "btnUP"
        Me.btnUP.Size = New System.Drawing.Size(114, 32)
        Me.btnUP.TabIndex = 10263
        Me.btnUP.Text = "▲"
        Me.btnUP.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SlateGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtFLD_F20)
        Me.Panel4.Controls.Add(Me.txtFLD_E20)
        Me.Panel4.Controls.Add(Me.lblFLD_B20)
        Me.Panel4.Controls.Add(Me.lblFLD_A20)
        Me.Panel4.Controls.Add(Me.txtFLD_D20)
        Me.Panel4.Controls.Add(Me.txtFLD_C20)
        Me.Panel4.Controls.Add(Me.txtFLD_F19)
        Me.Panel4.Controls.Add(Me.txtFLD_E19)
        Me.Panel4.Controls.Add(Me.lblFLD_B19)
        Me.Panel4.Controls.Add(Me.lblFLD_A19)
        Me.Panel4.Controls.Add(Me.txtFLD_D19)
        Me.Panel4.Controls.Add(Me.txtFLD_C19)
        Me.Panel4.Controls.Add(Me.txtFLD_F18)
        Me.Panel4.Controls.Add(Me.txtFLD_E18)
        Me.Panel4.Controls.Add(Me.lblFLD_B18)
        Me.Panel4.Controls.Add(Me.lblFLD_A18)
        Me.Panel4.Controls.Add(Me.txtFLD_D18)
        Me.Panel4.Controls.Add(Me.txtFLD_C18)
        Me.Panel4.Controls.Add(Me.txtFLD_F17)
        Me.Panel4.Controls.Add(Me.txtFLD_E17)
        Me.Panel4.Controls.Add(Me.lblFLD_B17)
        Me.Panel4.Controls.Add(Me.lblFLD_A17)
        Me.Panel4.Controls.Add(Me.txtFLD_D17)
        Me.Panel4.Controls.Add(Me.txtFLD_C17)
        Me.Panel4.Controls.Add(Me.txtFLD_F16)
        Me.Panel4.Controls.Add(Me.txtFLD_E16)
        Me.Panel4.Controls.Add(Me.lblFLD_B16)
        Me.Panel4.Controls.Add(Me.lblFLD_A16)
        Me.Panel4.Controls.Add(Me.txtFLD_D16)
        Me.Panel4.Controls.Add(Me.txtFLD_C16)
        Me.Panel4.Controls.Add(Me.txtFLD_F15)
        Me.Panel4.Controls.Add(Me.txtFLD_E15)
        Me.Panel4.Controls.Add(Me.lblFLD_B15)
        Me.Panel4.Controls.Add(Me.lblFLD_A15)
        Me.Panel4.Controls.Add(Me.txtFLD_D15)
        Me.Panel4.Controls.Add(Me.txtFLD_C15)
        Me.Panel4.Controls.Add(Me.txtFLD_F14)
        Me.Panel4.Controls.Add(Me.txtFLD_E14)
        Me.Panel4.Controls.Add(Me.lblFLD_B14)
        Me.Panel4.Controls.Add(Me.lblFLD_A14)
        Me.Panel4.Controls.Add(Me.txtFLD_D14)
        Me.Panel4.Controls.Add(Me.txtFLD_C14)
        Me.Panel4.Controls.Add(Me.txtFLD_F13)
        Me.Panel4.Controls.Add(Me.txtFLD_E13)
        Me.Panel4.Controls.Add(Me.lblFLD_B13)
        Me.Panel4.Controls.Add(Me.lblFLD_A13)
        Me.Panel4.Controls.Add(Me.txtFLD_D13)
        Me.Panel4.Controls.Add(Me.txtFLD_C13)
        Me.Panel4.Controls.Add(Me.txtFLD_F12)
        Me.Panel4.Controls.Add(Me.txtFLD_E12)
        Me.Panel4.Controls.Add(Me.lblFLD_B12)
        Me.Panel4.Controls.Add(Me.lblFLD_A12)
        Me.Panel4.Controls.Add(Me.txtFLD_D12)
        Me.Panel4.Controls.Add(Me.txtFLD_C12)
        Me.Panel4.Controls.Add(Me.txtFLD_F11)
        Me.Panel4.Controls.Add(Me.txtFLD_E11)
        Me.Panel4.Controls.Add(Me.lblFLD_B11)
        Me.Panel4.Controls.Add(Me.lblFLD_A11)
        Me.Panel4.Controls.Add(Me.txtFLD_D11)
        Me.Panel4.Controls.Add(Me.txtFLD_C11)
        Me.Panel4.Controls.Add(Me.txtFLD_F10)
        Me.Panel4.Controls.Add(Me.txtFLD_E10)
        Me.Panel4.Controls.Add(Me.lblFLD_B10)
        Me.Panel4.Controls.Add(Me.lblFLD_A10)
        Me.Panel4.Controls.Add(Me.txtFLD_D10)
        Me.Panel4.Controls.Add(Me.txtFLD_C10)
        Me.Panel4.Controls.Add(Me.txtFLD_F09)
        Me.Panel4.Controls.Add(Me.txtFLD_E09)
        Me.Panel4.Controls.Add(Me.lblFLD_B09)
        Me.Panel4.Controls.Add(Me.lblFLD_A09)
        Me.Panel4.Controls.Add(Me.txtFLD_D09)
        Me.Panel4.Controls.Add(Me.txtFLD_C09)
        Me.Panel4.Controls.Add(Me.txtFLD_F08)
        Me.Panel4.Controls.Add(Me.txtFLD_E08)
        Me.Panel4.Controls.Add(Me.lblFLD_B08)
        Me.Panel4.Controls.Add(Me.lblFLD_A08)
        Me.Panel4.Controls.Add(Me.txtFLD_D08)
        Me.Panel4.Controls.Add(Me.txtFLD_C08)
        Me.Panel4.Controls.Add(Me.txtFLD_F07)
        Me.Panel4.Controls.Add(Me.txtFLD_E07)
        Me.Panel4.Controls.Add(Me.lblFLD_B07)
        Me.Panel4.Controls.Add(Me.lblFLD_A07)
        Me.Panel4.Controls.Add(Me.txtFLD_D07)
        Me.Panel4.Controls.Add(Me.txtFLD_C07)
        Me.Panel4.Controls.Add(Me.txtFLD_F06)
        Me.Panel4.Controls.Add(Me.txtFLD_E06)
        Me.Panel4.Controls.Add(Me.lblFLD_B06)
        Me.Panel4.Controls.Add(Me.lblFLD_A06)
        Me.Panel4.Controls.Add(Me.txtFLD_D06)
        Me.Panel4.Controls.Add(Me.txtFLD_C06)
        Me.Panel4.Controls.Add(Me.txtFLD_F05)
        Me.Panel4.Controls.Add(Me.txtFLD_E05)
        Me.Panel4.Controls.Add(Me.lblFLD_B05)
        Me.Panel4.Controls.Add(Me.lblFLD_A05)
        Me.Panel4.Controls.Add(Me.txtFLD_D05)
        Me.Panel4.Controls.Add(Me.txtFLD_C05)
        Me.Panel4.Controls.Add(Me.txtFLD_F04)
        Me.Panel4.Controls.Add(Me.txtFLD_E04)
        Me.Panel4.Controls.Add(Me.lblFLD_B04)
        Me.Panel4.Controls.Add(Me.lblFLD_A04)
        Me.Panel4.Controls.Add(Me.txtFLD_D04)
        Me.Panel4.Controls.Add(Me.txtFLD_C04)
        Me.Panel4.Controls.Add(Me.txtFLD_F03)
        Me.Panel4.Controls.Add(Me.txtFLD_E03)
        Me.Panel4.Controls.Add(Me.lblFLD_B03)
        Me.Panel4.Controls.Add(Me.lblFLD_A03)
        Me.Panel4.Controls.Add(Me.txtFLD_D03)
        Me.Panel4.Controls.Add(Me.txtFLD_C03)
        Me.Panel4.Controls.Add(Me.txtFLD_F02)
        Me.Panel4.Controls.Add(Me.txtFLD_E02)
        Me.Panel4.Controls.Add(Me.lblFLD_B02)
        Me.Panel4.Controls.Add(Me.lblFLD_A02)
        Me.Panel4.Controls.Add(Me.txtFLD_D02)
        Me.Panel4.Controls.Add(Me.txtFLD_C02)
        Me.Panel4.Controls.Add(Me.txtFLD_F01)
        Me.Panel4.Controls.Add(Me.txtFLD_E01)
        Me.Panel4.Controls.Add(Me.lblFLD_B01)
        Me.Panel4.Controls.Add(Me.lblFLD_A01)
        Me.Panel4.Controls.Add(Me.txtFLD_D01)
        Me.Panel4.Controls.Add(Me.txtFLD_C01)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.lblTBLNAME)
        Me.Panel4.Location = New System.Drawing.Point(14, 23)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(844, 395)
        Me.Panel4.TabIndex = 10265
        '
        'txtFLD_F20
        '
        Me.txtFLD_F20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F20.Location = New System.Drawing.Point(576, 375)
        Me.txtFLD_F20.Name = "txtFLD_F20"
        Me.txtFLD_F20.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F20.TabIndex = 10252
        '
        'txtFLD_E20
        '
        Me.txtFLD_E20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E20.Location = New System.Drawing.Point(511, 375)
        Me.txtFLD_E20.Name = "txtFLD_E20"
        Me.txtFLD_E20.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E20.TabIndex = 10251
        '
        'lblFLD_B20
        '
        Me.lblFLD_B20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B20.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B20.Location = New System.Drawing.Point(48, 375)
        Me.lblFLD_B20.Name = "lblFLD_B20"
        Me.lblFLD_B20.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B20.TabIndex = 10250
        Me.lblFLD_B20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A20
        '
        Me.lblFLD_A20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A20.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A20.Location = New System.Drawing.Point(-1, 375)
        Me.lblFLD_A20.Name = "lblFLD_A20"
        Me.lblFLD_A20.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A20.TabIndex = 10249
        Me.lblFLD_A20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D20
        '
        Me.txtFLD_D20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D20.Location = New System.Drawing.Point(312, 375)
        Me.txtFLD_D20.Name = "txtFLD_D20"
        Me.txtFLD_D20.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D20.TabIndex = 10248
        '
        'txtFLD_C20
        '
        Me.txtFLD_C20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C20.Location = New System.Drawing.Point(247, 375)
        Me.txtFLD_C20.Name = "txtFLD_C20"
        Me.txtFLD_C20.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C20.TabIndex = 10247
        Me.txtFLD_C20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F19
        '
        Me.txtFLD_F19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F19.Location = New System.Drawing.Point(576, 357)
        Me.txtFLD_F19.Name = "txtFLD_F19"
        Me.txtFLD_F19.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F19.TabIndex = 10244
        '
        'txtFLD_E19
        '
        Me.txtFLD_E19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E19.Location = New System.Drawing.Point(511, 357)
        Me.txtFLD_E19.Name = "txtFLD_E19"
        Me.txtFLD_E19.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E19.TabIndex = 10243
        '
        'lblFLD_B19
        '
        Me.lblFLD_B19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B19.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B19.Location = New System.Drawing.Point(48, 357)
        Me.lblFLD_B19.Name = "lblFLD_B19"
        Me.lblFLD_B19.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B19.TabIndex = 10242
        Me.lblFLD_B19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A19
        '
        Me.lblFLD_A19.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A19.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A19.Location = New System.Drawing.Point(-1, 357)
        Me.lblFLD_A19.Name = "lblFLD_A19"
        Me.lblFLD_A19.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A19.TabIndex = 10241
        Me.lblFLD_A19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D19
        '
        Me.txtFLD_D19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D19.Location = New System.Drawing.Point(312, 357)
        Me.txtFLD_D19.Name = "txtFLD_D19"
        Me.txtFLD_D19.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D19.TabIndex = 10240
        '
        'txtFLD_C19
        '
        Me.txtFLD_C19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C19.Location = New System.Drawing.Point(247, 357)
        Me.txtFLD_C19.Name = "txtFLD_C19"
        Me.txtFLD_C19.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C19.TabIndex = 10239
        Me.txtFLD_C19.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F18
        '
        Me.txtFLD_F18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F18.Location = New System.Drawing.Point(576, 339)
        Me.txtFLD_F18.Name = "txtFLD_F18"
        Me.txtFLD_F18.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F18.TabIndex = 10236
        '
        'txtFLD_E18
        '
        Me.txtFLD_E18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E18.Location = New System.Drawing.Point(511, 339)
        Me.txtFLD_E18.Name = "txtFLD_E18"
        Me.txtFLD_E18.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E18.TabIndex = 10235
        '
        'lblFLD_B18
        '
        Me.lblFLD_B18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B18.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B18.Location = New System.Drawing.Point(48, 339)
        Me.lblFLD_B18.Name = "lblFLD_B18"
        Me.lblFLD_B18.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B18.TabIndex = 10234
        Me.lblFLD_B18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A18
        '
        Me.lblFLD_A18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A18.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A18.Location = New System.Drawing.Point(-1, 339)
        Me.lblFLD_A18.Name = "lblFLD_A18"
        Me.lblFLD_A18.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A18.TabIndex = 10233
        Me.lblFLD_A18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D18
        '
        Me.txtFLD_D18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D18.Location = New System.Drawing.Point(312, 339)
        Me.txtFLD_D18.Name = "txtFLD_D18"
        Me.txtFLD_D18.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D18.TabIndex = 10232
        '
        'txtFLD_C18
        '
        Me.txtFLD_C18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C18.Location = New System.Drawing.Point(247, 339)
        Me.txtFLD_C18.Name = "txtFLD_C18"
        Me.txtFLD_C18.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C18.TabIndex = 10231
        Me.txtFLD_C18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F17
        '
        Me.txtFLD_F17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F17.Location = New System.Drawing.Point(576, 321)
        Me.txtFLD_F17.Name = "txtFLD_F17"
        Me.txtFLD_F17.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F17.TabIndex = 10228
        '
        'txtFLD_E17
        '
        Me.txtFLD_E17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E17.Location = New System.Drawing.Point(511, 321)
        Me.txtFLD_E17.Name = "txtFLD_E17"
        Me.txtFLD_E17.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E17.TabIndex = 10227
        '
        'lblFLD_B17
        '
        Me.lblFLD_B17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B17.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B17.Location = New System.Drawing.Point(48, 321)
        Me.lblFLD_B17.Name = "lblFLD_B17"
        Me.lblFLD_B17.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B17.TabIndex = 10226
        Me.lblFLD_B17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A17
        '
        Me.lblFLD_A17.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A17.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A17.Location = New System.Drawing.Point(-1, 321)
        Me.lblFLD_A17.Name = "lblFLD_A17"
        Me.lblFLD_A17.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A17.TabIndex = 10225
        Me.lblFLD_A17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D17
        '
        Me.txtFLD_D17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D17.Location = New System.Drawing.Point(312, 321)
        Me.txtFLD_D17.Name = "txtFLD_D17"
        Me.txtFLD_D17.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D17.TabIndex = 10224
        '
        'txtFLD_C17
        '
        Me.txtFLD_C17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C17.Location = New System.Drawing.Point(247, 321)
        Me.txtFLD_C17.Name = "txtFLD_C17"
        Me.txtFLD_C17.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C17.TabIndex = 10223
        Me.txtFLD_C17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F16
        '
        Me.txtFLD_F16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F16.Location = New System.Drawing.Point(576, 303)
        Me.txtFLD_F16.Name = "txtFLD_F16"
        Me.txtFLD_F16.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F16.TabIndex = 10218
        '
        'txtFLD_E16
        '
        Me.txtFLD_E16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E16.Location = New System.Drawing.Point(511, 303)
        Me.txtFLD_E16.Name = "txtFLD_E16"
        Me.txtFLD_E16.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E16.TabIndex = 10217
        '
        'lblFLD_B16
        '
        Me.lblFLD_B16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B16.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B16.Location = New System.Drawing.Point(48, 303)
        Me.lblFLD_B16.Name = "lblFLD_B16"
        Me.lblFLD_B16.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B16.TabIndex = 10216
        Me.lblFLD_B16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A16
        '
        Me.lblFLD_A16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A16.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A16.Location = New System.Drawing.Point(-1, 303)
        Me.lblFLD_A16.Name = "lblFLD_A16"
        Me.lblFLD_A16.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A16.TabIndex = 10215
        Me.lblFLD_A16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D16
        '
        Me.txtFLD_D16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D16.Location = New System.Drawing.Point(312, 303)
        Me.txtFLD_D16.Name = "txtFLD_D16"
        Me.txtFLD_D16.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D16.TabIndex = 10214
        '
        'txtFLD_C16
        '
        Me.txtFLD_C16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C16.Location = New System.Drawing.Point(247, 303)
        Me.txtFLD_C16.Name = "txtFLD_C16"
        Me.txtFLD_C16.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C16.TabIndex = 10213
        Me.txtFLD_C16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F15
        '
        Me.txtFLD_F15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F15.Location = New System.Drawing.Point(576, 285)
        Me.txtFLD_F15.Name = "txtFLD_F15"
        Me.txtFLD_F15.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F15.TabIndex = 10201
        '
        'txtFLD_E15
        '
        Me.txtFLD_E15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E15.Location = New System.Drawing.Point(511, 285)
        Me.txtFLD_E15.Name = "txtFLD_E15"
        Me.txtFLD_E15.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E15.TabIndex = 10200
        '
        'lblFLD_B15
        '
        Me.lblFLD_B15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B15.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B15.Location = New System.Drawing.Point(48, 285)
        Me.lblFLD_B15.Name = "lblFLD_B15"
        Me.lblFLD_B15.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B15.TabIndex = 10199
        Me.lblFLD_B15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A15
        '
        Me.lblFLD_A15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A15.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A15.Location = New System.Drawing.Point(-1, 285)
        Me.lblFLD_A15.Name = "lblFLD_A15"
        Me.lblFLD_A15.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A15.TabIndex = 10198
        Me.lblFLD_A15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D15
        '
        Me.txtFLD_D15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D15.Location = New System.Drawing.Point(312, 285)
        Me.txtFLD_D15.Name = "txtFLD_D15"
        Me.txtFLD_D15.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D15.TabIndex = 10197
        '
        'txtFLD_C15
        '
        Me.txtFLD_C15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C15.Location = New System.Drawing.Point(247, 285)
        Me.txtFLD_C15.Name = "txtFLD_C15"
        Me.txtFLD_C15.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C15.TabIndex = 10196
        Me.txtFLD_C15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F14
        '
        Me.txtFLD_F14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F14.Location = New System.Drawing.Point(576, 267)
        Me.txtFLD_F14.Name = "txtFLD_F14"
        Me.txtFLD_F14.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F14.TabIndex = 10193
        '
        'txtFLD_E14
        '
        Me.txtFLD_E14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E14.Location = New System.Drawing.Point(511, 267)
        Me.txtFLD_E14.Name = "txtFLD_E14"
        Me.txtFLD_E14.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E14.TabIndex = 10192
        '
        'lblFLD_B14
        '
        Me.lblFLD_B14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B14.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B14.Location = New System.Drawing.Point(48, 267)
        Me.lblFLD_B14.Name = "lblFLD_B14"
        Me.lblFLD_B14.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B14.TabIndex = 10191
        Me.lblFLD_B14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A14
        '
        Me.lblFLD_A14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A14.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A14.Location = New System.Drawing.Point(-1, 267)
        Me.lblFLD_A14.Name = "lblFLD_A14"
        Me.lblFLD_A14.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A14.TabIndex = 10190
        Me.lblFLD_A14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D14
        '
        Me.txtFLD_D14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D14.Location = New System.Drawing.Point(312, 267)
        Me.txtFLD_D14.Name = "txtFLD_D14"
        Me.txtFLD_D14.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D14.TabIndex = 10189
        '
        'txtFLD_C14
        '
        Me.txtFLD_C14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C14.Location = New System.Drawing.Point(247, 267)
        Me.txtFLD_C14.Name = "txtFLD_C14"
        Me.txtFLD_C14.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C14.TabIndex = 10188
        Me.txtFLD_C14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F13
        '
        Me.txtFLD_F13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F13.Location = New System.Drawing.Point(576, 249)
        Me.txtFLD_F13.Name = "txtFLD_F13"
        Me.txtFLD_F13.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F13.TabIndex = 10185
        '
        'txtFLD_E13
        '
        Me.txtFLD_E13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E13.Location = New System.Drawing.Point(511, 249)
        Me.txtFLD_E13.Name = "txtFLD_E13"
        Me.txtFLD_E13.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E13.TabIndex = 10184
        '
        'lblFLD_B13
        '
        Me.lblFLD_B13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B13.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B13.Location = New System.Drawing.Point(48, 249)
        Me.lblFLD_B13.Name = "lblFLD_B13"
        Me.lblFLD_B13.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B13.TabIndex = 10183
        Me.lblFLD_B13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A13
        '
        Me.lblFLD_A13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A13.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A13.Location = New System.Drawing.Point(-1, 249)
        Me.lblFLD_A13.Name = "lblFLD_A13"
        Me.lblFLD_A13.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A13.TabIndex = 10182
        Me.lblFLD_A13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D13
        '
        Me.txtFLD_D13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D13.Location = New System.Drawing.Point(312, 249)
        Me.txtFLD_D13.Name = "txtFLD_D13"
        Me.txtFLD_D13.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D13.TabIndex = 10181
        '
        'txtFLD_C13
        '
        Me.txtFLD_C13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C13.Location = New System.Drawing.Point(247, 249)
        Me.txtFLD_C13.Name = "txtFLD_C13"
        Me.txtFLD_C13.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C13.TabIndex = 10180
        Me.txtFLD_C13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F12
        '
        Me.txtFLD_F12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F12.Location = New System.Drawing.Point(576, 231)
        Me.txtFLD_F12.Name = "txtFLD_F12"
        Me.txtFLD_F12.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F12.TabIndex = 10177
        '
        'txtFLD_E12
        '
        Me.txtFLD_E12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E12.Location = New System.Drawing.Point(511, 231)
        Me.txtFLD_E12.Name = "txtFLD_E12"
        Me.txtFLD_E12.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E12.TabIndex = 10176
        '
        'lblFLD_B12
        '
        Me.lblFLD_B12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B12.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B12.Location = New System.Drawing.Point(48, 231)
        Me.lblFLD_B12.Name = "lblFLD_B12"
        Me.lblFLD_B12.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B12.TabIndex = 10175
        Me.lblFLD_B12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A12
        '
        Me.lblFLD_A12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A12.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A12.Location = New System.Drawing.Point(-1, 231)
        Me.lblFLD_A12.Name = "lblFLD_A12"
        Me.lblFLD_A12.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A12.TabIndex = 10174
        Me.lblFLD_A12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D12
        '
        Me.txtFLD_D12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D12.Location = New System.Drawing.Point(312, 231)
        Me.txtFLD_D12.Name = "txtFLD_D12"
        Me.txtFLD_D12.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D12.TabIndex = 10173
        '
        'txtFLD_C12
        '
        Me.txtFLD_C12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C12.Location = New System.Drawing.Point(247, 231)
        Me.txtFLD_C12.Name = "txtFLD_C12"
        Me.txtFLD_C12.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C12.TabIndex = 10172
        Me.txtFLD_C12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F11
        '
        Me.txtFLD_F11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F11.Location = New System.Drawing.Point(576, 213)
        Me.txtFLD_F11.Name = "txtFLD_F11"
        Me.txtFLD_F11.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F11.TabIndex = 10167
        '
        'txtFLD_E11
        '
        Me.txtFLD_E11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E11.Location = New System.Drawing.Point(511, 213)
        Me.txtFLD_E11.Name = "txtFLD_E11"
        Me.txtFLD_E11.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E11.TabIndex = 10166
        '
        'lblFLD_B11
        '
        Me.lblFLD_B11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B11.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B11.Location = New System.Drawing.Point(48, 213)
        Me.lblFLD_B11.Name = "lblFLD_B11"
        Me.lblFLD_B11.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B11.TabIndex = 10165
        Me.lblFLD_B11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A11
        '
        Me.lblFLD_A11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A11.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A11.Location = New System.Drawing.Point(-1, 213)
        Me.lblFLD_A11.Name = "lblFLD_A11"
        Me.lblFLD_A11.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A11.TabIndex = 10164
        Me.lblFLD_A11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D11
        '
        Me.txtFLD_D11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D11.Location = New System.Drawing.Point(312, 213)
        Me.txtFLD_D11.Name = "txtFLD_D11"
        Me.txtFLD_D11.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D11.TabIndex = 10163
        '
        'txtFLD_C11
        '
        Me.txtFLD_C11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C11.Location = New System.Drawing.Point(247, 213)
        Me.txtFLD_C11.Name = "txtFLD_C11"
        Me.txtFLD_C11.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C11.TabIndex = 10162
        Me.txtFLD_C11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F10
        '
        Me.txtFLD_F10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F10.Location = New System.Drawing.Point(576, 195)
        Me.txtFLD_F10.Name = "txtFLD_F10"
        Me.txtFLD_F10.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F10.TabIndex = 10150
        '
        'txtFLD_E10
        '
        Me.txtFLD_E10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E10.Location = New System.Drawing.Point(511, 195)
        Me.txtFLD_E10.Name = "txtFLD_E10"
        Me.txtFLD_E10.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E10.TabIndex = 10149
        '
        'lblFLD_B10
        '
        Me.lblFLD_B10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B10.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B10.Location = New System.Drawing.Point(48, 195)
        Me.lblFLD_B10.Name = "lblFLD_B10"
        Me.lblFLD_B10.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B10.TabIndex = 10148
        Me.lblFLD_B10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A10
        '
        Me.lblFLD_A10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A10.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A10.Location = New System.Drawing.Point(-1, 195)
        Me.lblFLD_A10.Name = "lblFLD_A10"
        Me.lblFLD_A10.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A10.TabIndex = 10147
        Me.lblFLD_A10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D10
        '
        Me.txtFLD_D10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D10.Location = New System.Drawing.Point(312, 195)
        Me.txtFLD_D10.Name = "txtFLD_D10"
        Me.txtFLD_D10.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D10.TabIndex = 10146
        '
        'txtFLD_C10
        '
        Me.txtFLD_C10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C10.Location = New System.Drawing.Point(247, 195)
        Me.txtFLD_C10.Name = "txtFLD_C10"
        Me.txtFLD_C10.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C10.TabIndex = 10145
        Me.txtFLD_C10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F09
        '
        Me.txtFLD_F09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F09.Location = New System.Drawing.Point(576, 177)
        Me.txtFLD_F09.Name = "txtFLD_F09"
        Me.txtFLD_F09.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F09.TabIndex = 10142
        '
        'txtFLD_E09
        '
        Me.txtFLD_E09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E09.Location = New System.Drawing.Point(511, 177)
        Me.txtFLD_E09.Name = "txtFLD_E09"
        Me.txtFLD_E09.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E09.TabIndex = 10141
        '
        'lblFLD_B09
        '
        Me.lblFLD_B09.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B09.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B09.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B09.Location = New System.Drawing.Point(48, 177)
        Me.lblFLD_B09.Name = "lblFLD_B09"
        Me.lblFLD_B09.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B09.TabIndex = 10140
        Me.lblFLD_B09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A09
        '
        Me.lblFLD_A09.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A09.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A09.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A09.Location = New System.Drawing.Point(-1, 177)
        Me.lblFLD_A09.Name = "lblFLD_A09"
        Me.lblFLD_A09.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A09.TabIndex = 10139
        Me.lblFLD_A09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D09
        '
        Me.txtFLD_D09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D09.Location = New System.Drawing.Point(312, 177)
        Me.txtFLD_D09.Name = "txtFLD_D09"
        Me.txtFLD_D09.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D09.TabIndex = 10138
        '
        'txtFLD_C09
        '
        Me.txtFLD_C09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C09.Location = New System.Drawing.Point(247, 177)
        Me.txtFLD_C09.Name = "txtFLD_C09"
        Me.txtFLD_C09.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C09.TabIndex = 10137
        Me.txtFLD_C09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F08
        '
        Me.txtFLD_F08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F08.Location = New System.Drawing.Point(576, 159)
        Me.txtFLD_F08.Name = "txtFLD_F08"
        Me.txtFLD_F08.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F08.TabIndex = 10134
        '
        'txtFLD_E08
        '
        Me.txtFLD_E08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E08.Location = New System.Drawing.Point(511, 159)
        Me.txtFLD_E08.Name = "txtFLD_E08"
        Me.txtFLD_E08.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E08.TabIndex = 10133
        '
        'lblFLD_B08
        '
        Me.lblFLD_B08.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B08.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B08.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B08.Location = New System.Drawing.Point(48, 159)
        Me.lblFLD_B08.Name = "lblFLD_B08"
        Me.lblFLD_B08.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B08.TabIndex = 10132
        Me.lblFLD_B08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A08
        '
        Me.lblFLD_A08.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A08.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A08.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A08.Location = New System.Drawing.Point(-1, 159)
        Me.lblFLD_A08.Name = "lblFLD_A08"
        Me.lblFLD_A08.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A08.TabIndex = 10131
        Me.lblFLD_A08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D08
        '
        Me.txtFLD_D08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D08.Location = New System.Drawing.Point(312, 159)
        Me.txtFLD_D08.Name = "txtFLD_D08"
        Me.txtFLD_D08.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D08.TabIndex = 10130
        '
        'txtFLD_C08
        '
        Me.txtFLD_C08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C08.Location = New System.Drawing.Point(247, 159)
        Me.txtFLD_C08.Name = "txtFLD_C08"
        Me.txtFLD_C08.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C08.TabIndex = 10129
        Me.txtFLD_C08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F07
        '
        Me.txtFLD_F07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F07.Location = New System.Drawing.Point(576, 141)
        Me.txtFLD_F07.Name = "txtFLD_F07"
        Me.txtFLD_F07.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F07.TabIndex = 10126
        '
        'txtFLD_E07
        '
        Me.txtFLD_E07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E07.Location = New System.Drawing.Point(511, 141)
        Me.txtFLD_E07.Name = "txtFLD_E07"
        Me.txtFLD_E07.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E07.TabIndex = 10125
        '
        'lblFLD_B07
        '
        Me.lblFLD_B07.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B07.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B07.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B07.Location = New System.Drawing.Point(48, 141)
        Me.lblFLD_B07.Name = "lblFLD_B07"
        Me.lblFLD_B07.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B07.TabIndex = 10124
        Me.lblFLD_B07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A07
        '
        Me.lblFLD_A07.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A07.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A07.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A07.Location = New System.Drawing.Point(-1, 141)
        Me.lblFLD_A07.Name = "lblFLD_A07"
        Me.lblFLD_A07.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A07.TabIndex = 10123
        Me.lblFLD_A07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D07
        '
        Me.txtFLD_D07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D07.Location = New System.Drawing.Point(312, 141)
        Me.txtFLD_D07.Name = "txtFLD_D07"
        Me.txtFLD_D07.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D07.TabIndex = 10122
        '
        'txtFLD_C07
        '
        Me.txtFLD_C07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C07.Location = New System.Drawing.Point(247, 141)
        Me.txtFLD_C07.Name = "txtFLD_C07"
        Me.txtFLD_C07.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C07.TabIndex = 10121
        Me.txtFLD_C07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F06
        '
        Me.txtFLD_F06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F06.Location = New System.Drawing.Point(576, 123)
        Me.txtFLD_F06.Name = "txtFLD_F06"
        Me.txtFLD_F06.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F06.TabIndex = 10116
        '
        'txtFLD_E06
        '
        Me.txtFLD_E06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E06.Location = New System.Drawing.Point(511, 123)
        Me.txtFLD_E06.Name = "txtFLD_E06"
        Me.txtFLD_E06.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E06.TabIndex = 10115
        '
        'lblFLD_B06
        '
        Me.lblFLD_B06.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B06.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B06.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B06.Location = New System.Drawing.Point(48, 123)
        Me.lblFLD_B06.Name = "lblFLD_B06"
        Me.lblFLD_B06.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B06.TabIndex = 10114
        Me.lblFLD_B06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A06
        '
        Me.lblFLD_A06.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A06.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A06.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A06.Location = New System.Drawing.Point(-1, 123)
        Me.lblFLD_A06.Name = "lblFLD_A06"
        Me.lblFLD_A06.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A06.TabIndex = 10113
        Me.lblFLD_A06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D06
        '
        Me.txtFLD_D06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D06.Location = New System.Drawing.Point(312, 123)
        Me.txtFLD_D06.Name = "txtFLD_D06"
        Me.txtFLD_D06.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D06.TabIndex = 10112
        '
        'txtFLD_C06
        '
        Me.txtFLD_C06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C06.Location = New System.Drawing.Point(247, 123)
        Me.txtFLD_C06.Name = "txtFLD_C06"
        Me.txtFLD_C06.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C06.TabIndex = 10111
        Me.txtFLD_C06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F05
        '
        Me.txtFLD_F05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F05.Location = New System.Drawing.Point(576, 105)
        Me.txtFLD_F05.Name = "txtFLD_F05"
        Me.txtFLD_F05.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F05.TabIndex = 10099
        '
        'txtFLD_E05
        '
        Me.txtFLD_E05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E05.Location = New System.Drawing.Point(511, 105)
        Me.txtFLD_E05.Name = "txtFLD_E05"
        Me.txtFLD_E05.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E05.TabIndex = 10098
        '
        'lblFLD_B05
        '
        Me.lblFLD_B05.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B05.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B05.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B05.Location = New System.Drawing.Point(48, 105)
        Me.lblFLD_B05.Name = "lblFLD_B05"
        Me.lblFLD_B05.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B05.TabIndex = 10097
        Me.lblFLD_B05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A05
        '
        Me.lblFLD_A05.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A05.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A05.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A05.Location = New System.Drawing.Point(-1, 105)
        Me.lblFLD_A05.Name = "lblFLD_A05"
        Me.lblFLD_A05.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A05.TabIndex = 10096
        Me.lblFLD_A05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D05
        '
        Me.txtFLD_D05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D05.Location = New System.Drawing.Point(312, 105)
        Me.txtFLD_D05.Name = "txtFLD_D05"
        Me.txtFLD_D05.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D05.TabIndex = 10095
        '
        'txtFLD_C05
        '
        Me.txtFLD_C05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C05.Location = New System.Drawing.Point(247, 105)
        Me.txtFLD_C05.Name = "txtFLD_C05"
        Me.txtFLD_C05.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C05.TabIndex = 10094
        Me.txtFLD_C05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F04
        '
        Me.txtFLD_F04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F04.Location = New System.Drawing.Point(576, 87)
        Me.txtFLD_F04.Name = "txtFLD_F04"
        Me.txtFLD_F04.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F04.TabIndex = 10091
        '
        'txtFLD_E04
        '
        Me.txtFLD_E04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E04.Location = New System.Drawing.Point(511, 87)
        Me.txtFLD_E04.Name = "txtFLD_E04"
        Me.txtFLD_E04.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E04.TabIndex = 10090
        '
        'lblFLD_B04
        '
        Me.lblFLD_B04.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B04.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B04.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B04.Location = New System.Drawing.Point(48, 87)
        Me.lblFLD_B04.Name = "lblFLD_B04"
        Me.lblFLD_B04.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B04.TabIndex = 10089
        Me.lblFLD_B04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A04
        '
        Me.lblFLD_A04.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A04.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A04.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A04.Location = New System.Drawing.Point(-1, 87)
        Me.lblFLD_A04.Name = "lblFLD_A04"
        Me.lblFLD_A04.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A04.TabIndex = 10088
        Me.lblFLD_A04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D04
        '
        Me.txtFLD_D04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D04.Location = New System.Drawing.Point(312, 87)
        Me.txtFLD_D04.Name = "txtFLD_D04"
        Me.txtFLD_D04.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D04.TabIndex = 10087
        '
        'txtFLD_C04
        '
        Me.txtFLD_C04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C04.Location = New System.Drawing.Point(247, 87)
        Me.txtFLD_C04.Name = "txtFLD_C04"
        Me.txtFLD_C04.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C04.TabIndex = 10086
        Me.txtFLD_C04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F03
        '
        Me.txtFLD_F03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F03.Location = New System.Drawing.Point(576, 69)
        Me.txtFLD_F03.Name = "txtFLD_F03"
        Me.txtFLD_F03.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F03.TabIndex = 10083
        '
        'txtFLD_E03
        '
        Me.txtFLD_E03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E03.Location = New System.Drawing.Point(511, 69)
        Me.txtFLD_E03.Name = "txtFLD_E03"
        Me.txtFLD_E03.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E03.TabIndex = 10082
        '
        'lblFLD_B03
        '
        Me.lblFLD_B03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B03.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B03.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B03.Location = New System.Drawing.Point(48, 69)
        Me.lblFLD_B03.Name = "lblFLD_B03"
        Me.lblFLD_B03.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B03.TabIndex = 10081
        Me.lblFLD_B03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A03
        '
        Me.lblFLD_A03.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A03.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A03.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A03.Location = New System.Drawing.Point(-1, 69)
        Me.lblFLD_A03.Name = "lblFLD_A03"
        Me.lblFLD_A03.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A03.TabIndex = 10080
        Me.lblFLD_A03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D03
        '
        Me.txtFLD_D03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D03.Location = New System.Drawing.Point(312, 69)
        Me.txtFLD_D03.Name = "txtFLD_D03"
        Me.txtFLD_D03.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D03.TabIndex = 10079
        '
        'txtFLD_C03
        '
        Me.txtFLD_C03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C03.Location = New System.Drawing.Point(247, 69)
        Me.txtFLD_C03.Name = "txtFLD_C03"
        Me.txtFLD_C03.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C03.TabIndex = 10078
        Me.txtFLD_C03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F02
        '
        Me.txtFLD_F02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F02.Location = New System.Drawing.Point(576, 51)
        Me.txtFLD_F02.Name = "txtFLD_F02"
        Me.txtFLD_F02.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F02.TabIndex = 10075
        '
        'txtFLD_E02
        '
        Me.txtFLD_E02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E02.Location = New System.Drawing.Point(511, 51)
        Me.txtFLD_E02.Name = "txtFLD_E02"
        Me.txtFLD_E02.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E02.TabIndex = 10074
        '
        'lblFLD_B02
        '
        Me.lblFLD_B02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B02.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B02.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B02.Location = New System.Drawing.Point(48, 51)
        Me.lblFLD_B02.Name = "lblFLD_B02"
        Me.lblFLD_B02.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B02.TabIndex = 10073
        Me.lblFLD_B02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A02
        '
        Me.lblFLD_A02.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A02.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A02.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A02.Location = New System.Drawing.Point(-1, 51)
        Me.lblFLD_A02.Name = "lblFLD_A02"
        Me.lblFLD_A02.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A02.TabIndex = 10072
        Me.lblFLD_A02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D02
        '
        Me.txtFLD_D02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D02.Location = New System.Drawing.Point(312, 51)
        Me.txtFLD_D02.Name = "txtFLD_D02"
        Me.txtFLD_D02.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D02.TabIndex = 10071
        '
        'txtFLD_C02
        '
        Me.txtFLD_C02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C02.Location = New System.Drawing.Point(247, 51)
        Me.txtFLD_C02.Name = "txtFLD_C02"
        Me.txtFLD_C02.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C02.TabIndex = 10070
        Me.txtFLD_C02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFLD_F01
        '
        Me.txtFLD_F01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_F01.Location = New System.Drawing.Point(576, 33)
        Me.txtFLD_F01.Name = "txtFLD_F01"
        Me.txtFLD_F01.Size = New System.Drawing.Size(267, 19)
        Me.txtFLD_F01.TabIndex = 10065
        '
        'txtFLD_E01
        '
        Me.txtFLD_E01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_E01.Location = New System.Drawing.Point(511, 33)
        Me.txtFLD_E01.Name = "txtFLD_E01"
        Me.txtFLD_E01.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_E01.TabIndex = 10064
        '
        'lblFLD_B01
        '
        Me.lblFLD_B01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_B01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_B01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_B01.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_B01.Location = New System.Drawing.Point(48, 33)
        Me.lblFLD_B01.Name = "lblFLD_B01"
        Me.lblFLD_B01.Size = New System.Drawing.Size(200, 19)
        Me.lblFLD_B01.TabIndex = 10063
        Me.lblFLD_B01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFLD_A01
        '
        Me.lblFLD_A01.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblFLD_A01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFLD_A01.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFLD_A01.ForeColor = System.Drawing.Color.Black
        Me.lblFLD_A01.Location = New System.Drawing.Point(-1, 33)
        Me.lblFLD_A01.Name = "lblFLD_A01"
        Me.lblFLD_A01.Size = New System.Drawing.Size(50, 19)
        Me.lblFLD_A01.TabIndex = 10062
        Me.lblFLD_A01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFLD_D01
        '
        Me.txtFLD_D01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_D01.Location = New System.Drawing.Point(312, 33)
        Me.txtFLD_D01.Name = "txtFLD_D01"
        Me.txtFLD_D01.Size = New System.Drawing.Size(200, 19)
        Me.txtFLD_D01.TabIndex = 10061
        '
        'txtFLD_C01
        '
        Me.txtFLD_C01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFLD_C01.Location = New System.Drawing.Point(247, 33)
        Me.txtFLD_C01.Name = "txtFLD_C01"
        Me.txtFLD_C01.Size = New System.Drawing.Size(66, 19)
        Me.txtFLD_C01.TabIndex = 10060
        Me.txtFLD_C01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(511, -1)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(332, 18)
        Me.Label24.TabIndex = 10051
        Me.Label24.Text = "補助科目"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(576, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(267, 18)
        Me.Label20.TabIndex = 10049
        Me.Label20.Text = "名称"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(247, -1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(265, 18)
        Me.Label15.TabIndex = 10048
        Me.Label15.Text = "勘定科目"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(312, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 18)
        Me.Label2.TabIndex = 10046
        Me.Label2.Text = "名称"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(511, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(66, 18)
        Me.Label34.TabIndex = 10041
        Me.Label34.Text = "コード"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(247, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 18)
        Me.Label33.TabIndex = 10040
        Me.Label33.Text = "コード"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(48, 16)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(200, 18)
        Me.Label30.TabIndex = 10038
        Me.Label30.Text = "名称"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(-1, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 18)
        Me.Label26.TabIndex = 10036
        Me.Label26.Text = "コード"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTBLNAME
        '
        Me.lblTBLNAME.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTBLNAME.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTBLNAME.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTBLNAME.ForeColor = System.Drawing.Color.Black
        Me.lblTBLNAME.Location = New System.Drawing.Point(-1, -1)
        Me.lblTBLNAME.Name = "lblTBLNAME"
        Me.lblTBLNAME.Size = New System.Drawing.Size(249, 18)
        Me.lblTBLNAME.TabIndex = 10031
        Me.lblTBLNAME.Text = "日　報　表　示　項　目"
        Me.lblTBLNAME.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCLOSE
        '
        Me.btnCLOSE.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCLOSE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCLOSE.ForeColor = System.Drawing.Color.White
        Me.btnCLOSE.Location = New System.Drawing.Point(738, 64)
        Me.btnCLOSE.Name = "btnCLOSE"
        Me.btnCLOSE.Size = New System.Drawing.Size(137, 36)
        Me.btnCLOSE.TabIndex = 10023
        Me.btnCLOSE.Text = "閉じる（ESC）"
        Me.btnCLOSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCLOSE.UseVisualStyleBackColor = False
        '
        'cmbKUBUN
        '
        Me.cmbKUBUN.BackColor = System.Drawing.Color.White
        Me.cmbKUBUN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKUBUN.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKUBUN.FormattingEnabled = True
        Me.cmbKUBUN.Location = New System.Drawing.Point(142, 69)
        Me.cmbKUBUN.Name = "cmbKUBUN"
        Me.cmbKUBUN.Size = New System.Drawing.Size(193, 29)
        Me.cmbKUBUN.TabIndex = 10029
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(30, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 31)
        Me.Label3.TabIndex = 10028
        Me.Label3.Text = "集計区分"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(141, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(195, 31)
        Me.Label5.TabIndex = 10030
        Me.Label5.Text = "集計区分"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 618)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(908, 30)
        Me.StatusStrip1.TabIndex = 10031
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
        'btnEXPORT
        '
        Me.btnEXPORT.BackColor = System.Drawing.Color.SteelBlue
        Me.btnEXPORT.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEXPORT.ForeColor = System.Drawing.Color.White
        Me.btnEXPORT.Location = New System.Drawing.Point(405, 64)
        Me.btnEXPORT.Name = "btnEXPORT"
        Me.btnEXPORT.Size = New System.Drawing.Size(137, 36)
        Me.btnEXPORT.TabIndex = 10032
        Me.btnEXPORT.Text = "設定 エクスポート"
        Me.btnEXPORT.UseVisualStyleBackColor = False
        '
        'btnIMPORT
        '
        Me.btnIMPORT.BackColor = System.Drawing.Color.SteelBlue
        Me.btnIMPORT.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnIMPORT.ForeColor = System.Drawing.Color.White
        Me.btnIMPORT.Location = New System.Drawing.Point(548, 64)
        Me.btnIMPORT.Name = "btnIMPORT"
        Me.btnIMPORT.Size = New System.Drawing.Size(137, 36)
        Me.btnIMPORT.TabIndex = 10033
        Me.btnIMPORT.Text = "設定 インポート"
        Me.btnIMPORT.UseVisualStyleBackColor = False
        '
        'frm80MNT_仕訳基本
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(908, 648)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnIMPORT)
        Me.Controls.Add(Me.btnEXPORT)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmbKUBUN)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCLOSE)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm80MNT_仕訳基本"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
