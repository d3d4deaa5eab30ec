Partial Class frm00MAIN
     Inherits System.Windows.Forms.Form

     '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
     'Windows フォーム デザイナーを使用して変更できます。  
     'コード エディターを使って変更しないでください。
     <System.Diagnostics.DebuggerStepThrough()> _
     Private Sub InitializeComponent()
          Me.components = New System.ComponentModel.Container()
          Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm00MAIN))
          Me.lblHEAD_TOKEI = New System.Windows.Forms.Label()
          Me.timTOKEI = New System.Windows.Forms.Timer(Me.components)
          Me.timSTART = New System.Windows.Forms.Timer(Me.components)
          Me.btnFKEY08 = New System.Windows.Forms.Button()
          Me.btnFKEY04 = New System.Windows.Forms.Button()
          Me.btnFKEY07 = New System.Windows.Forms.Button()
          Me.btnFKEY03 = New System.Windows.Forms.Button()
          Me.btnFKEY02 = New System.Windows.Forms.Button()
          Me.btnFKEY01 = New System.Windows.Forms.Button()
          Me.btnFKEY06 = New System.Windows.Forms.Button()
          Me.btnFKEY05 = New System.Windows.Forms.Button()
          Me.PictureBox4 = New System.Windows.Forms.PictureBox()
          Me.Panel1 = New System.Windows.Forms.Panel()
          Me.pnlFKEY21 = New System.Windows.Forms.Panel()
          Me.lblNO21 = New System.Windows.Forms.Label()
          Me.btnFKEY21 = New System.Windows.Forms.Button()
          Me.pnlFKEY20 = New System.Windows.Forms.Panel()
          Me.lblNO20 = New System.Windows.Forms.Label()
          Me.btnFKEY20 = New System.Windows.Forms.Button()
          Me.pnlFKEY19 = New System.Windows.Forms.Panel()
          Me.lblNO19 = New System.Windows.Forms.Label()
          Me.btnFKEY19 = New System.Windows.Forms.Button()
          Me.pnlFKEY18 = New System.Windows.Forms.Panel()
          Me.lblNO18 = New System.Windows.Forms.Label()
          Me.btnFKEY18 = New System.Windows.Forms.Button()
          Me.pnlFKEY17 = New System.Windows.Forms.Panel()
          Me.lblNO17 = New System.Windows.Forms.Label()
          Me.btnFKEY17 = New System.Windows.Forms.Button()
          Me.pnlFKEY16 = New System.Windows.Forms.Panel()
          Me.lblNO16 = New System.Windows.Forms.Label()
          Me.btnFKEY16 = New System.Windows.Forms.Button()
          Me.pnlFKEY15 = New System.Windows.Forms.Panel()
          Me.lblNO15 = New System.Windows.Forms.Label()
          Me.btnFKEY15 = New System.Windows.Forms.Button()
          Me.pnlFKEY14 = New System.Windows.Forms.Panel()
          Me.lblNO14 = New System.Windows.Forms.Label()
          Me.btnFKEY14 = New System.Windows.Forms.Button()
          Me.pnlFKEY13 = New System.Windows.Forms.Panel()
          Me.lblNO13 = New System.Windows.Forms.Label()
          Me.btnFKEY13 = New System.Windows.Forms.Button()
          Me.pnlFKEY12 = New System.Windows.Forms.Panel()
          Me.lblNO12 = New System.Windows.Forms.Label()
          Me.btnFKEY12 = New System.Windows.Forms.Button()
          Me.pnlFKEY10 = New System.Windows.Forms.Panel()
          Me.lblNO10 = New System.Windows.Forms.Label()
          Me.btnFKEY10 = New System.Windows.Forms.Button()
          Me.pnlFKEY09 = New System.Windows.Forms.Panel()
          Me.lblNO9 = New System.Windows.Forms.Label()
          Me.btnFKEY09 = New System.Windows.Forms.Button()
          Me.pnlFKEY11 = New System.Windows.Forms.Panel()
          Me.lblNO11 = New System.Windows.Forms.Label()
          Me.btnFKEY11 = New System.Windows.Forms.Button()
          Me.pnlESC = New System.Windows.Forms.Panel()
          Me.Label4 = New System.Windows.Forms.Label()
          Me.btnESC = New System.Windows.Forms.Button()
          Me.pnlFKEY08 = New System.Windows.Forms.Panel()
          Me.lblNO8 = New System.Windows.Forms.Label()
          Me.pnlFKEY07 = New System.Windows.Forms.Panel()
          Me.lblNO7 = New System.Windows.Forms.Label()
          Me.pnlFKEY06 = New System.Windows.Forms.Panel()
          Me.lblNO6 = New System.Windows.Forms.Label()
          Me.pnlFKEY05 = New System.Windows.Forms.Panel()
          Me.lblNO5 = New System.Windows.Forms.Label()
          Me.pnlFKEY01 = New System.Windows.Forms.Panel()
          Me.lblNO1 = New System.Windows.Forms.Label()
          Me.pnlFKEY02 = New System.Windows.Forms.Panel()
          Me.lblNO2 = New System.Windows.Forms.Label()
          Me.pnlFKEY03 = New System.Windows.Forms.Panel()
          Me.lblNO3 = New System.Windows.Forms.Label()
          Me.pnlFKEY04 = New System.Windows.Forms.Panel()
          Me.lblNO4 = New System.Windows.Forms.Label()
          Me.picIMG01 = New System.Windows.Forms.PictureBox()
          Me.picREPORT = New System.Windows.Forms.PictureBox()
          Me.picIMG05 = New System.Windows.Forms.PictureBox()
          Me.picARIDAKA = New System.Windows.Forms.PictureBox()
          Me.picSEISAN = New System.Windows.Forms.PictureBox()
          Me.picREPORT2 = New System.Windows.Forms.PictureBox()
          Me.picNYUKIN = New System.Windows.Forms.PictureBox()
          Me.picIMG02 = New System.Windows.Forms.PictureBox()
          Me.picTERMINAL = New System.Windows.Forms.PictureBox()
          Me.picKIKI = New System.Windows.Forms.PictureBox()
          Me.picIMG03 = New System.Windows.Forms.PictureBox()
          Me.picJOURNAL = New System.Windows.Forms.PictureBox()
          Me.picLOGOFF = New System.Windows.Forms.PictureBox()
          Me.picIMG08 = New System.Windows.Forms.PictureBox()
          Me.picIMG09 = New System.Windows.Forms.PictureBox()
          Me.picSETTEI = New System.Windows.Forms.PictureBox()
          Me.picNOJOB = New System.Windows.Forms.PictureBox()
          Me.picBACK = New System.Windows.Forms.PictureBox()
          Me.picPOWER = New System.Windows.Forms.PictureBox()
          Me.picREBOOT = New System.Windows.Forms.PictureBox()
          Me.picPGEND = New System.Windows.Forms.PictureBox()
          Me.picLOGIN = New System.Windows.Forms.PictureBox()
          Me.picGOMIBAKO = New System.Windows.Forms.PictureBox()
          Me.picEND = New System.Windows.Forms.PictureBox()
          Me.Panel3 = New System.Windows.Forms.Panel()
          Me.lblCORP = New System.Windows.Forms.Label()
          Me.Panel2 = New System.Windows.Forms.Panel()
          Me.lblMENU_TITLE = New System.Windows.Forms.Label()
          Me.lblMENU_TITLE2 = New System.Windows.Forms.Label()
          Me.picOPEMANI = New System.Windows.Forms.PictureBox()
          Me.Panel4 = New System.Windows.Forms.Panel()
          Me.picCSV = New System.Windows.Forms.PictureBox()
          Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
          Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
          Me.btnFOCUS = New System.Windows.Forms.Button()
          Me.Label1 = New System.Windows.Forms.Label()
          Me.Label2 = New System.Windows.Forms.Label()
          Me.PictureBox1 = New System.Windows.Forms.PictureBox()
          Me.lblVERSION = New System.Windows.Forms.Label()
          Me.timEND = New System.Windows.Forms.Timer(Me.components)
          Me.lblCHAIN = New System.Windows.Forms.Label()
          Me.Label3 = New System.Windows.Forms.Label()
          Me.lblUSERID = New System.Windows.Forms.Label()
          Me.Label7 = New System.Windows.Forms.Label()
          Me.picKPOS_ONLINE = New System.Windows.Forms.PictureBox()
          CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.Panel1.SuspendLayout()
          Me.pnlFKEY21.SuspendLayout()
          Me.pnlFKEY20.SuspendLayout()
          Me.pnlFKEY19.SuspendLayout()
          Me.pnlFKEY18.SuspendLayout()
          Me.pnlFKEY17.SuspendLayout()
          Me.pnlFKEY16.SuspendLayout()
          Me.pnlFKEY15.SuspendLayout()
          Me.pnlFKEY14.SuspendLayout()
          Me.pnlFKEY13.SuspendLayout()
          Me.pnlFKEY12.SuspendLayout()
          Me.pnlFKEY10.SuspendLayout()
          Me.pnlFKEY09.SuspendLayout()
          Me.pnlFKEY11.SuspendLayout()
          Me.pnlESC.SuspendLayout()
          Me.pnlFKEY08.SuspendLayout()
          Me.pnlFKEY07.SuspendLayout()
          Me.pnlFKEY06.SuspendLayout()
          Me.pnlFKEY05.SuspendLayout()
          Me.pnlFKEY01.SuspendLayout()
          Me.pnlFKEY02.SuspendLayout()
          Me.pnlFKEY03.SuspendLayout()
          Me.pnlFKEY04.SuspendLayout()
          CType(Me.picIMG01, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picREPORT, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picIMG05, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picARIDAKA, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picSEISAN, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picREPORT2, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picNYUKIN, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picIMG02, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picTERMINAL, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picKIKI, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picIMG03, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picJOURNAL, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picLOGOFF, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picIMG08, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picIMG09, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picSETTEI, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picNOJOB, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picBACK, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picPOWER, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picREBOOT, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picPGEND, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picLOGIN, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picGOMIBAKO, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picEND, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.Panel3.SuspendLayout()
          Me.Panel2.SuspendLayout()
          CType(Me.picOPEMANI, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.Panel4.SuspendLayout()
          CType(Me.picCSV, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.StatusStrip1.SuspendLayout()
          CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
          CType(Me.picKPOS_ONLINE, System.ComponentModel.ISupportInitialize).BeginInit()
          Me.SuspendLayout()
          '
          'lblHEAD_TOKEI
          '
          Me.lblHEAD_TOKEI.BackColor = System.Drawing.Color.DarkSlateGray
          Me.lblHEAD_TOKEI.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblHEAD_TOKEI.ForeColor = System.Drawing.Color.Yellow
          Me.lblHEAD_TOKEI.Location = New System.Drawing.Point(1016, 25)
          Me.lblHEAD_TOKEI.Name = "lblHEAD_TOKEI"
          Me.lblHEAD_TOKEI.Size = New System.Drawing.Size(168, 19)
          Me.lblHEAD_TOKEI.TabIndex = 3828
          Me.lblHEAD_TOKEI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'timTOKEI
          '
          Me.timTOKEI.Interval = 1000
          '
          'timSTART
          '
          Me.timSTART.Interval = 1000
          '
          'btnFKEY08
          '
          Me.btnFKEY08.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY08.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY08.Image = CType(resources.GetObject("btnFKEY08.Image"), System.Drawing.Image)
          Me.btnFKEY08.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY08.Name = "btnFKEY08"
          Me.btnFKEY08.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY08.TabIndex = 3884
          Me.btnFKEY08.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY08.UseVisualStyleBackColor = False
          '
          'btnFKEY04
          '
          Me.btnFKEY04.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY04.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY04.Image = CType(resources.GetObject("btnFKEY04.Image"), System.Drawing.Image)
          Me.btnFKEY04.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY04.Name = "btnFKEY04"
          Me.btnFKEY04.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY04.TabIndex = 3885
          Me.btnFKEY04.Text = "日報・仕訳"
          Me.btnFKEY04.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY04.UseVisualStyleBackColor = False
          '
          'btnFKEY07
          '
          Me.btnFKEY07.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY07.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY07.Image = CType(resources.GetObject("btnFKEY07.Image"), System.Drawing.Image)
          Me.btnFKEY07.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY07.Name = "btnFKEY07"
          Me.btnFKEY07.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY07.TabIndex = 3888
          Me.btnFKEY07.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY07.UseVisualStyleBackColor = False
          '
          'btnFKEY03
          '
          Me.btnFKEY03.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY03.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY03.Image = CType(resources.GetObject("btnFKEY03.Image"), System.Drawing.Image)
          Me.btnFKEY03.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY03.Name = "btnFKEY03"
          Me.btnFKEY03.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY03.TabIndex = 3889
          Me.btnFKEY03.Text = "ＯＴＣ在庫管理"
          Me.btnFKEY03.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY03.UseVisualStyleBackColor = False
          '
          'btnFKEY02
          '
          Me.btnFKEY02.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY02.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY02.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY02.Name = "btnFKEY02"
          Me.btnFKEY02.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY02.TabIndex = 3891
          Me.btnFKEY02.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY02.UseVisualStyleBackColor = False
          '
          'btnFKEY01
          '
          Me.btnFKEY01.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY01.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY01.Image = CType(resources.GetObject("btnFKEY01.Image"), System.Drawing.Image)
          Me.btnFKEY01.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY01.Name = "btnFKEY01"
          Me.btnFKEY01.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY01.TabIndex = 3893
          Me.btnFKEY01.Text = "レジ実績管理"
          Me.btnFKEY01.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY01.UseVisualStyleBackColor = False
          '
          'btnFKEY06
          '
          Me.btnFKEY06.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY06.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY06.Image = CType(resources.GetObject("btnFKEY06.Image"), System.Drawing.Image)
          Me.btnFKEY06.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY06.Name = "btnFKEY06"
          Me.btnFKEY06.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY06.TabIndex = 3892
          Me.btnFKEY06.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY06.UseVisualStyleBackColor = False
          '
          'btnFKEY05
          '
          Me.btnFKEY05.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY05.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY05.Image = CType(resources.GetObject("btnFKEY05.Image"), System.Drawing.Image)
          Me.btnFKEY05.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY05.Name = "btnFKEY05"
          Me.btnFKEY05.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY05.TabIndex = 3894
          Me.btnFKEY05.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY05.UseVisualStyleBackColor = False
          '
          'PictureBox4
          '
          Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
          Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
          Me.PictureBox4.Name = "PictureBox4"
          Me.PictureBox4.Size = New System.Drawing.Size(580, 400)
          Me.PictureBox4.TabIndex = 4124
          Me.PictureBox4.TabStop = False
          '
          'Panel1
          '
          Me.Panel1.BackColor = System.Drawing.Color.DarkSeaGreen
          Me.Panel1.Controls.Add(Me.pnlFKEY21)
          Me.Panel1.Controls.Add(Me.pnlFKEY20)
          Me.Panel1.Controls.Add(Me.pnlFKEY19)
          Me.Panel1.Controls.Add(Me.pnlFKEY18)
          Me.Panel1.Controls.Add(Me.pnlFKEY17)
          Me.Panel1.Controls.Add(Me.pnlFKEY16)
          Me.Panel1.Controls.Add(Me.pnlFKEY15)
          Me.Panel1.Controls.Add(Me.pnlFKEY14)
          Me.Panel1.Controls.Add(Me.pnlFKEY13)
          Me.Panel1.Controls.Add(Me.pnlFKEY12)
          Me.Panel1.Controls.Add(Me.pnlFKEY10)
          Me.Panel1.Controls.Add(Me.pnlFKEY09)
          Me.Panel1.Controls.Add(Me.pnlFKEY11)
          Me.Panel1.Controls.Add(Me.pnlESC)
          Me.Panel1.Controls.Add(Me.pnlFKEY08)
          Me.Panel1.Controls.Add(Me.pnlFKEY07)
          Me.Panel1.Controls.Add(Me.pnlFKEY06)
          Me.Panel1.Controls.Add(Me.pnlFKEY05)
          Me.Panel1.Controls.Add(Me.pnlFKEY01)
          Me.Panel1.Controls.Add(Me.pnlFKEY02)
          Me.Panel1.Controls.Add(Me.pnlFKEY03)
          Me.Panel1.Controls.Add(Me.pnlFKEY04)
          Me.Panel1.Controls.Add(Me.picIMG01)
          Me.Panel1.Controls.Add(Me.picREPORT)
          Me.Panel1.Controls.Add(Me.picIMG05)
          Me.Panel1.Controls.Add(Me.picARIDAKA)
          Me.Panel1.Controls.Add(Me.picSEISAN)
          Me.Panel1.Controls.Add(Me.picREPORT2)
          Me.Panel1.Controls.Add(Me.picNYUKIN)
          Me.Panel1.Controls.Add(Me.picIMG02)
          Me.Panel1.Controls.Add(Me.picTERMINAL)
          Me.Panel1.Controls.Add(Me.picKIKI)
          Me.Panel1.Controls.Add(Me.picIMG03)
          Me.Panel1.Controls.Add(Me.picJOURNAL)
          Me.Panel1.Controls.Add(Me.picLOGOFF)
          Me.Panel1.Controls.Add(Me.picIMG08)
          Me.Panel1.Controls.Add(Me.picIMG09)
          Me.Panel1.Controls.Add(Me.picSETTEI)
          Me.Panel1.Controls.Add(Me.picNOJOB)
          Me.Panel1.Controls.Add(Me.picBACK)
          Me.Panel1.Controls.Add(Me.picPOWER)
          Me.Panel1.Controls.Add(Me.picREBOOT)
          Me.Panel1.Controls.Add(Me.picPGEND)
          Me.Panel1.Controls.Add(Me.picLOGIN)
          Me.Panel1.Controls.Add(Me.picGOMIBAKO)
          Me.Panel1.Controls.Add(Me.picEND)
          Me.Panel1.Controls.Add(Me.Panel3)
          Me.Panel1.Controls.Add(Me.Panel2)
          Me.Panel1.Controls.Add(Me.picOPEMANI)
          Me.Panel1.Controls.Add(Me.Panel4)
          Me.Panel1.Controls.Add(Me.picCSV)
          Me.Panel1.Location = New System.Drawing.Point(7, 57)
          Me.Panel1.Name = "Panel1"
          Me.Panel1.Size = New System.Drawing.Size(1352, 679)
          Me.Panel1.TabIndex = 4125
          '
          'pnlFKEY21
          '
          Me.pnlFKEY21.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY21.Controls.Add(Me.lblNO21)
          Me.pnlFKEY21.Controls.Add(Me.btnFKEY21)
          Me.pnlFKEY21.Location = New System.Drawing.Point(1180, 464)
          Me.pnlFKEY21.Name = "pnlFKEY21"
          Me.pnlFKEY21.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY21.TabIndex = 4180
          Me.pnlFKEY21.Visible = False
          '
          'lblNO21
          '
          Me.lblNO21.AutoSize = True
          Me.lblNO21.BackColor = System.Drawing.Color.White
          Me.lblNO21.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO21.ForeColor = System.Drawing.Color.Black
          Me.lblNO21.Location = New System.Drawing.Point(6, 6)
          Me.lblNO21.Name = "lblNO21"
          Me.lblNO21.Size = New System.Drawing.Size(32, 20)
          Me.lblNO21.TabIndex = 4172
          Me.lblNO21.Text = "F21"
          Me.lblNO21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY21
          '
          Me.btnFKEY21.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY21.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY21.Image = CType(resources.GetObject("btnFKEY21.Image"), System.Drawing.Image)
          Me.btnFKEY21.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY21.Name = "btnFKEY21"
          Me.btnFKEY21.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY21.TabIndex = 4171
          Me.btnFKEY21.Text = "端末設定"
          Me.btnFKEY21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY21.UseVisualStyleBackColor = False
          '
          'pnlFKEY20
          '
          Me.pnlFKEY20.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY20.Controls.Add(Me.lblNO20)
          Me.pnlFKEY20.Controls.Add(Me.btnFKEY20)
          Me.pnlFKEY20.Location = New System.Drawing.Point(1050, 514)
          Me.pnlFKEY20.Name = "pnlFKEY20"
          Me.pnlFKEY20.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY20.TabIndex = 4179
          Me.pnlFKEY20.Visible = False
          '
          'lblNO20
          '
          Me.lblNO20.AutoSize = True
          Me.lblNO20.BackColor = System.Drawing.Color.White
          Me.lblNO20.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO20.ForeColor = System.Drawing.Color.Black
          Me.lblNO20.Location = New System.Drawing.Point(6, 6)
          Me.lblNO20.Name = "lblNO20"
          Me.lblNO20.Size = New System.Drawing.Size(32, 20)
          Me.lblNO20.TabIndex = 4033
          Me.lblNO20.Text = "F20"
          Me.lblNO20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY20
          '
          Me.btnFKEY20.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY20.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY20.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY20.Name = "btnFKEY20"
          Me.btnFKEY20.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY20.TabIndex = 3888
          Me.btnFKEY20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY20.UseVisualStyleBackColor = False
          '
          'pnlFKEY19
          '
          Me.pnlFKEY19.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY19.Controls.Add(Me.lblNO19)
          Me.pnlFKEY19.Controls.Add(Me.btnFKEY19)
          Me.pnlFKEY19.Location = New System.Drawing.Point(920, 514)
          Me.pnlFKEY19.Name = "pnlFKEY19"
          Me.pnlFKEY19.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY19.TabIndex = 4178
          Me.pnlFKEY19.Visible = False
          '
          'lblNO19
          '
          Me.lblNO19.AutoSize = True
          Me.lblNO19.BackColor = System.Drawing.Color.White
          Me.lblNO19.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO19.ForeColor = System.Drawing.Color.Black
          Me.lblNO19.Location = New System.Drawing.Point(6, 6)
          Me.lblNO19.Name = "lblNO19"
          Me.lblNO19.Size = New System.Drawing.Size(32, 20)
          Me.lblNO19.TabIndex = 4033
          Me.lblNO19.Text = "F19"
          Me.lblNO19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY19
          '
          Me.btnFKEY19.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY19.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY19.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY19.Name = "btnFKEY19"
          Me.btnFKEY19.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY19.TabIndex = 3888
          Me.btnFKEY19.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY19.UseVisualStyleBackColor = False
          '
          'pnlFKEY18
          '
          Me.pnlFKEY18.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY18.Controls.Add(Me.lblNO18)
          Me.pnlFKEY18.Controls.Add(Me.btnFKEY18)
          Me.pnlFKEY18.Location = New System.Drawing.Point(790, 514)
          Me.pnlFKEY18.Name = "pnlFKEY18"
          Me.pnlFKEY18.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY18.TabIndex = 4177
          Me.pnlFKEY18.Visible = False
          '
          'lblNO18
          '
          Me.lblNO18.AutoSize = True
          Me.lblNO18.BackColor = System.Drawing.Color.White
          Me.lblNO18.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO18.ForeColor = System.Drawing.Color.Black
          Me.lblNO18.Location = New System.Drawing.Point(6, 6)
          Me.lblNO18.Name = "lblNO18"
          Me.lblNO18.Size = New System.Drawing.Size(32, 20)
          Me.lblNO18.TabIndex = 4033
          Me.lblNO18.Text = "F18"
          Me.lblNO18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY18
          '
          Me.btnFKEY18.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY18.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY18.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY18.Name = "btnFKEY18"
          Me.btnFKEY18.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY18.TabIndex = 3888
          Me.btnFKEY18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY18.UseVisualStyleBackColor = False
          '
          'pnlFKEY17
          '
          Me.pnlFKEY17.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY17.Controls.Add(Me.lblNO17)
          Me.pnlFKEY17.Controls.Add(Me.btnFKEY17)
          Me.pnlFKEY17.Location = New System.Drawing.Point(660, 514)
          Me.pnlFKEY17.Name = "pnlFKEY17"
          Me.pnlFKEY17.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY17.TabIndex = 4158
          Me.pnlFKEY17.Visible = False
          '
          'lblNO17
          '
          Me.lblNO17.AutoSize = True
          Me.lblNO17.BackColor = System.Drawing.Color.White
          Me.lblNO17.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO17.ForeColor = System.Drawing.Color.Black
          Me.lblNO17.Location = New System.Drawing.Point(6, 6)
          Me.lblNO17.Name = "lblNO17"
          Me.lblNO17.Size = New System.Drawing.Size(32, 20)
          Me.lblNO17.TabIndex = 4032
          Me.lblNO17.Text = "F17"
          Me.lblNO17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY17
          '
          Me.btnFKEY17.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY17.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY17.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY17.Name = "btnFKEY17"
          Me.btnFKEY17.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY17.TabIndex = 3888
          Me.btnFKEY17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY17.UseVisualStyleBackColor = False
          '
          'pnlFKEY16
          '
          Me.pnlFKEY16.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY16.Controls.Add(Me.lblNO16)
          Me.pnlFKEY16.Controls.Add(Me.btnFKEY16)
          Me.pnlFKEY16.Location = New System.Drawing.Point(530, 514)
          Me.pnlFKEY16.Name = "pnlFKEY16"
          Me.pnlFKEY16.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY16.TabIndex = 4161
          Me.pnlFKEY16.Visible = False
          '
          'lblNO16
          '
          Me.lblNO16.AutoSize = True
          Me.lblNO16.BackColor = System.Drawing.Color.White
          Me.lblNO16.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO16.ForeColor = System.Drawing.Color.Black
          Me.lblNO16.Location = New System.Drawing.Point(6, 6)
          Me.lblNO16.Name = "lblNO16"
          Me.lblNO16.Size = New System.Drawing.Size(32, 20)
          Me.lblNO16.TabIndex = 4032
          Me.lblNO16.Text = "F16"
          Me.lblNO16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY16
          '
          Me.btnFKEY16.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY16.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY16.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY16.Name = "btnFKEY16"
          Me.btnFKEY16.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY16.TabIndex = 3888
          Me.btnFKEY16.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY16.UseVisualStyleBackColor = False
          '
          'pnlFKEY15
          '
          Me.pnlFKEY15.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY15.Controls.Add(Me.lblNO15)
          Me.pnlFKEY15.Controls.Add(Me.btnFKEY15)
          Me.pnlFKEY15.Location = New System.Drawing.Point(400, 514)
          Me.pnlFKEY15.Name = "pnlFKEY15"
          Me.pnlFKEY15.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY15.TabIndex = 4160
          Me.pnlFKEY15.Visible = False
          '
          'lblNO15
          '
          Me.lblNO15.AutoSize = True
          Me.lblNO15.BackColor = System.Drawing.Color.White
          Me.lblNO15.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO15.ForeColor = System.Drawing.Color.Black
          Me.lblNO15.Location = New System.Drawing.Point(6, 6)
          Me.lblNO15.Name = "lblNO15"
          Me.lblNO15.Size = New System.Drawing.Size(32, 20)
          Me.lblNO15.TabIndex = 4032
          Me.lblNO15.Text = "F15"
          Me.lblNO15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY15
          '
          Me.btnFKEY15.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY15.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY15.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY15.Name = "btnFKEY15"
          Me.btnFKEY15.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY15.TabIndex = 3888
          Me.btnFKEY15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY15.UseVisualStyleBackColor = False
          '
          'pnlFKEY14
          '
          Me.pnlFKEY14.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY14.Controls.Add(Me.lblNO14)
          Me.pnlFKEY14.Controls.Add(Me.btnFKEY14)
          Me.pnlFKEY14.Location = New System.Drawing.Point(270, 514)
          Me.pnlFKEY14.Name = "pnlFKEY14"
          Me.pnlFKEY14.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY14.TabIndex = 4159
          Me.pnlFKEY14.Visible = False
          '
          'lblNO14
          '
          Me.lblNO14.AutoSize = True
          Me.lblNO14.BackColor = System.Drawing.Color.White
          Me.lblNO14.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO14.ForeColor = System.Drawing.Color.Black
          Me.lblNO14.Location = New System.Drawing.Point(6, 6)
          Me.lblNO14.Name = "lblNO14"
          Me.lblNO14.Size = New System.Drawing.Size(32, 20)
          Me.lblNO14.TabIndex = 4032
          Me.lblNO14.Text = "F14"
          Me.lblNO14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY14
          '
          Me.btnFKEY14.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY14.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY14.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY14.Name = "btnFKEY14"
          Me.btnFKEY14.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY14.TabIndex = 3888
          Me.btnFKEY14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY14.UseVisualStyleBackColor = False
          '
          'pnlFKEY13
          '
          Me.pnlFKEY13.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY13.Controls.Add(Me.lblNO13)
          Me.pnlFKEY13.Controls.Add(Me.btnFKEY13)
          Me.pnlFKEY13.Location = New System.Drawing.Point(140, 514)
          Me.pnlFKEY13.Name = "pnlFKEY13"
          Me.pnlFKEY13.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY13.TabIndex = 4158
          Me.pnlFKEY13.Visible = False
          '
          'lblNO13
          '
          Me.lblNO13.AutoSize = True
          Me.lblNO13.BackColor = System.Drawing.Color.White
          Me.lblNO13.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO13.ForeColor = System.Drawing.Color.Black
          Me.lblNO13.Location = New System.Drawing.Point(6, 6)
          Me.lblNO13.Name = "lblNO13"
          Me.lblNO13.Size = New System.Drawing.Size(32, 20)
          Me.lblNO13.TabIndex = 4032
          Me.lblNO13.Text = "F13"
          Me.lblNO13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY13
          '
          Me.btnFKEY13.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY13.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY13.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY13.Name = "btnFKEY13"
          Me.btnFKEY13.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY13.TabIndex = 3888
          Me.btnFKEY13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY13.UseVisualStyleBackColor = False
          '
          'pnlFKEY12
          '
          Me.pnlFKEY12.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY12.Controls.Add(Me.lblNO12)
          Me.pnlFKEY12.Controls.Add(Me.btnFKEY12)
          Me.pnlFKEY12.Location = New System.Drawing.Point(10, 514)
          Me.pnlFKEY12.Name = "pnlFKEY12"
          Me.pnlFKEY12.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY12.TabIndex = 4157
          Me.pnlFKEY12.Visible = False
          '
          'lblNO12
          '
          Me.lblNO12.AutoSize = True
          Me.lblNO12.BackColor = System.Drawing.Color.White
          Me.lblNO12.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO12.ForeColor = System.Drawing.Color.Black
          Me.lblNO12.Location = New System.Drawing.Point(6, 6)
          Me.lblNO12.Name = "lblNO12"
          Me.lblNO12.Size = New System.Drawing.Size(32, 20)
          Me.lblNO12.TabIndex = 4032
          Me.lblNO12.Text = "F12"
          Me.lblNO12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY12
          '
          Me.btnFKEY12.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY12.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY12.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY12.Name = "btnFKEY12"
          Me.btnFKEY12.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY12.TabIndex = 3888
          Me.btnFKEY12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY12.UseVisualStyleBackColor = False
          '
          'pnlFKEY10
          '
          Me.pnlFKEY10.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY10.Controls.Add(Me.lblNO10)
          Me.pnlFKEY10.Controls.Add(Me.btnFKEY10)
          Me.pnlFKEY10.Location = New System.Drawing.Point(209, 380)
          Me.pnlFKEY10.Name = "pnlFKEY10"
          Me.pnlFKEY10.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY10.TabIndex = 4156
          '
          'lblNO10
          '
          Me.lblNO10.AutoSize = True
          Me.lblNO10.BackColor = System.Drawing.Color.White
          Me.lblNO10.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO10.ForeColor = System.Drawing.Color.Black
          Me.lblNO10.Location = New System.Drawing.Point(6, 6)
          Me.lblNO10.Name = "lblNO10"
          Me.lblNO10.Size = New System.Drawing.Size(32, 20)
          Me.lblNO10.TabIndex = 4059
          Me.lblNO10.Text = "F10"
          Me.lblNO10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY10
          '
          Me.btnFKEY10.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY10.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY10.Image = CType(resources.GetObject("btnFKEY10.Image"), System.Drawing.Image)
          Me.btnFKEY10.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY10.Name = "btnFKEY10"
          Me.btnFKEY10.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY10.TabIndex = 4056
          Me.btnFKEY10.Text = "基礎情報設定"
          Me.btnFKEY10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY10.UseVisualStyleBackColor = False
          '
          'pnlFKEY09
          '
          Me.pnlFKEY09.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY09.Controls.Add(Me.lblNO9)
          Me.pnlFKEY09.Controls.Add(Me.btnFKEY09)
          Me.pnlFKEY09.Location = New System.Drawing.Point(64, 379)
          Me.pnlFKEY09.Name = "pnlFKEY09"
          Me.pnlFKEY09.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY09.TabIndex = 4155
          '
          'lblNO9
          '
          Me.lblNO9.AutoSize = True
          Me.lblNO9.BackColor = System.Drawing.Color.White
          Me.lblNO9.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO9.ForeColor = System.Drawing.Color.Black
          Me.lblNO9.Location = New System.Drawing.Point(6, 6)
          Me.lblNO9.Name = "lblNO9"
          Me.lblNO9.Size = New System.Drawing.Size(24, 20)
          Me.lblNO9.TabIndex = 4058
          Me.lblNO9.Text = "F9"
          Me.lblNO9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY09
          '
          Me.btnFKEY09.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY09.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY09.Image = CType(resources.GetObject("btnFKEY09.Image"), System.Drawing.Image)
          Me.btnFKEY09.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY09.Name = "btnFKEY09"
          Me.btnFKEY09.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY09.TabIndex = 4057
          Me.btnFKEY09.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY09.UseVisualStyleBackColor = False
          '
          'pnlFKEY11
          '
          Me.pnlFKEY11.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY11.Controls.Add(Me.lblNO11)
          Me.pnlFKEY11.Controls.Add(Me.btnFKEY11)
          Me.pnlFKEY11.Location = New System.Drawing.Point(354, 379)
          Me.pnlFKEY11.Name = "pnlFKEY11"
          Me.pnlFKEY11.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY11.TabIndex = 4154
          '
          'lblNO11
          '
          Me.lblNO11.AutoSize = True
          Me.lblNO11.BackColor = System.Drawing.Color.White
          Me.lblNO11.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO11.ForeColor = System.Drawing.Color.Black
          Me.lblNO11.Location = New System.Drawing.Point(6, 6)
          Me.lblNO11.Name = "lblNO11"
          Me.lblNO11.Size = New System.Drawing.Size(32, 20)
          Me.lblNO11.TabIndex = 4060
          Me.lblNO11.Text = "F11"
          Me.lblNO11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnFKEY11
          '
          Me.btnFKEY11.BackColor = System.Drawing.Color.LightGray
          Me.btnFKEY11.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnFKEY11.Image = CType(resources.GetObject("btnFKEY11.Image"), System.Drawing.Image)
          Me.btnFKEY11.Location = New System.Drawing.Point(2, 2)
          Me.btnFKEY11.Name = "btnFKEY11"
          Me.btnFKEY11.Size = New System.Drawing.Size(125, 125)
          Me.btnFKEY11.TabIndex = 4055
          Me.btnFKEY11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnFKEY11.UseVisualStyleBackColor = False
          '
          'pnlESC
          '
          Me.pnlESC.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlESC.Controls.Add(Me.Label4)
          Me.pnlESC.Controls.Add(Me.btnESC)
          Me.pnlESC.Location = New System.Drawing.Point(499, 379)
          Me.pnlESC.Name = "pnlESC"
          Me.pnlESC.Size = New System.Drawing.Size(129, 129)
          Me.pnlESC.TabIndex = 4153
          '
          'Label4
          '
          Me.Label4.AutoSize = True
          Me.Label4.BackColor = System.Drawing.Color.White
          Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label4.ForeColor = System.Drawing.Color.Black
          Me.Label4.Location = New System.Drawing.Point(6, 6)
          Me.Label4.Name = "Label4"
          Me.Label4.Size = New System.Drawing.Size(34, 20)
          Me.Label4.TabIndex = 4061
          Me.Label4.Text = "ESC"
          Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'btnESC
          '
          Me.btnESC.BackColor = System.Drawing.Color.LightGray
          Me.btnESC.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.btnESC.Image = CType(resources.GetObject("btnESC.Image"), System.Drawing.Image)
          Me.btnESC.Location = New System.Drawing.Point(2, 2)
          Me.btnESC.Name = "btnESC"
          Me.btnESC.Size = New System.Drawing.Size(125, 125)
          Me.btnESC.TabIndex = 4054
          Me.btnESC.Text = "終　了"
          Me.btnESC.TextAlign = System.Drawing.ContentAlignment.BottomCenter
          Me.btnESC.UseVisualStyleBackColor = False
          '
          'pnlFKEY08
          '
          Me.pnlFKEY08.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY08.Controls.Add(Me.lblNO8)
          Me.pnlFKEY08.Controls.Add(Me.btnFKEY08)
          Me.pnlFKEY08.Location = New System.Drawing.Point(499, 241)
          Me.pnlFKEY08.Name = "pnlFKEY08"
          Me.pnlFKEY08.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY08.TabIndex = 4152
          '
          'lblNO8
          '
          Me.lblNO8.AutoSize = True
          Me.lblNO8.BackColor = System.Drawing.Color.White
          Me.lblNO8.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO8.ForeColor = System.Drawing.Color.Black
          Me.lblNO8.Location = New System.Drawing.Point(6, 6)
          Me.lblNO8.Name = "lblNO8"
          Me.lblNO8.Size = New System.Drawing.Size(24, 20)
          Me.lblNO8.TabIndex = 4052
          Me.lblNO8.Text = "F8"
          Me.lblNO8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY07
          '
          Me.pnlFKEY07.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY07.Controls.Add(Me.lblNO7)
          Me.pnlFKEY07.Controls.Add(Me.btnFKEY07)
          Me.pnlFKEY07.Location = New System.Drawing.Point(354, 241)
          Me.pnlFKEY07.Name = "pnlFKEY07"
          Me.pnlFKEY07.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY07.TabIndex = 4151
          '
          'lblNO7
          '
          Me.lblNO7.AutoSize = True
          Me.lblNO7.BackColor = System.Drawing.Color.White
          Me.lblNO7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO7.ForeColor = System.Drawing.Color.Black
          Me.lblNO7.Location = New System.Drawing.Point(6, 6)
          Me.lblNO7.Name = "lblNO7"
          Me.lblNO7.Size = New System.Drawing.Size(24, 20)
          Me.lblNO7.TabIndex = 4032
          Me.lblNO7.Text = "F7"
          Me.lblNO7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY06
          '
          Me.pnlFKEY06.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY06.Controls.Add(Me.lblNO6)
          Me.pnlFKEY06.Controls.Add(Me.btnFKEY06)
          Me.pnlFKEY06.Location = New System.Drawing.Point(209, 241)
          Me.pnlFKEY06.Name = "pnlFKEY06"
          Me.pnlFKEY06.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY06.TabIndex = 4150
          '
          'lblNO6
          '
          Me.lblNO6.AutoSize = True
          Me.lblNO6.BackColor = System.Drawing.Color.White
          Me.lblNO6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO6.ForeColor = System.Drawing.Color.Black
          Me.lblNO6.Location = New System.Drawing.Point(6, 6)
          Me.lblNO6.Name = "lblNO6"
          Me.lblNO6.Size = New System.Drawing.Size(24, 20)
          Me.lblNO6.TabIndex = 4031
          Me.lblNO6.Text = "F6"
          Me.lblNO6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY05
          '
          Me.pnlFKEY05.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY05.Controls.Add(Me.lblNO5)
          Me.pnlFKEY05.Controls.Add(Me.btnFKEY05)
          Me.pnlFKEY05.Location = New System.Drawing.Point(64, 241)
          Me.pnlFKEY05.Name = "pnlFKEY05"
          Me.pnlFKEY05.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY05.TabIndex = 4149
          '
          'lblNO5
          '
          Me.lblNO5.AutoSize = True
          Me.lblNO5.BackColor = System.Drawing.Color.White
          Me.lblNO5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO5.ForeColor = System.Drawing.Color.Black
          Me.lblNO5.Location = New System.Drawing.Point(6, 6)
          Me.lblNO5.Name = "lblNO5"
          Me.lblNO5.Size = New System.Drawing.Size(24, 20)
          Me.lblNO5.TabIndex = 4030
          Me.lblNO5.Text = "F5"
          Me.lblNO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY01
          '
          Me.pnlFKEY01.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY01.Controls.Add(Me.lblNO1)
          Me.pnlFKEY01.Controls.Add(Me.btnFKEY01)
          Me.pnlFKEY01.Location = New System.Drawing.Point(64, 103)
          Me.pnlFKEY01.Name = "pnlFKEY01"
          Me.pnlFKEY01.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY01.TabIndex = 4148
          '
          'lblNO1
          '
          Me.lblNO1.AutoSize = True
          Me.lblNO1.BackColor = System.Drawing.Color.White
          Me.lblNO1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO1.ForeColor = System.Drawing.Color.Black
          Me.lblNO1.Location = New System.Drawing.Point(6, 6)
          Me.lblNO1.Name = "lblNO1"
          Me.lblNO1.Size = New System.Drawing.Size(24, 20)
          Me.lblNO1.TabIndex = 4026
          Me.lblNO1.Text = "F1"
          Me.lblNO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY02
          '
          Me.pnlFKEY02.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY02.Controls.Add(Me.lblNO2)
          Me.pnlFKEY02.Controls.Add(Me.btnFKEY02)
          Me.pnlFKEY02.Location = New System.Drawing.Point(209, 103)
          Me.pnlFKEY02.Name = "pnlFKEY02"
          Me.pnlFKEY02.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY02.TabIndex = 4147
          '
          'lblNO2
          '
          Me.lblNO2.AutoSize = True
          Me.lblNO2.BackColor = System.Drawing.Color.White
          Me.lblNO2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO2.ForeColor = System.Drawing.Color.Black
          Me.lblNO2.Location = New System.Drawing.Point(6, 6)
          Me.lblNO2.Name = "lblNO2"
          Me.lblNO2.Size = New System.Drawing.Size(24, 20)
          Me.lblNO2.TabIndex = 4027
          Me.lblNO2.Text = "F2"
          Me.lblNO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY03
          '
          Me.pnlFKEY03.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY03.Controls.Add(Me.lblNO3)
          Me.pnlFKEY03.Controls.Add(Me.btnFKEY03)
          Me.pnlFKEY03.Location = New System.Drawing.Point(354, 103)
          Me.pnlFKEY03.Name = "pnlFKEY03"
          Me.pnlFKEY03.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY03.TabIndex = 4146
          '
          'lblNO3
          '
          Me.lblNO3.AutoSize = True
          Me.lblNO3.BackColor = System.Drawing.Color.White
          Me.lblNO3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO3.ForeColor = System.Drawing.Color.Black
          Me.lblNO3.Location = New System.Drawing.Point(6, 6)
          Me.lblNO3.Name = "lblNO3"
          Me.lblNO3.Size = New System.Drawing.Size(24, 20)
          Me.lblNO3.TabIndex = 4028
          Me.lblNO3.Text = "F3"
          Me.lblNO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'pnlFKEY04
          '
          Me.pnlFKEY04.BackColor = System.Drawing.Color.DarkSlateGray
          Me.pnlFKEY04.Controls.Add(Me.lblNO4)
          Me.pnlFKEY04.Controls.Add(Me.btnFKEY04)
          Me.pnlFKEY04.Location = New System.Drawing.Point(499, 103)
          Me.pnlFKEY04.Name = "pnlFKEY04"
          Me.pnlFKEY04.Size = New System.Drawing.Size(129, 129)
          Me.pnlFKEY04.TabIndex = 4145
          '
          'lblNO4
          '
          Me.lblNO4.AutoSize = True
          Me.lblNO4.BackColor = System.Drawing.Color.White
          Me.lblNO4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblNO4.ForeColor = System.Drawing.Color.Black
          Me.lblNO4.Location = New System.Drawing.Point(6, 6)
          Me.lblNO4.Name = "lblNO4"
          Me.lblNO4.Size = New System.Drawing.Size(24, 20)
          Me.lblNO4.TabIndex = 4029
          Me.lblNO4.Text = "F4"
          Me.lblNO4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'picIMG01
          '
          Me.picIMG01.Image = CType(resources.GetObject("picIMG01.Image"), System.Drawing.Image)
          Me.picIMG01.Location = New System.Drawing.Point(0, 636)
          Me.picIMG01.Name = "picIMG01"
          Me.picIMG01.Size = New System.Drawing.Size(80, 60)
          Me.picIMG01.TabIndex = 4040
          Me.picIMG01.TabStop = False
          Me.picIMG01.Visible = False
          '
          'picREPORT
          '
          Me.picREPORT.Image = CType(resources.GetObject("picREPORT.Image"), System.Drawing.Image)
          Me.picREPORT.Location = New System.Drawing.Point(50, 636)
          Me.picREPORT.Name = "picREPORT"
          Me.picREPORT.Size = New System.Drawing.Size(80, 60)
          Me.picREPORT.TabIndex = 4046
          Me.picREPORT.TabStop = False
          Me.picREPORT.Visible = False
          '
          'picIMG05
          '
          Me.picIMG05.Image = CType(resources.GetObject("picIMG05.Image"), System.Drawing.Image)
          Me.picIMG05.InitialImage = Nothing
          Me.picIMG05.Location = New System.Drawing.Point(100, 636)
          Me.picIMG05.Name = "picIMG05"
          Me.picIMG05.Size = New System.Drawing.Size(80, 60)
          Me.picIMG05.TabIndex = 4044
          Me.picIMG05.TabStop = False
          Me.picIMG05.Visible = False
          '
          'picARIDAKA
          '
          Me.picARIDAKA.Image = CType(resources.GetObject("picARIDAKA.Image"), System.Drawing.Image)
          Me.picARIDAKA.InitialImage = Nothing
          Me.picARIDAKA.Location = New System.Drawing.Point(150, 636)
          Me.picARIDAKA.Name = "picARIDAKA"
          Me.picARIDAKA.Size = New System.Drawing.Size(80, 60)
          Me.picARIDAKA.TabIndex = 4045
          Me.picARIDAKA.TabStop = False
          Me.picARIDAKA.Visible = False
          '
          'picSEISAN
          '
          Me.picSEISAN.Image = CType(resources.GetObject("picSEISAN.Image"), System.Drawing.Image)
          Me.picSEISAN.InitialImage = Nothing
          Me.picSEISAN.Location = New System.Drawing.Point(200, 636)
          Me.picSEISAN.Name = "picSEISAN"
          Me.picSEISAN.Size = New System.Drawing.Size(80, 60)
          Me.picSEISAN.TabIndex = 4049
          Me.picSEISAN.TabStop = False
          Me.picSEISAN.Visible = False
          '
          'picREPORT2
          '
          Me.picREPORT2.Image = CType(resources.GetObject("picREPORT2.Image"), System.Drawing.Image)
          Me.picREPORT2.InitialImage = Nothing
          Me.picREPORT2.Location = New System.Drawing.Point(250, 636)
          Me.picREPORT2.Name = "picREPORT2"
          Me.picREPORT2.Size = New System.Drawing.Size(80, 60)
          Me.picREPORT2.TabIndex = 4142
          Me.picREPORT2.TabStop = False
          Me.picREPORT2.Visible = False
          '
          'picNYUKIN
          '
          Me.picNYUKIN.Image = CType(resources.GetObject("picNYUKIN.Image"), System.Drawing.Image)
          Me.picNYUKIN.Location = New System.Drawing.Point(300, 636)
          Me.picNYUKIN.Name = "picNYUKIN"
          Me.picNYUKIN.Size = New System.Drawing.Size(80, 60)
          Me.picNYUKIN.TabIndex = 4141
          Me.picNYUKIN.TabStop = False
          Me.picNYUKIN.Visible = False
          '
          'picIMG02
          '
          Me.picIMG02.Image = CType(resources.GetObject("picIMG02.Image"), System.Drawing.Image)
          Me.picIMG02.Location = New System.Drawing.Point(350, 636)
          Me.picIMG02.Name = "picIMG02"
          Me.picIMG02.Size = New System.Drawing.Size(80, 60)
          Me.picIMG02.TabIndex = 4041
          Me.picIMG02.TabStop = False
          Me.picIMG02.Visible = False
          '
          'picTERMINAL
          '
          Me.picTERMINAL.Image = CType(resources.GetObject("picTERMINAL.Image"), System.Drawing.Image)
          Me.picTERMINAL.Location = New System.Drawing.Point(400, 636)
          Me.picTERMINAL.Name = "picTERMINAL"
          Me.picTERMINAL.Size = New System.Drawing.Size(80, 60)
          Me.picTERMINAL.TabIndex = 4048
          Me.picTERMINAL.TabStop = False
          Me.picTERMINAL.Visible = False
          '
          'picKIKI
          '
          Me.picKIKI.Image = CType(resources.GetObject("picKIKI.Image"), System.Drawing.Image)
          Me.picKIKI.Location = New System.Drawing.Point(450, 636)
          Me.picKIKI.Name = "picKIKI"
          Me.picKIKI.Size = New System.Drawing.Size(80, 60)
          Me.picKIKI.TabIndex = 4050
          Me.picKIKI.TabStop = False
          Me.picKIKI.Visible = False
          '
          'picIMG03
          '
          Me.picIMG03.Image = CType(resources.GetObject("picIMG03.Image"), System.Drawing.Image)
          Me.picIMG03.Location = New System.Drawing.Point(500, 636)
          Me.picIMG03.Name = "picIMG03"
          Me.picIMG03.Size = New System.Drawing.Size(80, 60)
          Me.picIMG03.TabIndex = 4053
          Me.picIMG03.TabStop = False
          Me.picIMG03.Visible = False
          '
          'picJOURNAL
          '
          Me.picJOURNAL.Image = CType(resources.GetObject("picJOURNAL.Image"), System.Drawing.Image)
          Me.picJOURNAL.Location = New System.Drawing.Point(550, 636)
          Me.picJOURNAL.Name = "picJOURNAL"
          Me.picJOURNAL.Size = New System.Drawing.Size(80, 60)
          Me.picJOURNAL.TabIndex = 4047
          Me.picJOURNAL.TabStop = False
          Me.picJOURNAL.Visible = False
          '
          'picLOGOFF
          '
          Me.picLOGOFF.Image = CType(resources.GetObject("picLOGOFF.Image"), System.Drawing.Image)
          Me.picLOGOFF.Location = New System.Drawing.Point(600, 636)
          Me.picLOGOFF.Name = "picLOGOFF"
          Me.picLOGOFF.Size = New System.Drawing.Size(80, 60)
          Me.picLOGOFF.TabIndex = 4038
          Me.picLOGOFF.TabStop = False
          Me.picLOGOFF.Visible = False
          '
          'picIMG08
          '
          Me.picIMG08.Image = CType(resources.GetObject("picIMG08.Image"), System.Drawing.Image)
          Me.picIMG08.Location = New System.Drawing.Point(650, 636)
          Me.picIMG08.Name = "picIMG08"
          Me.picIMG08.Size = New System.Drawing.Size(80, 60)
          Me.picIMG08.TabIndex = 4140
          Me.picIMG08.TabStop = False
          Me.picIMG08.Visible = False
          '
          'picIMG09
          '
          Me.picIMG09.Image = CType(resources.GetObject("picIMG09.Image"), System.Drawing.Image)
          Me.picIMG09.InitialImage = Nothing
          Me.picIMG09.Location = New System.Drawing.Point(700, 636)
          Me.picIMG09.Name = "picIMG09"
          Me.picIMG09.Size = New System.Drawing.Size(80, 60)
          Me.picIMG09.TabIndex = 4062
          Me.picIMG09.TabStop = False
          Me.picIMG09.Visible = False
          '
          'picSETTEI
          '
          Me.picSETTEI.Image = CType(resources.GetObject("picSETTEI.Image"), System.Drawing.Image)
          Me.picSETTEI.InitialImage = Nothing
          Me.picSETTEI.Location = New System.Drawing.Point(750, 636)
          Me.picSETTEI.Name = "picSETTEI"
          Me.picSETTEI.Size = New System.Drawing.Size(80, 60)
          Me.picSETTEI.TabIndex = 4063
          Me.picSETTEI.TabStop = False
          Me.picSETTEI.Visible = False
          '
          'picNOJOB
          '
          Me.picNOJOB.Image = CType(resources.GetObject("picNOJOB.Image"), System.Drawing.Image)
          Me.picNOJOB.Location = New System.Drawing.Point(5, 534)
          Me.picNOJOB.Name = "picNOJOB"
          Me.picNOJOB.Size = New System.Drawing.Size(80, 60)
          Me.picNOJOB.TabIndex = 4043
          Me.picNOJOB.TabStop = False
          Me.picNOJOB.Visible = False
          '
          'picBACK
          '
          Me.picBACK.Image = CType(resources.GetObject("picBACK.Image"), System.Drawing.Image)
          Me.picBACK.Location = New System.Drawing.Point(800, 636)
          Me.picBACK.Name = "picBACK"
          Me.picBACK.Size = New System.Drawing.Size(80, 60)
          Me.picBACK.TabIndex = 4033
          Me.picBACK.TabStop = False
          Me.picBACK.Visible = False
          '
          'picPOWER
          '
          Me.picPOWER.Image = CType(resources.GetObject("picPOWER.Image"), System.Drawing.Image)
          Me.picPOWER.Location = New System.Drawing.Point(850, 636)
          Me.picPOWER.Name = "picPOWER"
          Me.picPOWER.Size = New System.Drawing.Size(80, 60)
          Me.picPOWER.TabIndex = 4034
          Me.picPOWER.TabStop = False
          Me.picPOWER.Visible = False
          '
          'picREBOOT
          '
          Me.picREBOOT.Image = CType(resources.GetObject("picREBOOT.Image"), System.Drawing.Image)
          Me.picREBOOT.Location = New System.Drawing.Point(900, 636)
          Me.picREBOOT.Name = "picREBOOT"
          Me.picREBOOT.Size = New System.Drawing.Size(80, 60)
          Me.picREBOOT.TabIndex = 4035
          Me.picREBOOT.TabStop = False
          Me.picREBOOT.Visible = False
          '
          'picPGEND
          '
          Me.picPGEND.Image = CType(resources.GetObject("picPGEND.Image"), System.Drawing.Image)
          Me.picPGEND.Location = New System.Drawing.Point(950, 636)
          Me.picPGEND.Name = "picPGEND"
          Me.picPGEND.Size = New System.Drawing.Size(80, 60)
          Me.picPGEND.TabIndex = 4036
          Me.picPGEND.TabStop = False
          Me.picPGEND.Visible = False
          '
          'picLOGIN
          '
          Me.picLOGIN.Image = CType(resources.GetObject("picLOGIN.Image"), System.Drawing.Image)
          Me.picLOGIN.Location = New System.Drawing.Point(1000, 636)
          Me.picLOGIN.Name = "picLOGIN"
          Me.picLOGIN.Size = New System.Drawing.Size(80, 60)
          Me.picLOGIN.TabIndex = 4037
          Me.picLOGIN.TabStop = False
          Me.picLOGIN.Visible = False
          '
          'picGOMIBAKO
          '
          Me.picGOMIBAKO.Image = CType(resources.GetObject("picGOMIBAKO.Image"), System.Drawing.Image)
          Me.picGOMIBAKO.Location = New System.Drawing.Point(1050, 636)
          Me.picGOMIBAKO.Name = "picGOMIBAKO"
          Me.picGOMIBAKO.Size = New System.Drawing.Size(80, 60)
          Me.picGOMIBAKO.TabIndex = 4143
          Me.picGOMIBAKO.TabStop = False
          Me.picGOMIBAKO.Visible = False
          '
          'picEND
          '
          Me.picEND.Image = CType(resources.GetObject("picEND.Image"), System.Drawing.Image)
          Me.picEND.Location = New System.Drawing.Point(1100, 636)
          Me.picEND.Name = "picEND"
          Me.picEND.Size = New System.Drawing.Size(80, 60)
          Me.picEND.TabIndex = 4042
          Me.picEND.TabStop = False
          Me.picEND.Visible = False
          '
          'Panel3
          '
          Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
          Me.Panel3.Controls.Add(Me.lblCORP)
          Me.Panel3.Location = New System.Drawing.Point(0, 610)
          Me.Panel3.Name = "Panel3"
          Me.Panel3.Size = New System.Drawing.Size(1352, 27)
          Me.Panel3.TabIndex = 4139
          '
          'lblCORP
          '
          Me.lblCORP.BackColor = System.Drawing.Color.Transparent
          Me.lblCORP.Cursor = System.Windows.Forms.Cursors.Default
          Me.lblCORP.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblCORP.ForeColor = System.Drawing.Color.White
          Me.lblCORP.Location = New System.Drawing.Point(900, 5)
          Me.lblCORP.Name = "lblCORP"
          Me.lblCORP.RightToLeft = System.Windows.Forms.RightToLeft.No
          Me.lblCORP.Size = New System.Drawing.Size(400, 19)
          Me.lblCORP.TabIndex = 4406
          Me.lblCORP.Text = "（C）2017 Example Works Inc."
          Me.lblCORP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'Panel2
          '
          Me.Panel2.BackColor = System.Drawing.Color.DarkSlateGray
          Me.Panel2.Controls.Add(Me.lblMENU_TITLE)
          Me.Panel2.Controls.Add(Me.lblMENU_TITLE2)
          Me.Panel2.Location = New System.Drawing.Point(0, 20)
          Me.Panel2.Name = "Panel2"
          Me.Panel2.Size = New System.Drawing.Size(1352, 58)
          Me.Panel2.TabIndex = 4125
          '
          'lblMENU_TITLE
          '
          Me.lblMENU_TITLE.BackColor = System.Drawing.Color.White
          Me.lblMENU_TITLE.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblMENU_TITLE.ForeColor = System.Drawing.Color.Black
          Me.lblMENU_TITLE.Location = New System.Drawing.Point(56, 13)
          Me.lblMENU_TITLE.Name = "lblMENU_TITLE"
          Me.lblMENU_TITLE.Size = New System.Drawing.Size(276, 35)
          Me.lblMENU_TITLE.TabIndex = 4025
          Me.lblMENU_TITLE.Text = "業務選択トップ"
          Me.lblMENU_TITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'lblMENU_TITLE2
          '
          Me.lblMENU_TITLE2.BackColor = System.Drawing.Color.White
          Me.lblMENU_TITLE2.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblMENU_TITLE2.ForeColor = System.Drawing.Color.Black
          Me.lblMENU_TITLE2.Location = New System.Drawing.Point(49, 9)
          Me.lblMENU_TITLE2.Name = "lblMENU_TITLE2"
          Me.lblMENU_TITLE2.Size = New System.Drawing.Size(294, 39)
          Me.lblMENU_TITLE2.TabIndex = 4024
          Me.lblMENU_TITLE2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'picOPEMANI
          '
          Me.picOPEMANI.Image = CType(resources.GetObject("picOPEMANI.Image"), System.Drawing.Image)
          Me.picOPEMANI.Location = New System.Drawing.Point(1150, 636)
          Me.picOPEMANI.Name = "picOPEMANI"
          Me.picOPEMANI.Size = New System.Drawing.Size(80, 60)
          Me.picOPEMANI.TabIndex = 4144
          Me.picOPEMANI.TabStop = False
          Me.picOPEMANI.Visible = False
          '
          'Panel4
          '
          Me.Panel4.BackColor = System.Drawing.Color.DarkSlateGray
          Me.Panel4.Controls.Add(Me.PictureBox4)
          Me.Panel4.Location = New System.Drawing.Point(694, 103)
          Me.Panel4.Name = "Panel4"
          Me.Panel4.Size = New System.Drawing.Size(586, 406)
          Me.Panel4.TabIndex = 4162
          '
          'picCSV
          '
          Me.picCSV.Image = CType(resources.GetObject("picCSV.Image"), System.Drawing.Image)
          Me.picCSV.Location = New System.Drawing.Point(1200, 636)
          Me.picCSV.Name = "picCSV"
          Me.picCSV.Size = New System.Drawing.Size(80, 60)
          Me.picCSV.TabIndex = 4163
          Me.picCSV.TabStop = False
          Me.picCSV.Visible = False
          '
          'StatusStrip1
          '
          Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
          Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
          Me.StatusStrip1.Location = New System.Drawing.Point(0, 736)
          Me.StatusStrip1.Name = "StatusStrip1"
          Me.StatusStrip1.Size = New System.Drawing.Size(1364, 30)
          Me.StatusStrip1.TabIndex = 4126
          Me.StatusStrip1.Text = "StatusStrip1"
          '
          'lblERRMSG
          '
          Me.lblERRMSG.AutoSize = False
          Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
          Me.lblERRMSG.Name = "lblERRMSG"
          Me.lblERRMSG.Size = New System.Drawing.Size(900, 25)
          Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'btnFOCUS
          '
          Me.btnFOCUS.Location = New System.Drawing.Point(1204, 743)
          Me.btnFOCUS.Name = "btnFOCUS"
          Me.btnFOCUS.Size = New System.Drawing.Size(73, 18)
          Me.btnFOCUS.TabIndex = 0
          Me.btnFOCUS.Text = "btnFOCUS"
          Me.btnFOCUS.UseVisualStyleBackColor = True
          '
          'Label1
          '
          Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
          Me.Label1.Location = New System.Drawing.Point(0, 0)
          Me.Label1.Name = "Label1"
          Me.Label1.Size = New System.Drawing.Size(3, 768)
          Me.Label1.TabIndex = 4407
          '
          'Label2
          '
          Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
          Me.Label2.Location = New System.Drawing.Point(1362, 0)
          Me.Label2.Name = "Label2"
          Me.Label2.Size = New System.Drawing.Size(4, 768)
          Me.Label2.TabIndex = 4408
          '
          'PictureBox1
          '
          Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
          Me.PictureBox1.Location = New System.Drawing.Point(0, -1)
          Me.PictureBox1.Name = "PictureBox1"
          Me.PictureBox1.Size = New System.Drawing.Size(1366, 50)
          Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
          Me.PictureBox1.TabIndex = 4409
          Me.PictureBox1.TabStop = False
          '
          'lblVERSION
          '
          Me.lblVERSION.BackColor = System.Drawing.Color.DarkSlateGray
          Me.lblVERSION.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblVERSION.ForeColor = System.Drawing.Color.Yellow
          Me.lblVERSION.Location = New System.Drawing.Point(1251, 25)
          Me.lblVERSION.Name = "lblVERSION"
          Me.lblVERSION.Size = New System.Drawing.Size(83, 19)
          Me.lblVERSION.TabIndex = 4412
          Me.lblVERSION.Text = "V 1.0.0.0"
          Me.lblVERSION.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          '
          'timEND
          '
          '
          'lblCHAIN
          '
          Me.lblCHAIN.BackColor = System.Drawing.Color.Transparent
          Me.lblCHAIN.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblCHAIN.ForeColor = System.Drawing.Color.Black
          Me.lblCHAIN.Location = New System.Drawing.Point(527, 5)
          Me.lblCHAIN.Name = "lblCHAIN"
          Me.lblCHAIN.Size = New System.Drawing.Size(300, 19)
          Me.lblCHAIN.TabIndex = 4413
          Me.lblCHAIN.Text = "999"
          Me.lblCHAIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'Label3
          '
          Me.Label3.BackColor = System.Drawing.Color.Transparent
          Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label3.ForeColor = System.Drawing.Color.Black
          Me.Label3.Location = New System.Drawing.Point(442, 5)
          Me.Label3.Name = "Label3"
          Me.Label3.Size = New System.Drawing.Size(91, 19)
          Me.Label3.TabIndex = 4415
          Me.Label3.Text = "CHAIN ID : "
          Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'lblUSERID
          '
          Me.lblUSERID.BackColor = System.Drawing.Color.Transparent
          Me.lblUSERID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.lblUSERID.ForeColor = System.Drawing.Color.Black
          Me.lblUSERID.Location = New System.Drawing.Point(527, 24)
          Me.lblUSERID.Name = "lblUSERID"
          Me.lblUSERID.Size = New System.Drawing.Size(300, 19)
          Me.lblUSERID.TabIndex = 4416
          Me.lblUSERID.Text = "999"
          Me.lblUSERID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
          '
          'Label7
          '
          Me.Label7.BackColor = System.Drawing.Color.Transparent
          Me.Label7.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
          Me.Label7.ForeColor = System.Drawing.Color.Black
          Me.Label7.Location = New System.Drawing.Point(442, 24)
          Me.Label7.Name = "Label7"
          Me.Label7.Size = New System.Drawing.Size(91, 19)
          Me.Label7.TabIndex = 4417
          Me.Label7.Text = "USER ID : "
          Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
          '
          'picKPOS_ONLINE
          '
          Me.picKPOS_ONLINE.Image = CType(resources.GetObject("picKPOS_ONLINE.Image"), System.Drawing.Image)
          Me.picKPOS_ONLINE.Location = New System.Drawing.Point(180, 4)
          Me.picKPOS_ONLINE.Name = "picKPOS_ONLINE"
          Me.picKPOS_ONLINE.Size = New System.Drawing.Size(131, 22)
          Me.picKPOS_ONLINE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
          Me.picKPOS_ONLINE.TabIndex = 4418
          Me.picKPOS_ONLINE.TabStop = False
          Me.picKPOS_ONLINE.Visible = False
          '
          'frm00MAIN
          '
          Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
          Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
          Me.BackColor = System.Drawing.Color.White
          Me.ClientSize = New System.Drawing.Size(1364, 766)
          Me.ControlBox = False
          Me.Controls.Add(Me.picKPOS_ONLINE)
          Me.Controls.Add(Me.lblUSERID)
          Me.Controls.Add(Me.Label7)
          Me.Controls.Add(Me.lblCHAIN)
          Me.Controls.Add(Me.Label3)
          Me.Controls.Add(Me.lblVERSION)
          Me.Controls.Add(Me.lblHEAD_TOKEI)
          Me.Controls.Add(Me.Label2)
          Me.Controls.Add(Me.Label1)
          Me.Controls.Add(Me.btnFOCUS)
          Me.Controls.Add(Me.StatusStrip1)
          Me.Controls.Add(Me.Panel1)
          Me.Controls.Add(Me.PictureBox1)
          Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
          Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
          Me.KeyPreview = True
          Me.MaximizeBox = False
          Me.Name = "frm00MAIN"
          Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
          CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
          Me.Panel1.ResumeLayout(False)
          Me.pnlFKEY21.ResumeLayout(False)
          Me.pnlFKEY21.PerformLayout()
          Me.pnlFKEY20.ResumeLayout(False)
          Me.pnlFKEY20.PerformLayout()
          Me.pnlFKEY19.ResumeLayout(False)
          Me.pnlFKEY19.PerformLayout()
          Me.pnlFKEY18.ResumeLayout(False)
          Me.pnlFKEY18.PerformLayout()
          Me.pnlFKEY17.ResumeLayout(False)
          Me.pnlFKEY17.PerformLayout()
          Me.pnlFKEY16.ResumeLayout(False)
          Me.pnlFKEY16.PerformLayout()
          Me.pnlFKEY15.ResumeLayout(False)
          Me.pnlFKEY15.PerformLayout()
          Me.pnlFKEY14.ResumeLayout(False)
          Me.pnlFKEY14.PerformLayout()
          Me.pnlFKEY13.ResumeLayout(False)
          Me.pnlFKEY13.PerformLayout()
          Me.pnlFKEY12.ResumeLayout(False)
          Me.pnlFKEY12.PerformLayout()
          Me.pnlFKEY10.ResumeLayout(False)
          Me.pnlFKEY10.PerformLayout()
          Me.pnlFKEY09.ResumeLayout(False)
          Me.pnlFKEY09.PerformLayout()
          Me.pnlFKEY11.ResumeLayout(False)
          Me.pnlFKEY11.PerformLayout()
          Me.pnlESC.ResumeLayout(False)
          Me.pnlESC.PerformLayout()
          Me.pnlFKEY08.ResumeLayout(False)
          Me.pnlFKEY08.PerformLayout()
          Me.pnlFKEY07.ResumeLayout(False)
          Me.pnlFKEY07.PerformLayout()
          Me.pnlFKEY06.ResumeLayout(False)
          Me.pnlFKEY06.PerformLayout()
          Me.pnlFKEY05.ResumeLayout(False)
          Me.pnlFKEY05.PerformLayout()
          Me.pnlFKEY01.ResumeLayout(False)
          Me.pnlFKEY01.PerformLayout()
          Me.pnlFKEY02.ResumeLayout(False)
          Me.pnlFKEY02.PerformLayout()
          Me.pnlFKEY03.ResumeLayout(False)
          Me.pnlFKEY03.PerformLayout()
          Me.pnlFKEY04.ResumeLayout(False)
          Me.pnlFKEY04.PerformLayout()
          CType(Me.picIMG01, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picREPORT, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picIMG05, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picARIDAKA, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picSEISAN, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picREPORT2, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picNYUKIN, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picIMG02, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picTERMINAL, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picKIKI, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picIMG03, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picJOURNAL, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picLOGOFF, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picIMG08, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picIMG09, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picSETTEI, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picNOJOB, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picBACK, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picPOWER, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picREBOOT, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picPGEND, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picLOGIN, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picGOMIBAKO, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picEND, System.ComponentModel.ISupportInitialize).EndInit()
          Me.Panel3.ResumeLayout(False)
          Me.Panel2.ResumeLayout(False)
          CType(Me.picOPEMANI, System.ComponentModel.ISupportInitialize).EndInit()
          Me.Panel4.ResumeLayout(False)
          CType(Me.picCSV, System.ComponentModel.ISupportInitialize).EndInit()
          Me.StatusStrip1.ResumeLayout(False)
          Me.StatusStrip1.PerformLayout()
          CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
          CType(Me.picKPOS_ONLINE, System.ComponentModel.ISupportInitialize).EndInit()
          Me.ResumeLayout(False)
          Me.PerformLayout()

     End Sub

End Class
