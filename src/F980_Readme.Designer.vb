<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F980_Readme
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
        Me.txDescription = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btAccept = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txDescription)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 334)
        Me.Panel1.TabIndex = 0
        '
        'txDescription
        '
        Me.txDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txDescription.Location = New System.Drawing.Point(0, 0)
        Me.txDescription.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txDescription.Multiline = True
        Me.txDescription.Name = "txDescription"
        Me.txDescription.Size = New System.Drawing.Size(640, 334)
        Me.txDescription.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btAccept)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 334)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 41)
        Me.Panel2.TabIndex = 0
        '
        'btAccept
        '
        Me.btAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAccept.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAccept.Location = New System.Drawing.Point(497, 5)
        Me.btAccept.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btAccept.Name = "btAccept"
        Me.btAccept.Size = New System.Drawing.Size(128, 28)
        Me.btAccept.TabIndex = 0
        Me.btAccept.Text = "OK"
        Me.btAccept.UseVisualStyleBackColor = True
        '
        'F980_Readme
        '
        Me.AcceptButton = Me.btAccept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btAccept
        Me.ClientSize = New System.Drawing.Size(640, 375)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("BIZ UDゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "F980_Readme"
        Me.Text = "F980_Readme"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btAccept As Button
    Friend WithEvents txDescription As TextBox
End Class
