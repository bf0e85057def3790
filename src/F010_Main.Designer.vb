<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F010_Main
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txInputPath = New System.Windows.Forms.TextBox()
        Me.txOutputPath = New System.Windows.Forms.TextBox()
        Me.btSelect_InputPath = New System.Windows.Forms.Button()
        Me.btSelect_OutputPath = New System.Windows.Forms.Button()
        Me.btRun = New System.Windows.Forms.Button()
        Me.btQuit = New System.Windows.Forms.Button()
        Me.btAbout = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.laQuality = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tbQuality = New System.Windows.Forms.TrackBar()
        Me.txFormat = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New EIFP.PercentProgressBar()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "入力:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 62)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "出力:"
        '
        'txInputPath
        '
        Me.txInputPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txInputPath.Location = New System.Drawing.Point(61, 19)
        Me.txInputPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txInputPath.Name = "txInputPath"
        Me.txInputPath.Size = New System.Drawing.Size(341, 22)
        Me.txInputPath.TabIndex = 2
        '
        'txOutputPath
        '
        Me.txOutputPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txOutputPath.Location = New System.Drawing.Point(61, 59)
        Me.txOutputPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txOutputPath.Name = "txOutputPath"
        Me.txOutputPath.Size = New System.Drawing.Size(341, 22)
        Me.txOutputPath.TabIndex = 3
        '
        'btSelect_InputPath
        '
        Me.btSelect_InputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSelect_InputPath.Location = New System.Drawing.Point(406, 18)
        Me.btSelect_InputPath.Name = "btSelect_InputPath"
        Me.btSelect_InputPath.Size = New System.Drawing.Size(51, 23)
        Me.btSelect_InputPath.TabIndex = 2
        Me.btSelect_InputPath.Text = "参照"
        Me.btSelect_InputPath.UseVisualStyleBackColor = True
        '
        'btSelect_OutputPath
        '
        Me.btSelect_OutputPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btSelect_OutputPath.Location = New System.Drawing.Point(406, 58)
        Me.btSelect_OutputPath.Name = "btSelect_OutputPath"
        Me.btSelect_OutputPath.Size = New System.Drawing.Size(51, 23)
        Me.btSelect_OutputPath.TabIndex = 3
        Me.btSelect_OutputPath.Text = "参照"
        Me.btSelect_OutputPath.UseVisualStyleBackColor = True
        '
        'btRun
        '
        Me.btRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btRun.Location = New System.Drawing.Point(302, 198)
        Me.btRun.Name = "btRun"
        Me.btRun.Size = New System.Drawing.Size(74, 41)
        Me.btRun.TabIndex = 0
        Me.btRun.Text = "実行"
        Me.btRun.UseVisualStyleBackColor = True
        '
        'btQuit
        '
        Me.btQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btQuit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btQuit.Location = New System.Drawing.Point(383, 198)
        Me.btQuit.Name = "btQuit"
        Me.btQuit.Size = New System.Drawing.Size(74, 41)
        Me.btQuit.TabIndex = 1
        Me.btQuit.Text = "終了"
        Me.btQuit.UseVisualStyleBackColor = True
        '
        'btAbout
        '
        Me.btAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btAbout.Location = New System.Drawing.Point(21, 214)
        Me.btAbout.Name = "btAbout"
        Me.btAbout.Size = New System.Drawing.Size(75, 23)
        Me.btAbout.TabIndex = 5
        Me.btAbout.Text = "About"
        Me.btAbout.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.laQuality)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.tbQuality)
        Me.GroupBox1.Controls.Add(Me.txFormat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(61, 88)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 104)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "出力設定"
        '
        'laQuality
        '
        Me.laQuality.AutoSize = True
        Me.laQuality.Location = New System.Drawing.Point(21, 67)
        Me.laQuality.Name = "laQuality"
        Me.laQuality.Size = New System.Drawing.Size(47, 15)
        Me.laQuality.TabIndex = 16
        Me.laQuality.Text = "(100)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(99, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "低"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(367, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "高"
        '
        'tbQuality
        '
        Me.tbQuality.Location = New System.Drawing.Point(127, 49)
        Me.tbQuality.Name = "tbQuality"
        Me.tbQuality.Size = New System.Drawing.Size(234, 45)
        Me.tbQuality.TabIndex = 1
        '
        'txFormat
        '
        Me.txFormat.FormattingEnabled = True
        Me.txFormat.Location = New System.Drawing.Point(102, 24)
        Me.txFormat.Name = "txFormat"
        Me.txFormat.Size = New System.Drawing.Size(277, 23)
        Me.txFormat.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "品質　　:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "出力形式:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(21, 214)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 25)
        Me.ProgressBar1.TabIndex = 9
        '
        'F010_Main
        '
        Me.AcceptButton = Me.btRun
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btQuit
        Me.ClientSize = New System.Drawing.Size(473, 254)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btAbout)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btQuit)
        Me.Controls.Add(Me.btRun)
        Me.Controls.Add(Me.btSelect_OutputPath)
        Me.Controls.Add(Me.btSelect_InputPath)
        Me.Controls.Add(Me.txOutputPath)
        Me.Controls.Add(Me.txInputPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("BIZ UDゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "F010_Main"
        Me.Text = "Form1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tbQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txInputPath As TextBox
    Friend WithEvents txOutputPath As TextBox
    Friend WithEvents btSelect_InputPath As Button
    Friend WithEvents btSelect_OutputPath As Button
    Friend WithEvents btRun As Button
    Friend WithEvents btQuit As Button
    Friend WithEvents ProgressBar1 As PercentProgressBar
    Friend WithEvents btAbout As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents tbQuality As TrackBar
    Friend WithEvents txFormat As ComboBox
    Friend WithEvents laQuality As Label
End Class
