<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlOTPBase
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
        Me.lblIssuer = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.lblOTP = New System.Windows.Forms.Label()
        Me.otpcCounter = New GenOTP.ctlOTPCounter()
        Me.SuspendLayout()
        '
        'lblIssuer
        '
        Me.lblIssuer.AutoSize = True
        Me.lblIssuer.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuer.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIssuer.ForeColor = System.Drawing.Color.Blue
        Me.lblIssuer.Location = New System.Drawing.Point(3, 0)
        Me.lblIssuer.Name = "lblIssuer"
        Me.lblIssuer.Size = New System.Drawing.Size(70, 21)
        Me.lblIssuer.TabIndex = 0
        Me.lblIssuer.Text = "Issuer"
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.BackColor = System.Drawing.Color.Transparent
        Me.lblAccount.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAccount.ForeColor = System.Drawing.Color.Blue
        Me.lblAccount.Location = New System.Drawing.Point(3, 21)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(64, 16)
        Me.lblAccount.TabIndex = 1
        Me.lblAccount.Text = "Account"
        '
        'lblOTP
        '
        Me.lblOTP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOTP.AutoSize = True
        Me.lblOTP.BackColor = System.Drawing.Color.Transparent
        Me.lblOTP.Font = New System.Drawing.Font("ＭＳ ゴシック", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOTP.Location = New System.Drawing.Point(0, 43)
        Me.lblOTP.Name = "lblOTP"
        Me.lblOTP.Size = New System.Drawing.Size(284, 64)
        Me.lblOTP.TabIndex = 2
        Me.lblOTP.Text = "--------"
        '
        'otpcCounter
        '
        Me.otpcCounter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.otpcCounter.Direction = GenOTP.ctlOTPCounter.otpcDirection.Clockwise
        Me.otpcCounter.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.otpcCounter.ForeColor = System.Drawing.Color.Gray
        Me.otpcCounter.Location = New System.Drawing.Point(288, 24)
        Me.otpcCounter.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.otpcCounter.Name = "otpcCounter"
        Me.otpcCounter.Period = GenOTP.ctlOTPCounter.otpcPeriod.Period30s
        Me.otpcCounter.PieColor = System.Drawing.Color.Gray
        Me.otpcCounter.PieRatio = 30
        Me.otpcCounter.Size = New System.Drawing.Size(80, 80)
        Me.otpcCounter.TabIndex = 3
        Me.otpcCounter.Value = 30
        '
        'ctlOTPBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.otpcCounter)
        Me.Controls.Add(Me.lblOTP)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.lblIssuer)
        Me.Name = "ctlOTPBase"
        Me.Size = New System.Drawing.Size(375, 110)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIssuer As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents lblOTP As System.Windows.Forms.Label
    Friend WithEvents otpcCounter As GenOTP.ctlOTPCounter

End Class
