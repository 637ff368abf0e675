<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOption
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkAlwaysTop = New System.Windows.Forms.CheckBox()
        Me.chkInfoNotice = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(247, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(166, 256)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 22
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkAlwaysTop
        '
        Me.chkAlwaysTop.AutoSize = True
        Me.chkAlwaysTop.Location = New System.Drawing.Point(12, 12)
        Me.chkAlwaysTop.Name = "chkAlwaysTop"
        Me.chkAlwaysTop.Size = New System.Drawing.Size(93, 16)
        Me.chkAlwaysTop.TabIndex = 0
        Me.chkAlwaysTop.Text = "最前面に表示"
        Me.chkAlwaysTop.UseVisualStyleBackColor = True
        '
        'chkInfoNotice
        '
        Me.chkInfoNotice.AutoSize = True
        Me.chkInfoNotice.Location = New System.Drawing.Point(12, 34)
        Me.chkInfoNotice.Name = "chkInfoNotice"
        Me.chkInfoNotice.Size = New System.Drawing.Size(227, 16)
        Me.chkInfoNotice.TabIndex = 24
        Me.chkInfoNotice.Text = "クリップボードにコードをコピーしたら通知する."
        Me.chkInfoNotice.UseVisualStyleBackColor = True
        '
        'frmOption
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(334, 291)
        Me.Controls.Add(Me.chkInfoNotice)
        Me.Controls.Add(Me.chkAlwaysTop)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOption"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "オプション"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkAlwaysTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkInfoNotice As System.Windows.Forms.CheckBox
End Class
