<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTPQR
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
        Me.piOTPQR = New System.Windows.Forms.PictureBox()
        CType(Me.piOTPQR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'piOTPQR
        '
        Me.piOTPQR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.piOTPQR.Location = New System.Drawing.Point(0, 0)
        Me.piOTPQR.Name = "piOTPQR"
        Me.piOTPQR.Size = New System.Drawing.Size(300, 300)
        Me.piOTPQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piOTPQR.TabIndex = 0
        Me.piOTPQR.TabStop = False
        '
        'frmOTPQR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.Controls.Add(Me.piOTPQR)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmOTPQR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定用QRコード"
        CType(Me.piOTPQR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents piOTPQR As System.Windows.Forms.PictureBox
End Class
