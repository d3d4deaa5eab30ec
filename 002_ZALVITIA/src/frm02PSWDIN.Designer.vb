<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm02PSWDIN
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm02PSWDIN))
        Me.lblPSWD1 = New System.Windows.Forms.Label()
        Me.lblPSWD3 = New System.Windows.Forms.Label()
        Me.txtPSWD1 = New System.Windows.Forms.TextBox()
        Me.txtPSWD3 = New System.Windows.Forms.TextBox()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.pnlKAKUNIN = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtMAILADR = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtPSWD2 = New System.Windows.Forms.TextBox()
        Me.lblPSWD2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNEWPSWD = New System.Windows.Forms.Button()
        Me.btnSENDPSWD = New System.Windows.Forms.Button()
        Me.btnHENKOU = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlKAKUNIN.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPSWD1
        '
        Me.lblPSWD1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblPSWD1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSWD1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSWD1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPSWD1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSWD1.Location = New System.Drawing.Point(90, 120)
        Me.lblPSWD1.Name = "lblPSWD1"
        Me.lblPSWD1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSWD1.Size = New System.Drawing.Size(195, 55)
        Me.lblPSWD1.TabIndex = 20
        Me.lblPSWD1.Text = "パスワード"
        Me.lblPSWD1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPSWD3
        '
        Me.lblPSWD3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblPSWD3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSWD3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSWD3.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPSWD3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSWD3.Location = New System.Drawing.Point(4, 60)
        Me.lblPSWD3.Name = "lblPSWD3"
        Me.lblPSWD3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSWD3.Size = New System.Drawing.Size(195, 55)
        Me.lblPSWD3.TabIndex = 19
        Me.lblPSWD3.Text = "新しいパスワード"
        Me.lblPSWD3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtPSWD1
        '
        Me.txtPSWD1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPSWD1.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPSWD1.Location = New System.Drawing.Point(6, 10)
        Me.txtPSWD1.MaxLength = 10
        Me.txtPSWD1.Name = "txtPSWD1"
        Me.txtPSWD1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPSWD1.Size = New System.Drawing.Size(290, 32)
        Me.txtPSWD1.TabIndex = 0
        Me.txtPSWD1.Text = "9999999999"
        '
        'txtPSWD3
        '
        Me.txtPSWD3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPSWD3.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPSWD3.Location = New System.Drawing.Point(6, 10)
        Me.txtPSWD3.MaxLength = 10
        Me.txtPSWD3.Name = "txtPSWD3"
        Me.txtPSWD3.Size = New System.Drawing.Size(290, 32)
        Me.txtPSWD3.TabIndex = 1
        Me.txtPSWD3.Text = "1234567890"
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCANCEL.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(11, 14)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 3
        Me.btnCANCEL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.SteelBlue
        Me.btnOK.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(431, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(120, 70)
        Me.btnOK.TabIndex = 2
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 468)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(718, 30)
        Me.StatusStrip1.TabIndex = 3762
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel1.Controls.Add(Me.lblTITLE)
        Me.Panel1.Location = New System.Drawing.Point(-1, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 50)
        Me.Panel1.TabIndex = 3765
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.White
        Me.lblTITLE.Location = New System.Drawing.Point(61, 10)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(509, 36)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "Label1"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtPSWD1)
        Me.Panel3.Location = New System.Drawing.Point(286, 120)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(301, 55)
        Me.Panel3.TabIndex = 3770
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtPSWD3)
        Me.Panel4.Location = New System.Drawing.Point(201, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(301, 55)
        Me.Panel4.TabIndex = 3771
        '
        'lblMSG
        '
        Me.lblMSG.BackColor = System.Drawing.Color.Transparent
        Me.lblMSG.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMSG.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMSG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblMSG.Location = New System.Drawing.Point(92, 80)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMSG.Size = New System.Drawing.Size(568, 34)
        Me.lblMSG.TabIndex = 3772
        Me.lblMSG.Text = "パスワードを設定してください。"
        Me.lblMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlKAKUNIN
        '
        Me.pnlKAKUNIN.Controls.Add(Me.Label2)
        Me.pnlKAKUNIN.Controls.Add(Me.Label6)
        Me.pnlKAKUNIN.Controls.Add(Me.Panel2)
        Me.pnlKAKUNIN.Controls.Add(Me.Label4)
        Me.pnlKAKUNIN.Controls.Add(Me.Label3)
        Me.pnlKAKUNIN.Controls.Add(Me.Panel6)
        Me.pnlKAKUNIN.Controls.Add(Me.lblPSWD2)
        Me.pnlKAKUNIN.Controls.Add(Me.Label1)
        Me.pnlKAKUNIN.Controls.Add(Me.Panel4)
        Me.pnlKAKUNIN.Controls.Add(Me.lblPSWD3)
        Me.pnlKAKUNIN.Location = New System.Drawing.Point(85, 181)
        Me.pnlKAKUNIN.Name = "pnlKAKUNIN"
        Me.pnlKAKUNIN.Size = New System.Drawing.Size(629, 177)
        Me.pnlKAKUNIN.TabIndex = 3773
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(9, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(188, 18)
        Me.Label2.TabIndex = 3775
        Me.Label2.Text = "パスワードを忘れたときの送信先"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(509, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(104, 18)
        Me.Label6.TabIndex = 3780
        Me.Label6.Text = "設定してください"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtMAILADR)
        Me.Panel2.Location = New System.Drawing.Point(201, 120)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(302, 55)
        Me.Panel2.TabIndex = 3774
        '
        'txtMAILADR
        '
        Me.txtMAILADR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMAILADR.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMAILADR.Location = New System.Drawing.Point(6, 15)
        Me.txtMAILADR.MaxLength = 50
        Me.txtMAILADR.Name = "txtMAILADR"
        Me.txtMAILADR.Size = New System.Drawing.Size(290, 24)
        Me.txtMAILADR.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(509, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(105, 18)
        Me.Label4.TabIndex = 3779
        Me.Label4.Text = "英数字 4～10桁で"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(4, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(195, 55)
        Me.Label3.TabIndex = 3773
        Me.Label3.Text = "メールアドレス"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txtPSWD2)
        Me.Panel6.Location = New System.Drawing.Point(202, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(301, 55)
        Me.Panel6.TabIndex = 3777
        '
        'txtPSWD2
        '
        Me.txtPSWD2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPSWD2.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPSWD2.Location = New System.Drawing.Point(6, 10)
        Me.txtPSWD2.MaxLength = 10
        Me.txtPSWD2.Name = "txtPSWD2"
        Me.txtPSWD2.Size = New System.Drawing.Size(290, 32)
        Me.txtPSWD2.TabIndex = 1
        Me.txtPSWD2.Text = "1234567890"
        '
        'lblPSWD2
        '
        Me.lblPSWD2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblPSWD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPSWD2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPSWD2.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPSWD2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPSWD2.Location = New System.Drawing.Point(5, 0)
        Me.lblPSWD2.Name = "lblPSWD2"
        Me.lblPSWD2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPSWD2.Size = New System.Drawing.Size(195, 55)
        Me.lblPSWD2.TabIndex = 3776
        Me.lblPSWD2.Text = "新しいパスワード"
        Me.lblPSWD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(9, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(176, 18)
        Me.Label1.TabIndex = 3772
        Me.Label1.Text = "（確認のため同じものを入力）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNEWPSWD
        '
        Me.btnNEWPSWD.BackColor = System.Drawing.Color.SteelBlue
        Me.btnNEWPSWD.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNEWPSWD.Image = CType(resources.GetObject("btnNEWPSWD.Image"), System.Drawing.Image)
        Me.btnNEWPSWD.Location = New System.Drawing.Point(291, 14)
        Me.btnNEWPSWD.Name = "btnNEWPSWD"
        Me.btnNEWPSWD.Size = New System.Drawing.Size(120, 70)
        Me.btnNEWPSWD.TabIndex = 3774
        Me.btnNEWPSWD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNEWPSWD.UseVisualStyleBackColor = False
        '
        'btnSENDPSWD
        '
        Me.btnSENDPSWD.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSENDPSWD.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSENDPSWD.Image = CType(resources.GetObject("btnSENDPSWD.Image"), System.Drawing.Image)
        Me.btnSENDPSWD.Location = New System.Drawing.Point(151, 14)
        Me.btnSENDPSWD.Name = "btnSENDPSWD"
        Me.btnSENDPSWD.Size = New System.Drawing.Size(120, 70)
        Me.btnSENDPSWD.TabIndex = 3775
        Me.btnSENDPSWD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSENDPSWD.UseVisualStyleBackColor = False
        '
        'btnHENKOU
        '
        Me.btnHENKOU.BackColor = System.Drawing.Color.SteelBlue
        Me.btnHENKOU.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHENKOU.Image = CType(resources.GetObject("btnHENKOU.Image"), System.Drawing.Image)
        Me.btnHENKOU.Location = New System.Drawing.Point(447, 0)
        Me.btnHENKOU.Name = "btnHENKOU"
        Me.btnHENKOU.Size = New System.Drawing.Size(120, 70)
        Me.btnHENKOU.TabIndex = 3776
        Me.btnHENKOU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHENKOU.UseVisualStyleBackColor = False
        Me.btnHENKOU.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnSENDPSWD)
        Me.Panel5.Controls.Add(Me.btnCANCEL)
        Me.Panel5.Controls.Add(Me.btnNEWPSWD)
        Me.Panel5.Controls.Add(Me.btnOK)
        Me.Panel5.Controls.Add(Me.btnHENKOU)
        Me.Panel5.Location = New System.Drawing.Point(79, 360)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(572, 91)
        Me.Panel5.TabIndex = 3777
        '
        'frm02PSWDIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(718, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlKAKUNIN)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblPSWD1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm02PSWDIN"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlKAKUNIN.ResumeLayout(False)
        Me.pnlKAKUNIN.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lblPSWD1 As Label
    Public WithEvents lblPSWD3 As Label
    Friend WithEvents txtPSWD1 As TextBox
    Friend WithEvents txtPSWD3 As TextBox
    Friend WithEvents btnCANCEL As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lblERRMSG As ToolStripStatusLabel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTITLE As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Public WithEvents lblMSG As Label
    Friend WithEvents pnlKAKUNIN As Panel
    Friend WithEvents btnNEWPSWD As Button
    Public WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtMAILADR As TextBox
    Public WithEvents Label3 As Label
    Friend WithEvents btnSENDPSWD As Button
    Friend WithEvents btnHENKOU As Button
    Public WithEvents Label1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents txtPSWD2 As TextBox
    Public WithEvents lblPSWD2 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label4 As Label
End Class
