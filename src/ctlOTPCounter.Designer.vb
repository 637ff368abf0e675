<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlOTPCounter
    Inherits System.Windows.Forms.UserControl

    'ユーザー コントロールがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.picCounter = New System.Windows.Forms.PictureBox()
        Me.lblCount = New System.Windows.Forms.Label()
        CType(Me.picCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCounter
        '
        Me.picCounter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCounter.Location = New System.Drawing.Point(0, 0)
        Me.picCounter.Name = "picCounter"
        Me.picCounter.Size = New System.Drawing.Size(80, 80)
        Me.picCounter.TabIndex = 0
        Me.picCounter.TabStop = False
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCount.Location = New System.Drawing.Point(0, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(80, 80)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "60"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlOTPCounter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.picCounter)
        Me.Name = "ctlOTPCounter"
        Me.Size = New System.Drawing.Size(80, 80)
        CType(Me.picCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picCounter As System.Windows.Forms.PictureBox
    Friend WithEvents lblCount As System.Windows.Forms.Label

End Class
