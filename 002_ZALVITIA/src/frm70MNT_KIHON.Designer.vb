<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm70MNT_KIHON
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm70MNT_KIHON))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.btnUPDATE = New System.Windows.Forms.Button()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label331 = New System.Windows.Forms.Label()
        Me.txtSHIWAKE4 = New System.Windows.Forms.TextBox()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.Label333 = New System.Windows.Forms.Label()
        Me.Label323 = New System.Windows.Forms.Label()
        Me.txtSHIWAKE2 = New System.Windows.Forms.TextBox()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.Label322 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label320 = New System.Windows.Forms.Label()
        Me.txtSHIWAKE3 = New System.Windows.Forms.TextBox()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.cmbSIWAKE = New System.Windows.Forms.ComboBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkREPO8ARIDAKA2 = New System.Windows.Forms.CheckBox()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.Label252 = New System.Windows.Forms.Label()
        Me.chkREPO8URIKAKE = New System.Windows.Forms.CheckBox()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.chkREPO8NYUSYUTSU = New System.Windows.Forms.CheckBox()
        Me.Label285 = New System.Windows.Forms.Label()
        Me.chkREPO8ARIDAKA = New System.Windows.Forms.CheckBox()
        Me.Label271 = New System.Windows.Forms.Label()
        Me.chkREPO8TANPIN = New System.Windows.Forms.CheckBox()
        Me.chkREPO9 = New System.Windows.Forms.CheckBox()
        Me.chkREPO8 = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label335 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.chkREPO2K = New System.Windows.Forms.CheckBox()
        Me.Label292 = New System.Windows.Forms.Label()
        Me.chkREPO1TKBN3 = New System.Windows.Forms.CheckBox()
        Me.Label272 = New System.Windows.Forms.Label()
        Me.chkREPO1TKBN4 = New System.Windows.Forms.CheckBox()
        Me.chkREPO2B = New System.Windows.Forms.CheckBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.chkREPO1TKBN2 = New System.Windows.Forms.CheckBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.chkREPO1TKBN1 = New System.Windows.Forms.CheckBox()
        Me.cmbREPO1H = New System.Windows.Forms.ComboBox()
        Me.cmbREPO1T = New System.Windows.Forms.ComboBox()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.chkREPO3Z = New System.Windows.Forms.CheckBox()
        Me.chkREPO2Z = New System.Windows.Forms.CheckBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.chkREPO7 = New System.Windows.Forms.CheckBox()
        Me.chkREPO6 = New System.Windows.Forms.CheckBox()
        Me.chkREPO5 = New System.Windows.Forms.CheckBox()
        Me.chkREPO4 = New System.Windows.Forms.CheckBox()
        Me.chkREPO3 = New System.Windows.Forms.CheckBox()
        Me.chkREPO2 = New System.Windows.Forms.CheckBox()
        Me.Label239 = New System.Windows.Forms.Label()
        Me.Label237 = New System.Windows.Forms.Label()
        Me.Label238 = New System.Windows.Forms.Label()
        Me.chkREPO1 = New System.Windows.Forms.CheckBox()
        Me.Label232 = New System.Windows.Forms.Label()
        Me.Label233 = New System.Windows.Forms.Label()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.Label235 = New System.Windows.Forms.Label()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(-1, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1366, 45)
        Me.Panel3.TabIndex = 4343
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(1316, 2)
        Me.picHELP.Name = "picHELP"
        Me.picHELP.Size = New System.Drawing.Size(40, 40)
        Me.picHELP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHELP.TabIndex = 4016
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
        Me.lblTITLE.Text = "基本設定"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 736)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1364, 30)
        Me.StatusStrip1.TabIndex = 4344
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblERRMSG
        '
        Me.lblERRMSG.AutoSize = False
        Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(1000, 25)
        Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(1051, 636)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 4347
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'btnUPDATE
        '
        Me.btnUPDATE.BackColor = System.Drawing.SystemColors.Control
        Me.btnUPDATE.Image = CType(resources.GetObject("btnUPDATE.Image"), System.Drawing.Image)
        Me.btnUPDATE.Location = New System.Drawing.Point(1181, 636)
        Me.btnUPDATE.Name = "btnUPDATE"
        Me.btnUPDATE.Size = New System.Drawing.Size(120, 70)
        Me.btnUPDATE.TabIndex = 4346
        Me.btnUPDATE.UseVisualStyleBackColor = False
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.Panel6)
        Me.TabPage13.Controls.Add(Me.Label114)
        Me.TabPage13.Controls.Add(Me.cmbSIWAKE)
        Me.TabPage13.Controls.Add(Me.Label124)
        Me.TabPage13.Location = New System.Drawing.Point(4, 32)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(1332, 513)
        Me.TabPage13.TabIndex = 17
        Me.TabPage13.Text = "■会計ソフト連携"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.Label331)
        Me.Panel6.Controls.Add(Me.txtSHIWAKE4)
        Me.Panel6.Controls.Add(Me.Label332)
        Me.Panel6.Controls.Add(Me.Label333)
        Me.Panel6.Controls.Add(Me.Label323)
        Me.Panel6.Controls.Add(Me.txtSHIWAKE2)
        Me.Panel6.Controls.Add(Me.Label324)
        Me.Panel6.Controls.Add(Me.Label325)
        Me.Panel6.Controls.Add(Me.Label322)
        Me.Panel6.Controls.Add(Me.Label122)
        Me.Panel6.Controls.Add(Me.Label320)
        Me.Panel6.Controls.Add(Me.txtSHIWAKE3)
        Me.Panel6.Controls.Add(Me.Label319)
        Me.Panel6.Controls.Add(Me.Label318)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Location = New System.Drawing.Point(63, 104)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1200, 360)
        Me.Panel6.TabIndex = 10151
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(471, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(215, 31)
        Me.Label3.TabIndex = 10170
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 23)
        Me.Label1.TabIndex = 10168
        Me.Label1.Text = "※ 関与先コード／部門は店舗毎に設定が必用です。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.BackColor = System.Drawing.Color.Transparent
        Me.Label331.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label331.ForeColor = System.Drawing.Color.Black
        Me.Label331.Location = New System.Drawing.Point(199, 134)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(94, 23)
        Me.Label331.TabIndex = 10167
        Me.Label331.Text = "1：確定する"
        Me.Label331.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSHIWAKE4
        '
        Me.txtSHIWAKE4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHIWAKE4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHIWAKE4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSHIWAKE4.Location = New System.Drawing.Point(175, 134)
        Me.txtSHIWAKE4.MaxLength = 10
        Me.txtSHIWAKE4.Name = "txtSHIWAKE4"
        Me.txtSHIWAKE4.Size = New System.Drawing.Size(18, 24)
        Me.txtSHIWAKE4.TabIndex = 10165
        '
        'Label332
        '
        Me.Label332.BackColor = System.Drawing.Color.White
        Me.Label332.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label332.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label332.ForeColor = System.Drawing.Color.Black
        Me.Label332.Location = New System.Drawing.Point(172, 130)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(24, 31)
        Me.Label332.TabIndex = 10166
        Me.Label332.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label333
        '
        Me.Label333.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label333.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label333.ForeColor = System.Drawing.Color.White
        Me.Label333.Location = New System.Drawing.Point(7, 130)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(160, 30)
        Me.Label333.TabIndex = 10164
        Me.Label333.Text = "精算時の日次報告確定"
        Me.Label333.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label323
        '
        Me.Label323.AutoSize = True
        Me.Label323.BackColor = System.Drawing.Color.Transparent
        Me.Label323.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.Black
        Me.Label323.Location = New System.Drawing.Point(498, 92)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(94, 23)
        Me.Label323.TabIndex = 10159
        Me.Label323.Text = "1：分割する"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSHIWAKE2
        '
        Me.txtSHIWAKE2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHIWAKE2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHIWAKE2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSHIWAKE2.Location = New System.Drawing.Point(474, 92)
        Me.txtSHIWAKE2.MaxLength = 10
        Me.txtSHIWAKE2.Name = "txtSHIWAKE2"
        Me.txtSHIWAKE2.Size = New System.Drawing.Size(18, 24)
        Me.txtSHIWAKE2.TabIndex = 10157
        '
        'Label324
        '
        Me.Label324.BackColor = System.Drawing.Color.White
        Me.Label324.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label324.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.Black
        Me.Label324.Location = New System.Drawing.Point(471, 88)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(24, 31)
        Me.Label324.TabIndex = 10158
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label325
        '
        Me.Label325.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label325.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label325.ForeColor = System.Drawing.Color.White
        Me.Label325.Location = New System.Drawing.Point(306, 88)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(160, 30)
        Me.Label325.TabIndex = 10156
        Me.Label325.Text = "負担金を保健別に分割"
        Me.Label325.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label322
        '
        Me.Label322.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label322.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.White
        Me.Label322.Location = New System.Drawing.Point(306, 37)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(160, 30)
        Me.Label322.TabIndex = 10153
        Me.Label322.Text = "部門（店舗）"
        Me.Label322.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label122.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.White
        Me.Label122.Location = New System.Drawing.Point(7, 37)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(160, 30)
        Me.Label122.TabIndex = 10146
        Me.Label122.Text = "関与先コード"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.BackColor = System.Drawing.Color.Transparent
        Me.Label320.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.Black
        Me.Label320.Location = New System.Drawing.Point(199, 92)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(94, 23)
        Me.Label320.TabIndex = 10152
        Me.Label320.Text = "1：分割する"
        Me.Label320.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSHIWAKE3
        '
        Me.txtSHIWAKE3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHIWAKE3.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSHIWAKE3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSHIWAKE3.Location = New System.Drawing.Point(175, 92)
        Me.txtSHIWAKE3.MaxLength = 10
        Me.txtSHIWAKE3.Name = "txtSHIWAKE3"
        Me.txtSHIWAKE3.Size = New System.Drawing.Size(18, 24)
        Me.txtSHIWAKE3.TabIndex = 10150
        '
        'Label319
        '
        Me.Label319.BackColor = System.Drawing.Color.White
        Me.Label319.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label319.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.Black
        Me.Label319.Location = New System.Drawing.Point(172, 88)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(24, 31)
        Me.Label319.TabIndex = 10151
        Me.Label319.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label318
        '
        Me.Label318.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label318.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.White
        Me.Label318.Location = New System.Drawing.Point(7, 88)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(160, 30)
        Me.Label318.TabIndex = 10149
        Me.Label318.Text = "売上返金の分割仕訳"
        Me.Label318.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(172, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 31)
        Me.Label2.TabIndex = 10169
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label114.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.White
        Me.Label114.Location = New System.Drawing.Point(70, 30)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(300, 28)
        Me.Label114.TabIndex = 96
        Me.Label114.Text = "会計ソフト連携"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbSIWAKE
        '
        Me.cmbSIWAKE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSIWAKE.FormattingEnabled = True
        Me.cmbSIWAKE.Location = New System.Drawing.Point(235, 70)
        Me.cmbSIWAKE.Name = "cmbSIWAKE"
        Me.cmbSIWAKE.Size = New System.Drawing.Size(341, 31)
        Me.cmbSIWAKE.TabIndex = 95
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label124.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.White
        Me.Label124.Location = New System.Drawing.Point(70, 70)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(160, 30)
        Me.Label124.TabIndex = 10150
        Me.Label124.Text = "連携する会計ソフト"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 68)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1340, 549)
        Me.TabControl1.TabIndex = 4345
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label236)
        Me.TabPage1.Location = New System.Drawing.Point(4, 32)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1332, 513)
        Me.TabPage1.TabIndex = 22
        Me.TabPage1.Text = "■精算レポート"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkREPO8ARIDAKA2)
        Me.GroupBox2.Controls.Add(Me.Label294)
        Me.GroupBox2.Controls.Add(Me.Label252)
        Me.GroupBox2.Controls.Add(Me.chkREPO8URIKAKE)
        Me.GroupBox2.Controls.Add(Me.Label287)
        Me.GroupBox2.Controls.Add(Me.chkREPO8NYUSYUTSU)
        Me.GroupBox2.Controls.Add(Me.Label285)
        Me.GroupBox2.Controls.Add(Me.chkREPO8ARIDAKA)
        Me.GroupBox2.Controls.Add(Me.Label271)
        Me.GroupBox2.Controls.Add(Me.chkREPO8TANPIN)
        Me.GroupBox2.Controls.Add(Me.chkREPO9)
        Me.GroupBox2.Controls.Add(Me.chkREPO8)
        Me.GroupBox2.Controls.Add(Me.Label115)
        Me.GroupBox2.Controls.Add(Me.Label117)
        Me.GroupBox2.Location = New System.Drawing.Point(788, 55)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(507, 414)
        Me.GroupBox2.TabIndex = 115
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "A４印刷"
        '
        'chkREPO8ARIDAKA2
        '
        Me.chkREPO8ARIDAKA2.AutoSize = True
        Me.chkREPO8ARIDAKA2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8ARIDAKA2.Location = New System.Drawing.Point(425, 62)
        Me.chkREPO8ARIDAKA2.Name = "chkREPO8ARIDAKA2"
        Me.chkREPO8ARIDAKA2.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO8ARIDAKA2.TabIndex = 139
        Me.chkREPO8ARIDAKA2.Text = "しない"
        Me.chkREPO8ARIDAKA2.UseVisualStyleBackColor = True
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.BackColor = System.Drawing.Color.Transparent
        Me.Label294.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label294.ForeColor = System.Drawing.Color.Black
        Me.Label294.Location = New System.Drawing.Point(285, 64)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(104, 18)
        Me.Label294.TabIndex = 140
        Me.Label294.Text = "・銀行入金の印字"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.BackColor = System.Drawing.Color.Transparent
        Me.Label252.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label252.ForeColor = System.Drawing.Color.Black
        Me.Label252.Location = New System.Drawing.Point(57, 125)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(92, 18)
        Me.Label252.TabIndex = 136
        Me.Label252.Text = "・本日の売掛金"
        Me.Label252.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO8URIKAKE
        '
        Me.chkREPO8URIKAKE.AutoSize = True
        Me.chkREPO8URIKAKE.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8URIKAKE.Location = New System.Drawing.Point(209, 123)
        Me.chkREPO8URIKAKE.Name = "chkREPO8URIKAKE"
        Me.chkREPO8URIKAKE.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO8URIKAKE.TabIndex = 135
        Me.chkREPO8URIKAKE.Text = "しない"
        Me.chkREPO8URIKAKE.UseVisualStyleBackColor = True
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.BackColor = System.Drawing.Color.Transparent
        Me.Label287.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.Black
        Me.Label287.Location = New System.Drawing.Point(57, 105)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(145, 18)
        Me.Label287.TabIndex = 134
        Me.Label287.Text = "・収入/支出で分けて印字"
        Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO8NYUSYUTSU
        '
        Me.chkREPO8NYUSYUTSU.AutoSize = True
        Me.chkREPO8NYUSYUTSU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8NYUSYUTSU.Location = New System.Drawing.Point(209, 103)
        Me.chkREPO8NYUSYUTSU.Name = "chkREPO8NYUSYUTSU"
        Me.chkREPO8NYUSYUTSU.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO8NYUSYUTSU.TabIndex = 133
        Me.chkREPO8NYUSYUTSU.Text = "しない"
        Me.chkREPO8NYUSYUTSU.UseVisualStyleBackColor = True
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.BackColor = System.Drawing.Color.Transparent
        Me.Label285.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label285.ForeColor = System.Drawing.Color.Black
        Me.Label285.Location = New System.Drawing.Point(57, 65)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(128, 18)
        Me.Label285.TabIndex = 132
        Me.Label285.Text = "・現金在高伝票の印字"
        Me.Label285.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO8ARIDAKA
        '
        Me.chkREPO8ARIDAKA.AutoSize = True
        Me.chkREPO8ARIDAKA.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8ARIDAKA.Location = New System.Drawing.Point(209, 63)
        Me.chkREPO8ARIDAKA.Name = "chkREPO8ARIDAKA"
        Me.chkREPO8ARIDAKA.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO8ARIDAKA.TabIndex = 131
        Me.chkREPO8ARIDAKA.Text = "しない"
        Me.chkREPO8ARIDAKA.UseVisualStyleBackColor = True
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.Color.Transparent
        Me.Label271.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label271.ForeColor = System.Drawing.Color.Black
        Me.Label271.Location = New System.Drawing.Point(57, 85)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(104, 18)
        Me.Label271.TabIndex = 130
        Me.Label271.Text = "・単品売上の印字"
        Me.Label271.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO8TANPIN
        '
        Me.chkREPO8TANPIN.AutoSize = True
        Me.chkREPO8TANPIN.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8TANPIN.Location = New System.Drawing.Point(209, 83)
        Me.chkREPO8TANPIN.Name = "chkREPO8TANPIN"
        Me.chkREPO8TANPIN.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO8TANPIN.TabIndex = 129
        Me.chkREPO8TANPIN.Text = "しない"
        Me.chkREPO8TANPIN.UseVisualStyleBackColor = True
        '
        'chkREPO9
        '
        Me.chkREPO9.AutoSize = True
        Me.chkREPO9.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO9.Location = New System.Drawing.Point(172, 155)
        Me.chkREPO9.Name = "chkREPO9"
        Me.chkREPO9.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO9.TabIndex = 105
        Me.chkREPO9.Text = "する"
        Me.chkREPO9.UseVisualStyleBackColor = True
        '
        'chkREPO8
        '
        Me.chkREPO8.AutoSize = True
        Me.chkREPO8.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO8.Location = New System.Drawing.Point(172, 32)
        Me.chkREPO8.Name = "chkREPO8"
        Me.chkREPO8.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO8.TabIndex = 101
        Me.chkREPO8.Text = "する"
        Me.chkREPO8.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.BackColor = System.Drawing.Color.OliveDrab
        Me.Label115.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.White
        Me.Label115.Location = New System.Drawing.Point(24, 154)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(130, 30)
        Me.Label115.TabIndex = 99
        Me.Label115.Text = "店舗会計明細"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.OliveDrab
        Me.Label117.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label117.ForeColor = System.Drawing.Color.White
        Me.Label117.Location = New System.Drawing.Point(24, 31)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(130, 30)
        Me.Label117.TabIndex = 97
        Me.Label117.Text = "レジ集計表 A4"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label335)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label163)
        Me.GroupBox1.Controls.Add(Me.chkREPO2K)
        Me.GroupBox1.Controls.Add(Me.Label292)
        Me.GroupBox1.Controls.Add(Me.chkREPO1TKBN3)
        Me.GroupBox1.Controls.Add(Me.Label272)
        Me.GroupBox1.Controls.Add(Me.chkREPO1TKBN4)
        Me.GroupBox1.Controls.Add(Me.chkREPO2B)
        Me.GroupBox1.Controls.Add(Me.Label188)
        Me.GroupBox1.Controls.Add(Me.Label165)
        Me.GroupBox1.Controls.Add(Me.chkREPO1TKBN2)
        Me.GroupBox1.Controls.Add(Me.Label164)
        Me.GroupBox1.Controls.Add(Me.chkREPO1TKBN1)
        Me.GroupBox1.Controls.Add(Me.cmbREPO1H)
        Me.GroupBox1.Controls.Add(Me.cmbREPO1T)
        Me.GroupBox1.Controls.Add(Me.Label162)
        Me.GroupBox1.Controls.Add(Me.chkREPO3Z)
        Me.GroupBox1.Controls.Add(Me.chkREPO2Z)
        Me.GroupBox1.Controls.Add(Me.Label111)
        Me.GroupBox1.Controls.Add(Me.Label112)
        Me.GroupBox1.Controls.Add(Me.chkREPO7)
        Me.GroupBox1.Controls.Add(Me.chkREPO6)
        Me.GroupBox1.Controls.Add(Me.chkREPO5)
        Me.GroupBox1.Controls.Add(Me.chkREPO4)
        Me.GroupBox1.Controls.Add(Me.chkREPO3)
        Me.GroupBox1.Controls.Add(Me.chkREPO2)
        Me.GroupBox1.Controls.Add(Me.Label239)
        Me.GroupBox1.Controls.Add(Me.Label237)
        Me.GroupBox1.Controls.Add(Me.Label238)
        Me.GroupBox1.Controls.Add(Me.chkREPO1)
        Me.GroupBox1.Controls.Add(Me.Label232)
        Me.GroupBox1.Controls.Add(Me.Label233)
        Me.GroupBox1.Controls.Add(Me.Label234)
        Me.GroupBox1.Controls.Add(Me.Label235)
        Me.GroupBox1.Location = New System.Drawing.Point(40, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(735, 414)
        Me.GroupBox1.TabIndex = 114
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "レシート印刷"
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.Color.Transparent
        Me.Label335.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label335.ForeColor = System.Drawing.Color.Black
        Me.Label335.Location = New System.Drawing.Point(507, 62)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(129, 17)
        Me.Label335.TabIndex = 4359
        Me.Label335.Text = "売掛金集計　当日と過去"
        Me.Label335.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(247, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 17)
        Me.Label4.TabIndex = 4357
        Me.Label4.Text = "(当日過去返金)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.OliveDrab
        Me.Label163.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.White
        Me.Label163.Location = New System.Drawing.Point(447, 31)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(82, 30)
        Me.Label163.TabIndex = 119
        Me.Label163.Text = "取引別保険別"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO2K
        '
        Me.chkREPO2K.AutoSize = True
        Me.chkREPO2K.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO2K.Location = New System.Drawing.Point(604, 153)
        Me.chkREPO2K.Name = "chkREPO2K"
        Me.chkREPO2K.Size = New System.Drawing.Size(111, 22)
        Me.chkREPO2K.TabIndex = 4356
        Me.chkREPO2K.Text = "売上件数を表示"
        Me.chkREPO2K.UseVisualStyleBackColor = True
        '
        'Label292
        '
        Me.Label292.BackColor = System.Drawing.Color.OliveDrab
        Me.Label292.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label292.ForeColor = System.Drawing.Color.White
        Me.Label292.Location = New System.Drawing.Point(537, 150)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(57, 30)
        Me.Label292.TabIndex = 4355
        Me.Label292.Text = "調剤件数"
        Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO1TKBN3
        '
        Me.chkREPO1TKBN3.AutoSize = True
        Me.chkREPO1TKBN3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO1TKBN3.Location = New System.Drawing.Point(395, 100)
        Me.chkREPO1TKBN3.Name = "chkREPO1TKBN3"
        Me.chkREPO1TKBN3.Size = New System.Drawing.Size(71, 21)
        Me.chkREPO1TKBN3.TabIndex = 4354
        Me.chkREPO1TKBN3.Text = "分けない"
        Me.chkREPO1TKBN3.UseVisualStyleBackColor = True
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.BackColor = System.Drawing.Color.Transparent
        Me.Label272.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.Black
        Me.Label272.Location = New System.Drawing.Point(247, 102)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(140, 17)
        Me.Label272.TabIndex = 4353
        Me.Label272.Text = "取引別部門別の負担金集計"
        Me.Label272.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO1TKBN4
        '
        Me.chkREPO1TKBN4.AutoSize = True
        Me.chkREPO1TKBN4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO1TKBN4.Location = New System.Drawing.Point(647, 60)
        Me.chkREPO1TKBN4.Name = "chkREPO1TKBN4"
        Me.chkREPO1TKBN4.Size = New System.Drawing.Size(71, 21)
        Me.chkREPO1TKBN4.TabIndex = 4352
        Me.chkREPO1TKBN4.Text = "分けない"
        Me.chkREPO1TKBN4.UseVisualStyleBackColor = True
        '
        'chkREPO2B
        '
        Me.chkREPO2B.AutoSize = True
        Me.chkREPO2B.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO2B.Location = New System.Drawing.Point(459, 154)
        Me.chkREPO2B.Name = "chkREPO2B"
        Me.chkREPO2B.Size = New System.Drawing.Size(63, 22)
        Me.chkREPO2B.TabIndex = 4351
        Me.chkREPO2B.Text = "分ける"
        Me.chkREPO2B.UseVisualStyleBackColor = True
        '
        'Label188
        '
        Me.Label188.BackColor = System.Drawing.Color.OliveDrab
        Me.Label188.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label188.ForeColor = System.Drawing.Color.White
        Me.Label188.Location = New System.Drawing.Point(392, 151)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(57, 30)
        Me.Label188.TabIndex = 4350
        Me.Label188.Text = "調剤部門"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.Color.Transparent
        Me.Label165.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Black
        Me.Label165.Location = New System.Drawing.Point(247, 82)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(128, 17)
        Me.Label165.TabIndex = 4349
        Me.Label165.Text = "回収(過去)・返金の部門"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO1TKBN2
        '
        Me.chkREPO1TKBN2.AutoSize = True
        Me.chkREPO1TKBN2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO1TKBN2.Location = New System.Drawing.Point(395, 80)
        Me.chkREPO1TKBN2.Name = "chkREPO1TKBN2"
        Me.chkREPO1TKBN2.Size = New System.Drawing.Size(71, 21)
        Me.chkREPO1TKBN2.TabIndex = 4348
        Me.chkREPO1TKBN2.Text = "分けない"
        Me.chkREPO1TKBN2.UseVisualStyleBackColor = True
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.Transparent
        Me.Label164.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.Black
        Me.Label164.Location = New System.Drawing.Point(247, 62)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(95, 17)
        Me.Label164.TabIndex = 128
        Me.Label164.Text = "未収金回収(過去)"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO1TKBN1
        '
        Me.chkREPO1TKBN1.AutoSize = True
        Me.chkREPO1TKBN1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO1TKBN1.Location = New System.Drawing.Point(395, 60)
        Me.chkREPO1TKBN1.Name = "chkREPO1TKBN1"
        Me.chkREPO1TKBN1.Size = New System.Drawing.Size(71, 21)
        Me.chkREPO1TKBN1.TabIndex = 127
        Me.chkREPO1TKBN1.Text = "分けない"
        Me.chkREPO1TKBN1.UseVisualStyleBackColor = True
        '
        'cmbREPO1H
        '
        Me.cmbREPO1H.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbREPO1H.FormattingEnabled = True
        Me.cmbREPO1H.Location = New System.Drawing.Point(535, 33)
        Me.cmbREPO1H.Name = "cmbREPO1H"
        Me.cmbREPO1H.Size = New System.Drawing.Size(96, 26)
        Me.cmbREPO1H.TabIndex = 126
        '
        'cmbREPO1T
        '
        Me.cmbREPO1T.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbREPO1T.FormattingEnabled = True
        Me.cmbREPO1T.Location = New System.Drawing.Point(336, 31)
        Me.cmbREPO1T.Name = "cmbREPO1T"
        Me.cmbREPO1T.Size = New System.Drawing.Size(96, 26)
        Me.cmbREPO1T.TabIndex = 125
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.OliveDrab
        Me.Label162.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.White
        Me.Label162.Location = New System.Drawing.Point(247, 30)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(82, 30)
        Me.Label162.TabIndex = 117
        Me.Label162.Text = "取引別部門別"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO3Z
        '
        Me.chkREPO3Z.AutoSize = True
        Me.chkREPO3Z.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO3Z.Location = New System.Drawing.Point(314, 189)
        Me.chkREPO3Z.Name = "chkREPO3Z"
        Me.chkREPO3Z.Size = New System.Drawing.Size(51, 22)
        Me.chkREPO3Z.TabIndex = 114
        Me.chkREPO3Z.Text = "含む"
        Me.chkREPO3Z.UseVisualStyleBackColor = True
        '
        'chkREPO2Z
        '
        Me.chkREPO2Z.AutoSize = True
        Me.chkREPO2Z.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO2Z.Location = New System.Drawing.Point(314, 154)
        Me.chkREPO2Z.Name = "chkREPO2Z"
        Me.chkREPO2Z.Size = New System.Drawing.Size(51, 22)
        Me.chkREPO2Z.TabIndex = 113
        Me.chkREPO2Z.Text = "含む"
        Me.chkREPO2Z.UseVisualStyleBackColor = True
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.OliveDrab
        Me.Label111.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(247, 151)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(57, 30)
        Me.Label111.TabIndex = 112
        Me.Label111.Text = "消費税"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.OliveDrab
        Me.Label112.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(247, 186)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(57, 30)
        Me.Label112.TabIndex = 111
        Me.Label112.Text = "消費税"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO7
        '
        Me.chkREPO7.AutoSize = True
        Me.chkREPO7.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO7.Location = New System.Drawing.Point(172, 326)
        Me.chkREPO7.Name = "chkREPO7"
        Me.chkREPO7.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO7.TabIndex = 110
        Me.chkREPO7.Text = "する"
        Me.chkREPO7.UseVisualStyleBackColor = True
        '
        'chkREPO6
        '
        Me.chkREPO6.AutoSize = True
        Me.chkREPO6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO6.Location = New System.Drawing.Point(172, 291)
        Me.chkREPO6.Name = "chkREPO6"
        Me.chkREPO6.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO6.TabIndex = 109
        Me.chkREPO6.Text = "する"
        Me.chkREPO6.UseVisualStyleBackColor = True
        '
        'chkREPO5
        '
        Me.chkREPO5.AutoSize = True
        Me.chkREPO5.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO5.Location = New System.Drawing.Point(172, 256)
        Me.chkREPO5.Name = "chkREPO5"
        Me.chkREPO5.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO5.TabIndex = 108
        Me.chkREPO5.Text = "する"
        Me.chkREPO5.UseVisualStyleBackColor = True
        '
        'chkREPO4
        '
        Me.chkREPO4.AutoSize = True
        Me.chkREPO4.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO4.Location = New System.Drawing.Point(172, 221)
        Me.chkREPO4.Name = "chkREPO4"
        Me.chkREPO4.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO4.TabIndex = 107
        Me.chkREPO4.Text = "する"
        Me.chkREPO4.UseVisualStyleBackColor = True
        '
        'chkREPO3
        '
        Me.chkREPO3.AutoSize = True
        Me.chkREPO3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO3.Location = New System.Drawing.Point(172, 186)
        Me.chkREPO3.Name = "chkREPO3"
        Me.chkREPO3.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO3.TabIndex = 106
        Me.chkREPO3.Text = "する"
        Me.chkREPO3.UseVisualStyleBackColor = True
        '
        'chkREPO2
        '
        Me.chkREPO2.AutoSize = True
        Me.chkREPO2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO2.Location = New System.Drawing.Point(172, 151)
        Me.chkREPO2.Name = "chkREPO2"
        Me.chkREPO2.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO2.TabIndex = 105
        Me.chkREPO2.Text = "する"
        Me.chkREPO2.UseVisualStyleBackColor = True
        '
        'Label239
        '
        Me.Label239.BackColor = System.Drawing.Color.OliveDrab
        Me.Label239.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label239.ForeColor = System.Drawing.Color.White
        Me.Label239.Location = New System.Drawing.Point(23, 325)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(130, 30)
        Me.Label239.TabIndex = 104
        Me.Label239.Text = "ジャーナル"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label237
        '
        Me.Label237.BackColor = System.Drawing.Color.OliveDrab
        Me.Label237.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label237.ForeColor = System.Drawing.Color.White
        Me.Label237.Location = New System.Drawing.Point(23, 290)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(130, 30)
        Me.Label237.TabIndex = 103
        Me.Label237.Text = "ポイント状況"
        Me.Label237.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label238
        '
        Me.Label238.BackColor = System.Drawing.Color.OliveDrab
        Me.Label238.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label238.ForeColor = System.Drawing.Color.White
        Me.Label238.Location = New System.Drawing.Point(23, 255)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(130, 30)
        Me.Label238.TabIndex = 102
        Me.Label238.Text = "割引・値引"
        Me.Label238.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkREPO1
        '
        Me.chkREPO1.AutoSize = True
        Me.chkREPO1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkREPO1.Location = New System.Drawing.Point(172, 31)
        Me.chkREPO1.Name = "chkREPO1"
        Me.chkREPO1.Size = New System.Drawing.Size(59, 27)
        Me.chkREPO1.TabIndex = 101
        Me.chkREPO1.Text = "する"
        Me.chkREPO1.UseVisualStyleBackColor = True
        '
        'Label232
        '
        Me.Label232.BackColor = System.Drawing.Color.OliveDrab
        Me.Label232.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label232.ForeColor = System.Drawing.Color.White
        Me.Label232.Location = New System.Drawing.Point(24, 220)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(130, 30)
        Me.Label232.TabIndex = 100
        Me.Label232.Text = "時間帯売上"
        Me.Label232.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label233
        '
        Me.Label233.BackColor = System.Drawing.Color.OliveDrab
        Me.Label233.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label233.ForeColor = System.Drawing.Color.White
        Me.Label233.Location = New System.Drawing.Point(24, 150)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(130, 30)
        Me.Label233.TabIndex = 99
        Me.Label233.Text = "部門売上"
        Me.Label233.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label234
        '
        Me.Label234.BackColor = System.Drawing.Color.OliveDrab
        Me.Label234.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label234.ForeColor = System.Drawing.Color.White
        Me.Label234.Location = New System.Drawing.Point(24, 185)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(130, 30)
        Me.Label234.TabIndex = 98
        Me.Label234.Text = "単品売上"
        Me.Label234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label235
        '
        Me.Label235.BackColor = System.Drawing.Color.OliveDrab
        Me.Label235.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label235.ForeColor = System.Drawing.Color.White
        Me.Label235.Location = New System.Drawing.Point(24, 30)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(130, 30)
        Me.Label235.TabIndex = 97
        Me.Label235.Text = "店舗会計"
        Me.Label235.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label236
        '
        Me.Label236.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label236.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label236.ForeColor = System.Drawing.Color.White
        Me.Label236.Location = New System.Drawing.Point(70, 30)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(300, 28)
        Me.Label236.TabIndex = 113
        Me.Label236.Text = "精算レポートの印刷"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm70MNT_KIHON
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(1364, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.btnUPDATE)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm70MNT_KIHON"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabPage13.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblERRMSG As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents btnUPDATE As System.Windows.Forms.Button
    Friend WithEvents picHELP As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label323 As System.Windows.Forms.Label
    Friend WithEvents txtSHIWAKE2 As System.Windows.Forms.TextBox
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents Label322 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label320 As System.Windows.Forms.Label
    Friend WithEvents txtSHIWAKE3 As System.Windows.Forms.TextBox
    Friend WithEvents Label319 As System.Windows.Forms.Label
    Friend WithEvents Label318 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents cmbSIWAKE As System.Windows.Forms.ComboBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label252 As System.Windows.Forms.Label
    Friend WithEvents chkREPO8URIKAKE As System.Windows.Forms.CheckBox
    Friend WithEvents Label287 As System.Windows.Forms.Label
    Friend WithEvents chkREPO8NYUSYUTSU As System.Windows.Forms.CheckBox
    Friend WithEvents Label285 As System.Windows.Forms.Label
    Friend WithEvents chkREPO8ARIDAKA As System.Windows.Forms.CheckBox
    Friend WithEvents Label271 As System.Windows.Forms.Label
    Friend WithEvents chkREPO8TANPIN As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkREPO2K As System.Windows.Forms.CheckBox
    Friend WithEvents Label292 As System.Windows.Forms.Label
    Friend WithEvents chkREPO1TKBN3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label272 As System.Windows.Forms.Label
    Friend WithEvents chkREPO1TKBN4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO2B As System.Windows.Forms.CheckBox
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents chkREPO1TKBN2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents chkREPO1TKBN1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbREPO1H As System.Windows.Forms.ComboBox
    Friend WithEvents cmbREPO1T As System.Windows.Forms.ComboBox
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents chkREPO3Z As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO2Z As System.Windows.Forms.CheckBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents chkREPO7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkREPO2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label239 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents chkREPO1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label331 As Label
    Friend WithEvents txtSHIWAKE4 As TextBox
    Friend WithEvents Label332 As Label
    Friend WithEvents Label333 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chkREPO8ARIDAKA2 As CheckBox
    Friend WithEvents Label294 As Label
    Friend WithEvents Label335 As Label
    Friend WithEvents Label4 As Label
End Class
