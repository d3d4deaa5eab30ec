<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm47日報_仕訳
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm47日報_仕訳))
        Me.grpJYOKEN2 = New System.Windows.Forms.GroupBox()
        Me.cmbTENPO = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDATE2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDATE1 = New System.Windows.Forms.DateTimePicker()
        Me.lblFORMAT = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSAVE_PATH = New System.Windows.Forms.TextBox()
        Me.btnDLOG1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSAKUSEI = New System.Windows.Forms.Button()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblERRMSG = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.picHELP = New System.Windows.Forms.PictureBox()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.grpJYOKEN2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpJYOKEN2
        '
        Me.grpJYOKEN2.Controls.Add(Me.cmbTENPO)
        Me.grpJYOKEN2.Controls.Add(Me.Label3)
        Me.grpJYOKEN2.Controls.Add(Me.Label4)
        Me.grpJYOKEN2.Controls.Add(Me.txtDATE2)
        Me.grpJYOKEN2.Controls.Add(Me.Label1)
        Me.grpJYOKEN2.Controls.Add(Me.txtDATE1)
        Me.grpJYOKEN2.Controls.Add(Me.lblFORMAT)
        Me.grpJYOKEN2.Controls.Add(Me.Label2)
        Me.grpJYOKEN2.Controls.Add(Me.txtSAVE_PATH)
        Me.grpJYOKEN2.Controls.Add(Me.btnDLOG1)
        Me.grpJYOKEN2.Controls.Add(Me.Label7)
        Me.grpJYOKEN2.Controls.Add(Me.Label5)
        Me.grpJYOKEN2.Controls.Add(Me.Label8)
        Me.grpJYOKEN2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpJYOKEN2.Location = New System.Drawing.Point(27, 70)
        Me.grpJYOKEN2.Name = "grpJYOKEN2"
        Me.grpJYOKEN2.Size = New System.Drawing.Size(746, 214)
        Me.grpJYOKEN2.TabIndex = 10143
        Me.grpJYOKEN2.TabStop = False
        Me.grpJYOKEN2.Text = "作成条件"
        '
        'cmbTENPO
        '
        Me.cmbTENPO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTENPO.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTENPO.FormattingEnabled = True
        Me.cmbTENPO.Location = New System.Drawing.Point(130, 77)
        Me.cmbTENPO.Name = "cmbTENPO"
        Me.cmbTENPO.Size = New System.Drawing.Size(248, 32)
        Me.cmbTENPO.TabIndex = 10146
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(129, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 34)
        Me.Label3.TabIndex = 10145
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(25, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 34)
        Me.Label4.TabIndex = 10144
        Me.Label4.Text = "作成店舗"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDATE2
        '
        Me.txtDATE2.CalendarFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDATE2.Font = New System.Drawing.Font("メイリオ", 13.0!)
        Me.txtDATE2.Location = New System.Drawing.Point(343, 116)
        Me.txtDATE2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDATE2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDATE2.Name = "txtDATE2"
        Me.txtDATE2.Size = New System.Drawing.Size(184, 33)
        Me.txtDATE2.TabIndex = 10142
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(315, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 24)
        Me.Label1.TabIndex = 10141
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDATE1
        '
        Me.txtDATE1.CalendarFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDATE1.Font = New System.Drawing.Font("メイリオ", 13.0!)
        Me.txtDATE1.Location = New System.Drawing.Point(129, 116)
        Me.txtDATE1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDATE1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDATE1.Name = "txtDATE1"
        Me.txtDATE1.Size = New System.Drawing.Size(184, 33)
        Me.txtDATE1.TabIndex = 10083
        '
        'lblFORMAT
        '
        Me.lblFORMAT.BackColor = System.Drawing.Color.Gainsboro
        Me.lblFORMAT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFORMAT.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFORMAT.ForeColor = System.Drawing.Color.Black
        Me.lblFORMAT.Location = New System.Drawing.Point(129, 36)
        Me.lblFORMAT.Name = "lblFORMAT"
        Me.lblFORMAT.Size = New System.Drawing.Size(250, 34)
        Me.lblFORMAT.TabIndex = 10140
        Me.lblFORMAT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.SteelBlue
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(25, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 34)
        Me.Label2.TabIndex = 10139
        Me.Label2.Text = "作成形式"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSAVE_PATH
        '
        Me.txtSAVE_PATH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSAVE_PATH.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSAVE_PATH.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSAVE_PATH.Location = New System.Drawing.Point(138, 161)
        Me.txtSAVE_PATH.MaxLength = 100
        Me.txtSAVE_PATH.Name = "txtSAVE_PATH"
        Me.txtSAVE_PATH.Size = New System.Drawing.Size(499, 24)
        Me.txtSAVE_PATH.TabIndex = 3882
        '
        'btnDLOG1
        '
        Me.btnDLOG1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnDLOG1.Location = New System.Drawing.Point(647, 155)
        Me.btnDLOG1.Name = "btnDLOG1"
        Me.btnDLOG1.Size = New System.Drawing.Size(79, 36)
        Me.btnDLOG1.TabIndex = 10136
        Me.btnDLOG1.Text = "検索"
        Me.btnDLOG1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(25, 156)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 34)
        Me.Label7.TabIndex = 3881
        Me.Label7.Text = "作成場所"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(25, 116)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 34)
        Me.Label5.TabIndex = 3853
        Me.Label5.Text = "作成期間"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(129, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(514, 34)
        Me.Label8.TabIndex = 10138
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSAKUSEI
        '
        Me.btnSAKUSEI.BackColor = System.Drawing.SystemColors.Control
        Me.btnSAKUSEI.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSAKUSEI.Image = CType(resources.GetObject("btnSAKUSEI.Image"), System.Drawing.Image)
        Me.btnSAKUSEI.Location = New System.Drawing.Point(637, 305)
        Me.btnSAKUSEI.Name = "btnSAKUSEI"
        Me.btnSAKUSEI.Size = New System.Drawing.Size(120, 69)
        Me.btnSAKUSEI.TabIndex = 10141
        Me.btnSAKUSEI.UseVisualStyleBackColor = False
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Image = CType(resources.GetObject("btnCANCEL.Image"), System.Drawing.Image)
        Me.btnCANCEL.Location = New System.Drawing.Point(497, 304)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 70)
        Me.btnCANCEL.TabIndex = 10142
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblERRMSG})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 398)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(798, 30)
        Me.StatusStrip1.TabIndex = 10140
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblERRMSG
        '
        Me.lblERRMSG.AutoSize = False
        Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(500, 25)
        Me.lblERRMSG.Text = "ERROR MESSAGE"
        Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.picHELP)
        Me.Panel3.Controls.Add(Me.lblTITLE)
        Me.Panel3.Location = New System.Drawing.Point(-1, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 45)
        Me.Panel3.TabIndex = 10139
        '
        'picHELP
        '
        Me.picHELP.Image = CType(resources.GetObject("picHELP.Image"), System.Drawing.Image)
        Me.picHELP.Location = New System.Drawing.Point(750, 2)
        Me.picHELP.Name = "picHELP"
        Me.picHELP.Size = New System.Drawing.Size(40, 40)
        Me.picHELP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHELP.TabIndex = 4011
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
        Me.lblTITLE.Text = "仕訳データ作成"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm47日報_仕訳
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(798, 428)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpJYOKEN2)
        Me.Controls.Add(Me.btnSAKUSEI)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frm47日報_仕訳"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.grpJYOKEN2.ResumeLayout(False)
        Me.grpJYOKEN2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picHELP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpJYOKEN2 As GroupBox
    Friend WithEvents txtDATE2 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDATE1 As DateTimePicker
    Friend WithEvents lblFORMAT As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtSAVE_PATH As TextBox
    Friend WithEvents btnDLOG1 As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents btnSAKUSEI As Button
    Friend WithEvents btnCANCEL As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents lblERRMSG As ToolStripStatusLabel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents picHELP As PictureBox
    Friend WithEvents lblTITLE As Label
    Friend WithEvents cmbTENPO As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
End Class
