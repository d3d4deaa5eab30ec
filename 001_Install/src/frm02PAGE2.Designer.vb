<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm02PAGE2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm02PAGE2))
        Me.lblERRMSG = New System.Windows.Forms.Label()
        Me.lblKIYAKU = New System.Windows.Forms.LinkLabel()
        Me.picKIYAKU = New System.Windows.Forms.PictureBox()
        Me.chkKIYAKU = New System.Windows.Forms.CheckBox()
        Me.btnBACK = New System.Windows.Forms.Button()
        Me.lblMSG = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFOCUS = New System.Windows.Forms.Button()
        Me.btnNEXT = New System.Windows.Forms.Button()
        Me.lblTITLE = New System.Windows.Forms.Label()
        CType(Me.picKIYAKU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblERRMSG
        '
        Me.lblERRMSG.AutoSize = True
        Me.lblERRMSG.BackColor = System.Drawing.Color.Transparent
        Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Location = New System.Drawing.Point(270, 256)
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(212, 18)
        Me.lblERRMSG.TabIndex = 1068
        Me.lblERRMSG.Text = "利用規約を開いて確認してください。"
        '
        'lblKIYAKU
        '
        Me.lblKIYAKU.AutoSize = True
        Me.lblKIYAKU.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIYAKU.Location = New System.Drawing.Point(269, 214)
        Me.lblKIYAKU.Name = "lblKIYAKU"
        Me.lblKIYAKU.Size = New System.Drawing.Size(61, 20)
        Me.lblKIYAKU.TabIndex = 1067
        Me.lblKIYAKU.TabStop = True
        Me.lblKIYAKU.Text = "利用規約"
        '
        'picKIYAKU
        '
        Me.picKIYAKU.Image = CType(resources.GetObject("picKIYAKU.Image"), System.Drawing.Image)
        Me.picKIYAKU.Location = New System.Drawing.Point(220, 200)
        Me.picKIYAKU.Name = "picKIYAKU"
        Me.picKIYAKU.Size = New System.Drawing.Size(40, 50)
        Me.picKIYAKU.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picKIYAKU.TabIndex = 1066
        Me.picKIYAKU.TabStop = False
        '
        'chkKIYAKU
        '
        Me.chkKIYAKU.AutoSize = True
        Me.chkKIYAKU.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkKIYAKU.Location = New System.Drawing.Point(374, 212)
        Me.chkKIYAKU.Name = "chkKIYAKU"
        Me.chkKIYAKU.Size = New System.Drawing.Size(135, 22)
        Me.chkKIYAKU.TabIndex = 1065
        Me.chkKIYAKU.Text = "利用規約に同意する"
        Me.chkKIYAKU.UseVisualStyleBackColor = True
        '
        'btnBACK
        '
        Me.btnBACK.Location = New System.Drawing.Point(385, 324)
        Me.btnBACK.Name = "btnBACK"
        Me.btnBACK.Size = New System.Drawing.Size(86, 22)
        Me.btnBACK.TabIndex = 1064
        Me.btnBACK.Text = "終　了"
        Me.btnBACK.UseVisualStyleBackColor = True
        '
        'lblMSG
        '
        Me.lblMSG.AutoSize = True
        Me.lblMSG.BackColor = System.Drawing.Color.Transparent
        Me.lblMSG.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMSG.ForeColor = System.Drawing.Color.Black
        Me.lblMSG.Location = New System.Drawing.Point(184, 61)
        Me.lblMSG.Name = "lblMSG"
        Me.lblMSG.Size = New System.Drawing.Size(380, 90)
        Me.lblMSG.TabIndex = 1063
        Me.lblMSG.Text = "　インストールを開始する前に、利用規約の条件を十分にご確認下" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "さい。　「利用規約に同意する」をチェックして、インストールを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "開始されますと、あな" &
    "たはこの利用規約に同意したことになります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　あなたがこの契約の条件に同意できない場合は、本ソフトウェア" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "をインストールすることはできません。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 28)
        Me.Label1.TabIndex = 1061
        Me.Label1.Text = "Office Navigate"
        '
        'btnFOCUS
        '
        Me.btnFOCUS.Location = New System.Drawing.Point(174, 324)
        Me.btnFOCUS.Name = "btnFOCUS"
        Me.btnFOCUS.Size = New System.Drawing.Size(86, 22)
        Me.btnFOCUS.TabIndex = 1060
        Me.btnFOCUS.Text = "Focus"
        Me.btnFOCUS.UseVisualStyleBackColor = True
        '
        'btnNEXT
        '
        Me.btnNEXT.Location = New System.Drawing.Point(477, 324)
        Me.btnNEXT.Name = "btnNEXT"
        Me.btnNEXT.Size = New System.Drawing.Size(86, 22)
        Me.btnNEXT.TabIndex = 1059
        Me.btnNEXT.Text = "次　へ"
        Me.btnNEXT.UseVisualStyleBackColor = True
        '
        'lblTITLE
        '
        Me.lblTITLE.AutoSize = True
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.Black
        Me.lblTITLE.Location = New System.Drawing.Point(183, 19)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(345, 20)
        Me.lblTITLE.TabIndex = 1069
        Me.lblTITLE.Text = "薬局チェーン店管理システム【ONPHA】のインストール"
        '
        'frm02PAGE2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(574, 355)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTITLE)
        Me.Controls.Add(Me.lblERRMSG)
        Me.Controls.Add(Me.lblKIYAKU)
        Me.Controls.Add(Me.picKIYAKU)
        Me.Controls.Add(Me.chkKIYAKU)
        Me.Controls.Add(Me.btnBACK)
        Me.Controls.Add(Me.lblMSG)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFOCUS)
        Me.Controls.Add(Me.btnNEXT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm02PAGE2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "薬局チェーン店管理システム 【ZALVITIA】 インストール"
        CType(Me.picKIYAKU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblERRMSG As Label
    Friend WithEvents lblKIYAKU As LinkLabel
    Friend WithEvents picKIYAKU As PictureBox
    Friend WithEvents chkKIYAKU As CheckBox
    Friend WithEvents btnBACK As Button
    Friend WithEvents lblMSG As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnFOCUS As Button
    Friend WithEvents btnNEXT As Button
    Friend WithEvents lblTITLE As Label
End Class
