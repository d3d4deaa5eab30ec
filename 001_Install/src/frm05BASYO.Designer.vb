<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm05BASYO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm05BASYO))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblProgressMSG = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFOCUS = New System.Windows.Forms.Button()
        Me.btnNEXT = New System.Windows.Forms.Button()
        Me.btnBACK = New System.Windows.Forms.Button()
        Me.txtPATH = New System.Windows.Forms.TextBox()
        Me.btnKENSAKU = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(184, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 20)
        Me.Label5.TabIndex = 1059
        Me.Label5.Text = "を指定してください。"
        '
        'lblProgressMSG
        '
        Me.lblProgressMSG.AutoSize = True
        Me.lblProgressMSG.BackColor = System.Drawing.Color.Transparent
        Me.lblProgressMSG.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblProgressMSG.ForeColor = System.Drawing.Color.Black
        Me.lblProgressMSG.Location = New System.Drawing.Point(199, 131)
        Me.lblProgressMSG.Name = "lblProgressMSG"
        Me.lblProgressMSG.Size = New System.Drawing.Size(104, 18)
        Me.lblProgressMSG.TabIndex = 1057
        Me.lblProgressMSG.Text = "インストール場所"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(434, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 20)
        Me.Label4.TabIndex = 1056
        Me.Label4.Text = "のインストール先"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(184, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(254, 20)
        Me.Label2.TabIndex = 1054
        Me.Label2.Text = "薬局チェーン店管理システム【ZALVITIA】"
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
        Me.Label1.TabIndex = 1053
        Me.Label1.Text = "Office Navigate"
        '
        'btnFOCUS
        '
        Me.btnFOCUS.Location = New System.Drawing.Point(174, 323)
        Me.btnFOCUS.Name = "btnFOCUS"
        Me.btnFOCUS.Size = New System.Drawing.Size(86, 22)
        Me.btnFOCUS.TabIndex = 1052
        Me.btnFOCUS.Text = "Focus"
        Me.btnFOCUS.UseVisualStyleBackColor = True
        '
        'btnNEXT
        '
        Me.btnNEXT.Location = New System.Drawing.Point(475, 323)
        Me.btnNEXT.Name = "btnNEXT"
        Me.btnNEXT.Size = New System.Drawing.Size(86, 22)
        Me.btnNEXT.TabIndex = 1050
        Me.btnNEXT.Text = "次　へ"
        Me.btnNEXT.UseVisualStyleBackColor = True
        '
        'btnBACK
        '
        Me.btnBACK.Location = New System.Drawing.Point(383, 323)
        Me.btnBACK.Name = "btnBACK"
        Me.btnBACK.Size = New System.Drawing.Size(86, 22)
        Me.btnBACK.TabIndex = 1051
        Me.btnBACK.Text = "戻　る"
        Me.btnBACK.UseVisualStyleBackColor = True
        '
        'txtPATH
        '
        Me.txtPATH.Location = New System.Drawing.Point(198, 152)
        Me.txtPATH.Name = "txtPATH"
        Me.txtPATH.Size = New System.Drawing.Size(303, 19)
        Me.txtPATH.TabIndex = 1060
        Me.txtPATH.Text = "C:"
        '
        'btnKENSAKU
        '
        Me.btnKENSAKU.Location = New System.Drawing.Point(503, 151)
        Me.btnKENSAKU.Name = "btnKENSAKU"
        Me.btnKENSAKU.Size = New System.Drawing.Size(45, 20)
        Me.btnKENSAKU.TabIndex = 1061
        Me.btnKENSAKU.Text = "検索"
        Me.btnKENSAKU.UseVisualStyleBackColor = True
        '
        'frm05BASYO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(574, 355)
        Me.Controls.Add(Me.btnKENSAKU)
        Me.Controls.Add(Me.txtPATH)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblProgressMSG)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFOCUS)
        Me.Controls.Add(Me.btnNEXT)
        Me.Controls.Add(Me.btnBACK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm05BASYO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "薬局チェーン店管理システム【ZALVITIA】のインストール"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As Label
    Friend WithEvents lblProgressMSG As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnFOCUS As Button
    Friend WithEvents btnNEXT As Button
    Friend WithEvents btnBACK As Button
    Friend WithEvents txtPATH As TextBox
    Friend WithEvents btnKENSAKU As Button
End Class
