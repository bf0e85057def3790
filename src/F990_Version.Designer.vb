<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F990_Version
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btToClipboard = New System.Windows.Forms.Button()
        Me.txDescription = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btOpenReadme = New System.Windows.Forms.Button()
        Me.btAccept = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.btToClipboard)
        Me.Panel1.Controls.Add(Me.txDescription)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lbVersion)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(445, 273)
        Me.Panel1.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("BIZ UDゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(113, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(269, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "© 2024 Norretra Co., Ltd. All Rights Reserved"
        '
        'btToClipboard
        '
        Me.btToClipboard.Font = New System.Drawing.Font("BIZ UDゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btToClipboard.Location = New System.Drawing.Point(239, 128)
        Me.btToClipboard.Name = "btToClipboard"
        Me.btToClipboard.Size = New System.Drawing.Size(151, 23)
        Me.btToClipboard.TabIndex = 0
        Me.btToClipboard.Text = "クリップボードに複写"
        Me.btToClipboard.UseVisualStyleBackColor = True
        '
        'txDescription
        '
        Me.txDescription.Font = New System.Drawing.Font("BIZ UDゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txDescription.Location = New System.Drawing.Point(38, 164)
        Me.txDescription.Multiline = True
        Me.txDescription.Name = "txDescription"
        Me.txDescription.Size = New System.Drawing.Size(395, 95)
        Me.txDescription.TabIndex = 7
        Me.txDescription.Text = "このアプリケーションは、PDFファイルから画像を抽出するためのツールです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※PDFのページを画像変換するツールではありませ" &
    "ん。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PDFからの画像抽出を実現するにあ" &
    "たり、E-ICEBLUE社の「Free Spire.PDF for .NET」を使用しています。"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(87, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(303, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "(E-Mail:contact@support.example)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "作成者：obtevan"
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.Location = New System.Drawing.Point(295, 48)
        Me.lbVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(95, 15)
        Me.lbVersion.TabIndex = 3
        Me.lbVersion.Text = "Ver.1.0.0.0"
        Me.lbVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("BIZ UDゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(111, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(289, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "EIFP(Extract Image From PDF)"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(28, 15)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(65, 65)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btOpenReadme)
        Me.Panel2.Controls.Add(Me.btAccept)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 273)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(445, 42)
        Me.Panel2.TabIndex = 0
        '
        'btOpenReadme
        '
        Me.btOpenReadme.Location = New System.Drawing.Point(214, 7)
        Me.btOpenReadme.Name = "btOpenReadme"
        Me.btOpenReadme.Size = New System.Drawing.Size(138, 23)
        Me.btOpenReadme.TabIndex = 1
        Me.btOpenReadme.Text = "Readmeを開く"
        Me.btOpenReadme.UseVisualStyleBackColor = True
        '
        'btAccept
        '
        Me.btAccept.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAccept.Location = New System.Drawing.Point(358, 7)
        Me.btAccept.Name = "btAccept"
        Me.btAccept.Size = New System.Drawing.Size(75, 23)
        Me.btAccept.TabIndex = 0
        Me.btAccept.Text = "OK"
        Me.btAccept.UseVisualStyleBackColor = True
        '
        'F990_Version
        '
        Me.AcceptButton = Me.btAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btAccept
        Me.ClientSize = New System.Drawing.Size(445, 315)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("BIZ UDゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "F990_Version"
        Me.Text = "F990_Version"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents lbVersion As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents txDescription As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btToClipboard As Button
    Friend WithEvents btAccept As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents btOpenReadme As Button
End Class
