<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.frmVer = New System.Windows.Forms.GroupBox()
        Me.A2016 = New System.Windows.Forms.RadioButton()
        Me.A2013 = New System.Windows.Forms.RadioButton()
        Me.A2010 = New System.Windows.Forms.RadioButton()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLink1 = New System.Windows.Forms.LinkLabel()
        Me.frmVer.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmVer
        '
        Me.frmVer.Controls.Add(Me.A2016)
        Me.frmVer.Controls.Add(Me.A2013)
        Me.frmVer.Controls.Add(Me.A2010)
        Me.frmVer.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.frmVer.Location = New System.Drawing.Point(68, 113)
        Me.frmVer.Name = "frmVer"
        Me.frmVer.Size = New System.Drawing.Size(200, 112)
        Me.frmVer.TabIndex = 0
        Me.frmVer.TabStop = False
        Me.frmVer.Text = "Accessバージョン"
        '
        'A2016
        '
        Me.A2016.AutoSize = True
        Me.A2016.Location = New System.Drawing.Point(13, 80)
        Me.A2016.Name = "A2016"
        Me.A2016.Size = New System.Drawing.Size(178, 20)
        Me.A2016.TabIndex = 2
        Me.A2016.TabStop = True
        Me.A2016.Text = "Access2016/2019/365"
        Me.A2016.UseVisualStyleBackColor = True
        '
        'A2013
        '
        Me.A2013.AutoSize = True
        Me.A2013.Location = New System.Drawing.Point(13, 55)
        Me.A2013.Name = "A2013"
        Me.A2013.Size = New System.Drawing.Size(106, 20)
        Me.A2013.TabIndex = 1
        Me.A2013.TabStop = True
        Me.A2013.Text = "Access2013"
        Me.A2013.UseVisualStyleBackColor = True
        '
        'A2010
        '
        Me.A2010.AutoSize = True
        Me.A2010.Location = New System.Drawing.Point(13, 31)
        Me.A2010.Name = "A2010"
        Me.A2010.Size = New System.Drawing.Size(106, 20)
        Me.A2010.TabIndex = 0
        Me.A2010.TabStop = True
        Me.A2010.Text = "Access2010"
        Me.A2010.UseVisualStyleBackColor = True
        '
        'cmdRun
        '
        Me.cmdRun.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRun.Location = New System.Drawing.Point(70, 235)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(200, 34)
        Me.cmdRun.TabIndex = 1
        Me.cmdRun.Text = "実行"
        Me.cmdRun.UseVisualStyleBackColor = True
        '
        'cmdQuit
        '
        Me.cmdQuit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdQuit.Location = New System.Drawing.Point(70, 274)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(200, 34)
        Me.cmdQuit.TabIndex = 2
        Me.cmdQuit.Text = "終了"
        Me.cmdQuit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "ドキュメント\dradetec_Productを"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(116, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "信頼できる場所に設定します。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(172, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "サンプル商会"
        '
        'lblLink1
        '
        Me.lblLink1.AutoSize = True
        Me.lblLink1.Location = New System.Drawing.Point(190, 9)
        Me.lblLink1.Name = "lblLink1"
        Me.lblLink1.Size = New System.Drawing.Size(140, 12)
        Me.lblLink1.TabIndex = 6
        Me.lblLink1.TabStop = True
        Me.lblLink1.Text = "https://www.dradetec.com"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 311)
        Me.Controls.Add(Me.lblLink1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdRun)
        Me.Controls.Add(Me.frmVer)
        Me.Name = "Form1"
        Me.Text = "Access信頼できる場所の設定"
        Me.frmVer.ResumeLayout(False)
        Me.frmVer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents frmVer As GroupBox
    Friend WithEvents A2013 As RadioButton
    Friend WithEvents A2010 As RadioButton
    Friend WithEvents A2016 As RadioButton
    Friend WithEvents cmdRun As Button
    Friend WithEvents cmdQuit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblLink1 As LinkLabel
End Class
