<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm82MNT_色割付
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.lblSENTAKU_H = New System.Windows.Forms.Label()
        Me.lblSENTAKU = New System.Windows.Forms.Label()
        Me.lblCOLOR01 = New System.Windows.Forms.Label()
        Me.lblCOLOR02 = New System.Windows.Forms.Label()
        Me.lblCOLOR03 = New System.Windows.Forms.Label()
        Me.lblCOLOR04 = New System.Windows.Forms.Label()
        Me.lblCOLOR05 = New System.Windows.Forms.Label()
        Me.lblCOLOR06 = New System.Windows.Forms.Label()
        Me.lblCOLOR07 = New System.Windows.Forms.Label()
        Me.lblCOLOR08 = New System.Windows.Forms.Label()
        Me.lblCOLOR09 = New System.Windows.Forms.Label()
        Me.lblCOLOR10 = New System.Windows.Forms.Label()
        Me.lblCOLOR11 = New System.Windows.Forms.Label()
        Me.lblCOLOR12 = New System.Windows.Forms.Label()
        Me.lblCOLOR13 = New System.Windows.Forms.Label()
        Me.lblCOLOR14 = New System.Windows.Forms.Label()
        Me.lblCOLOR15 = New System.Windows.Forms.Label()
        Me.lblCOLOR16 = New System.Windows.Forms.Label()
        Me.lblCOLOR17 = New System.Windows.Forms.Label()
        Me.lblCOLOR18 = New System.Windows.Forms.Label()
        Me.lblCOLOR19 = New System.Windows.Forms.Label()
        Me.lblCOLOR20 = New System.Windows.Forms.Label()
        Me.btnKETTEI = New System.Windows.Forms.Button()
        Me.btnCANCEL = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel1.Controls.Add(Me.lblTITLE)
        Me.Panel1.Location = New System.Drawing.Point(0, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 38)
        Me.Panel1.TabIndex = 0
        '
        'lblTITLE
        '
        Me.lblTITLE.AutoSize = True
        Me.lblTITLE.BackColor = System.Drawing.Color.Transparent
        Me.lblTITLE.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.White
        Me.lblTITLE.Location = New System.Drawing.Point(16, 7)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(88, 28)
        Me.lblTITLE.TabIndex = 0
        Me.lblTITLE.Text = "色の選択"
        '
        'lblSENTAKU_H
        '
        Me.lblSENTAKU_H.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSENTAKU_H.Location = New System.Drawing.Point(26, 55)
        Me.lblSENTAKU_H.Name = "lblSENTAKU_H"
        Me.lblSENTAKU_H.Size = New System.Drawing.Size(90, 31)
        Me.lblSENTAKU_H.TabIndex = 1
        Me.lblSENTAKU_H.Text = "選択色"
        Me.lblSENTAKU_H.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSENTAKU
        '
        Me.lblSENTAKU.BackColor = System.Drawing.Color.White
        Me.lblSENTAKU.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSENTAKU.Location = New System.Drawing.Point(120, 55)
        Me.lblSENTAKU.Name = "lblSENTAKU"
        Me.lblSENTAKU.Size = New System.Drawing.Size(140, 31)
        Me.lblSENTAKU.TabIndex = 2
        '
        'lblCOLOR01
        '
        Me.lblCOLOR01.BackColor = System.Drawing.Color.White
        Me.lblCOLOR01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR01.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR01.Location = New System.Drawing.Point(30, 100)
        Me.lblCOLOR01.Name = "lblCOLOR01"
        Me.lblCOLOR01.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR01.TabIndex = 11
        '
        'lblCOLOR02
        '
        Me.lblCOLOR02.BackColor = System.Drawing.Color.Black
        Me.lblCOLOR02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR02.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR02.Location = New System.Drawing.Point(105, 100)
        Me.lblCOLOR02.Name = "lblCOLOR02"
        Me.lblCOLOR02.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR02.TabIndex = 12
        '
        'lblCOLOR03
        '
        Me.lblCOLOR03.BackColor = System.Drawing.Color.Red
        Me.lblCOLOR03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR03.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR03.Location = New System.Drawing.Point(180, 100)
        Me.lblCOLOR03.Name = "lblCOLOR03"
        Me.lblCOLOR03.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR03.TabIndex = 13
        '
        'lblCOLOR04
        '
        Me.lblCOLOR04.BackColor = System.Drawing.Color.Orange
        Me.lblCOLOR04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR04.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR04.Location = New System.Drawing.Point(255, 100)
        Me.lblCOLOR04.Name = "lblCOLOR04"
        Me.lblCOLOR04.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR04.TabIndex = 14
        '
        'lblCOLOR05
        '
        Me.lblCOLOR05.BackColor = System.Drawing.Color.Yellow
        Me.lblCOLOR05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR05.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR05.Location = New System.Drawing.Point(330, 100)
        Me.lblCOLOR05.Name = "lblCOLOR05"
        Me.lblCOLOR05.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR05.TabIndex = 15
        '
        'lblCOLOR06
        '
        Me.lblCOLOR06.BackColor = System.Drawing.Color.Lime
        Me.lblCOLOR06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR06.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR06.Location = New System.Drawing.Point(30, 150)
        Me.lblCOLOR06.Name = "lblCOLOR06"
        Me.lblCOLOR06.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR06.TabIndex = 16
        '
        'lblCOLOR07
        '
        Me.lblCOLOR07.BackColor = System.Drawing.Color.Green
        Me.lblCOLOR07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR07.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR07.Location = New System.Drawing.Point(105, 150)
        Me.lblCOLOR07.Name = "lblCOLOR07"
        Me.lblCOLOR07.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR07.TabIndex = 17
        '
        'lblCOLOR08
        '
        Me.lblCOLOR08.BackColor = System.Drawing.Color.Cyan
        Me.lblCOLOR08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR08.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR08.Location = New System.Drawing.Point(180, 150)
        Me.lblCOLOR08.Name = "lblCOLOR08"
        Me.lblCOLOR08.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR08.TabIndex = 18
        '
        'lblCOLOR09
        '
        Me.lblCOLOR09.BackColor = System.Drawing.Color.Blue
        Me.lblCOLOR09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR09.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR09.Location = New System.Drawing.Point(255, 150)
        Me.lblCOLOR09.Name = "lblCOLOR09"
        Me.lblCOLOR09.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR09.TabIndex = 19
        '
        'lblCOLOR10
        '
        Me.lblCOLOR10.BackColor = System.Drawing.Color.Navy
        Me.lblCOLOR10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR10.Location = New System.Drawing.Point(330, 150)
        Me.lblCOLOR10.Name = "lblCOLOR10"
        Me.lblCOLOR10.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR10.TabIndex = 20
        '
        'lblCOLOR11
        '
        Me.lblCOLOR11.BackColor = System.Drawing.Color.Magenta
        Me.lblCOLOR11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR11.Location = New System.Drawing.Point(30, 200)
        Me.lblCOLOR11.Name = "lblCOLOR11"
        Me.lblCOLOR11.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR11.TabIndex = 21
        '
        'lblCOLOR12
        '
        Me.lblCOLOR12.BackColor = System.Drawing.Color.Pink
        Me.lblCOLOR12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR12.Location = New System.Drawing.Point(105, 200)
        Me.lblCOLOR12.Name = "lblCOLOR12"
        Me.lblCOLOR12.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR12.TabIndex = 22
        '
        'lblCOLOR13
        '
        Me.lblCOLOR13.BackColor = System.Drawing.Color.LightSalmon
        Me.lblCOLOR13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR13.Location = New System.Drawing.Point(180, 200)
        Me.lblCOLOR13.Name = "lblCOLOR13"
        Me.lblCOLOR13.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR13.TabIndex = 23
        '
        'lblCOLOR14
        '
        Me.lblCOLOR14.BackColor = System.Drawing.Color.LightYellow
        Me.lblCOLOR14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR14.Location = New System.Drawing.Point(255, 200)
        Me.lblCOLOR14.Name = "lblCOLOR14"
        Me.lblCOLOR14.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR14.TabIndex = 24
        '
        'lblCOLOR15
        '
        Me.lblCOLOR15.BackColor = System.Drawing.Color.LightGreen
        Me.lblCOLOR15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR15.Location = New System.Drawing.Point(330, 200)
        Me.lblCOLOR15.Name = "lblCOLOR15"
        Me.lblCOLOR15.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR15.TabIndex = 25
        '
        'lblCOLOR16
        '
        Me.lblCOLOR16.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lblCOLOR16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR16.Location = New System.Drawing.Point(30, 250)
        Me.lblCOLOR16.Name = "lblCOLOR16"
        Me.lblCOLOR16.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR16.TabIndex = 26
        '
        'lblCOLOR17
        '
        Me.lblCOLOR17.BackColor = System.Drawing.Color.LightGray
        Me.lblCOLOR17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR17.Location = New System.Drawing.Point(105, 250)
        Me.lblCOLOR17.Name = "lblCOLOR17"
        Me.lblCOLOR17.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR17.TabIndex = 27
        '
        'lblCOLOR18
        '
        Me.lblCOLOR18.BackColor = System.Drawing.Color.Gray
        Me.lblCOLOR18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR18.Location = New System.Drawing.Point(180, 250)
        Me.lblCOLOR18.Name = "lblCOLOR18"
        Me.lblCOLOR18.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR18.TabIndex = 28
        '
        'lblCOLOR19
        '
        Me.lblCOLOR19.BackColor = System.Drawing.Color.SaddleBrown
        Me.lblCOLOR19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR19.Location = New System.Drawing.Point(255, 250)
        Me.lblCOLOR19.Name = "lblCOLOR19"
        Me.lblCOLOR19.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR19.TabIndex = 29
        '
        'lblCOLOR20
        '
        Me.lblCOLOR20.BackColor = System.Drawing.Color.Purple
        Me.lblCOLOR20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCOLOR20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCOLOR20.Location = New System.Drawing.Point(330, 250)
        Me.lblCOLOR20.Name = "lblCOLOR20"
        Me.lblCOLOR20.Size = New System.Drawing.Size(65, 40)
        Me.lblCOLOR20.TabIndex = 30
        '
        'btnKETTEI
        '
        Me.btnKETTEI.BackColor = System.Drawing.SystemColors.Control
        Me.btnKETTEI.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKETTEI.Location = New System.Drawing.Point(275, 310)
        Me.btnKETTEI.Name = "btnKETTEI"
        Me.btnKETTEI.Size = New System.Drawing.Size(120, 50)
        Me.btnKETTEI.TabIndex = 40
        Me.btnKETTEI.Text = "決定"
        Me.btnKETTEI.UseVisualStyleBackColor = False
        '
        'btnCANCEL
        '
        Me.btnCANCEL.BackColor = System.Drawing.SystemColors.Control
        Me.btnCANCEL.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCANCEL.Location = New System.Drawing.Point(145, 310)
        Me.btnCANCEL.Name = "btnCANCEL"
        Me.btnCANCEL.Size = New System.Drawing.Size(120, 50)
        Me.btnCANCEL.TabIndex = 41
        Me.btnCANCEL.Text = "中止"
        Me.btnCANCEL.UseVisualStyleBackColor = False
        '
        'frm82MNT_色割付
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(420, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblSENTAKU_H)
        Me.Controls.Add(Me.lblSENTAKU)
        Me.Controls.Add(Me.lblCOLOR01)
        Me.Controls.Add(Me.lblCOLOR02)
        Me.Controls.Add(Me.lblCOLOR03)
        Me.Controls.Add(Me.lblCOLOR04)
        Me.Controls.Add(Me.lblCOLOR05)
        Me.Controls.Add(Me.lblCOLOR06)
        Me.Controls.Add(Me.lblCOLOR07)
        Me.Controls.Add(Me.lblCOLOR08)
        Me.Controls.Add(Me.lblCOLOR09)
        Me.Controls.Add(Me.lblCOLOR10)
        Me.Controls.Add(Me.lblCOLOR11)
        Me.Controls.Add(Me.lblCOLOR12)
        Me.Controls.Add(Me.lblCOLOR13)
        Me.Controls.Add(Me.lblCOLOR14)
        Me.Controls.Add(Me.lblCOLOR15)
        Me.Controls.Add(Me.lblCOLOR16)
        Me.Controls.Add(Me.lblCOLOR17)
        Me.Controls.Add(Me.lblCOLOR18)
        Me.Controls.Add(Me.lblCOLOR19)
        Me.Controls.Add(Me.lblCOLOR20)
        Me.Controls.Add(Me.btnKETTEI)
        Me.Controls.Add(Me.btnCANCEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm82MNT_色割付"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTITLE As Label
    Friend WithEvents lblSENTAKU_H As Label
    Friend WithEvents lblSENTAKU As Label
    Friend WithEvents lblCOLOR01 As Label
    Friend WithEvents lblCOLOR02 As Label
    Friend WithEvents lblCOLOR03 As Label
    Friend WithEvents lblCOLOR04 As Label
    Friend WithEvents lblCOLOR05 As Label
    Friend WithEvents lblCOLOR06 As Label
    Friend WithEvents lblCOLOR07 As Label
    Friend WithEvents lblCOLOR08 As Label
    Friend WithEvents lblCOLOR09 As Label
    Friend WithEvents lblCOLOR10 As Label
    Friend WithEvents lblCOLOR11 As Label
    Friend WithEvents lblCOLOR12 As Label
    Friend WithEvents lblCOLOR13 As Label
    Friend WithEvents lblCOLOR14 As Label
    Friend WithEvents lblCOLOR15 As Label
    Friend WithEvents lblCOLOR16 As Label
    Friend WithEvents lblCOLOR17 As Label
    Friend WithEvents lblCOLOR18 As Label
    Friend WithEvents lblCOLOR19 As Label
    Friend WithEvents lblCOLOR20 As Label
    Friend WithEvents btnKETTEI As Button
    Friend WithEvents btnCANCEL As Button
End Class
