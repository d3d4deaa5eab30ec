<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm90チェーン切替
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm90チェーン切替))
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.chkOFFLINE = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSTART = New System.Windows.Forms.Button()
        Me.cmbDBPATH = New System.Windows.Forms.ComboBox()
        Me.lblERRMSG = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnCANCEL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCANCEL.ForeColor = System.Drawing.Color.White
        Me.btnCANCEL.Location = New System.Drawing.Point(153, 141)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(86, 53)
        Me.btnCANCEL.TabIndex = 4406
        Me.btnCANCEL.Text = "中　止"
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'chkOFFLINE
        '
        Me.chkOFFLINE.AutoSize = True
        Me.chkOFFLINE.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOFFLINE.Location = New System.Drawing.Point(43, 150)
        Me.chkOFFLINE.Name = "chkOFFLINE"
        Me.chkOFFLINE.Size = New System.Drawing.Size(87, 22)
        Me.chkOFFLINE.TabIndex = 4405
        Me.chkOFFLINE.Text = "オフライン"
        Me.chkOFFLINE.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Honeydew
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(2, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(357, 30)
        Me.Label1.TabIndex = 4404
        Me.Label1.Text = "開発モードで起動しています。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(25, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(299, 30)
        Me.Label6.TabIndex = 4403
        Me.Label6.Text = "チェーンを選んでください。"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSTART
        '
        Me.btnSTART.BackColor = System.Drawing.Color.DarkSlateGray
        Me.btnSTART.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSTART.ForeColor = System.Drawing.Color.White
        Me.btnSTART.Location = New System.Drawing.Point(245, 141)
        Me.btnSTART.Name = "btnSTART"
        Me.btnSTART.Size = New System.Drawing.Size(86, 53)
        Me.btnSTART.TabIndex = 4402
        Me.btnSTART.Text = "開　始"
        Me.btnSTART.UseVisualStyleBackColor = False
        '
        'cmbDBPATH
        '
        Me.cmbDBPATH.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDBPATH.FormattingEnabled = True
        Me.cmbDBPATH.Location = New System.Drawing.Point(24, 96)
        Me.cmbDBPATH.Name = "cmbDBPATH"
        Me.cmbDBPATH.Size = New System.Drawing.Size(307, 24)
        Me.cmbDBPATH.TabIndex = 4401
        '
        'lblERRMSG
        '
        Me.lblERRMSG.BackColor = System.Drawing.Color.Transparent
        Me.lblERRMSG.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblERRMSG.ForeColor = System.Drawing.Color.Red
        Me.lblERRMSG.Location = New System.Drawing.Point(12, 199)
        Me.lblERRMSG.Name = "lblERRMSG"
        Me.lblERRMSG.Size = New System.Drawing.Size(299, 20)
        Me.lblERRMSG.TabIndex = 4407
        Me.lblERRMSG.Text = "ErrorMessage"
        Me.lblERRMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm90チェーン切替
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(360, 221)
        Me.Controls.Add(Me.btnCANCEL)
        Me.Controls.Add(Me.chkOFFLINE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSTART)
        Me.Controls.Add(Me.cmbDBPATH)
        Me.Controls.Add(Me.lblERRMSG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm90チェーン切替"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "チェーン切替"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCANCEL As System.Windows.Forms.Button
    Friend WithEvents chkOFFLINE As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSTART As System.Windows.Forms.Button
    Friend WithEvents cmbDBPATH As System.Windows.Forms.ComboBox
    Friend WithEvents lblERRMSG As System.Windows.Forms.Label
End Class
