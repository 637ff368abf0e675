<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTPEdit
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
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.cmbDigits = New System.Windows.Forms.ComboBox()
        Me.cmbPeriod = New System.Windows.Forms.ComboBox()
        Me.cmbAlgorithm = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIssuer = New System.Windows.Forms.TextBox()
        Me.nudTimeOffset = New System.Windows.Forms.NumericUpDown()
        Me.btnViewURI = New System.Windows.Forms.Button()
        Me.btnViewSecret = New System.Windows.Forms.Button()
        Me.btnViewQR = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtSecret = New System.Windows.Forms.TextBox()
        Me.btnErase = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtShortcutKey = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnKeySet = New System.Windows.Forms.Button()
        Me.chkViewList = New System.Windows.Forms.CheckBox()
        CType(Me.nudTimeOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(99, 12)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(288, 19)
        Me.txtID.TabIndex = 1
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(99, 37)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.ReadOnly = True
        Me.txtLabel.Size = New System.Drawing.Size(288, 19)
        Me.txtLabel.TabIndex = 3
        '
        'txtAccount
        '
        Me.txtAccount.Location = New System.Drawing.Point(99, 62)
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.Size = New System.Drawing.Size(186, 19)
        Me.txtAccount.TabIndex = 5
        '
        'cmbDigits
        '
        Me.cmbDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDigits.FormattingEnabled = True
        Me.cmbDigits.Items.AddRange(New Object() {"6", "8"})
        Me.cmbDigits.Location = New System.Drawing.Point(99, 138)
        Me.cmbDigits.Name = "cmbDigits"
        Me.cmbDigits.Size = New System.Drawing.Size(121, 20)
        Me.cmbDigits.TabIndex = 11
        '
        'cmbPeriod
        '
        Me.cmbPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Items.AddRange(New Object() {"30", "60"})
        Me.cmbPeriod.Location = New System.Drawing.Point(99, 112)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(121, 20)
        Me.cmbPeriod.TabIndex = 9
        '
        'cmbAlgorithm
        '
        Me.cmbAlgorithm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlgorithm.FormattingEnabled = True
        Me.cmbAlgorithm.Items.AddRange(New Object() {"SHA1", "SHA256", "SHA512"})
        Me.cmbAlgorithm.Location = New System.Drawing.Point(99, 164)
        Me.cmbAlgorithm.Name = "cmbAlgorithm"
        Me.cmbAlgorithm.Size = New System.Drawing.Size(121, 20)
        Me.cmbAlgorithm.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ID"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ラベル"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "アカウント"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "発行元"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "更新秒数"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(64, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "桁数"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(40, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "暗号方式"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(46, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "オフセット"
        '
        'txtIssuer
        '
        Me.txtIssuer.Location = New System.Drawing.Point(99, 87)
        Me.txtIssuer.Name = "txtIssuer"
        Me.txtIssuer.Size = New System.Drawing.Size(186, 19)
        Me.txtIssuer.TabIndex = 7
        '
        'nudTimeOffset
        '
        Me.nudTimeOffset.Location = New System.Drawing.Point(99, 190)
        Me.nudTimeOffset.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudTimeOffset.Minimum = New Decimal(New Integer() {60, 0, 0, -2147483648})
        Me.nudTimeOffset.Name = "nudTimeOffset"
        Me.nudTimeOffset.Size = New System.Drawing.Size(121, 19)
        Me.nudTimeOffset.TabIndex = 15
        '
        'btnViewURI
        '
        Me.btnViewURI.Location = New System.Drawing.Point(12, 323)
        Me.btnViewURI.Name = "btnViewURI"
        Me.btnViewURI.Size = New System.Drawing.Size(144, 23)
        Me.btnViewURI.TabIndex = 23
        Me.btnViewURI.Text = "接続用URIを表示"
        Me.btnViewURI.UseVisualStyleBackColor = True
        '
        'btnViewSecret
        '
        Me.btnViewSecret.Location = New System.Drawing.Point(162, 323)
        Me.btnViewSecret.Name = "btnViewSecret"
        Me.btnViewSecret.Size = New System.Drawing.Size(144, 23)
        Me.btnViewSecret.TabIndex = 24
        Me.btnViewSecret.Text = "シークレットキーを表示"
        Me.btnViewSecret.UseVisualStyleBackColor = True
        '
        'btnViewQR
        '
        Me.btnViewQR.Location = New System.Drawing.Point(12, 352)
        Me.btnViewQR.Name = "btnViewQR"
        Me.btnViewQR.Size = New System.Drawing.Size(144, 23)
        Me.btnViewQR.TabIndex = 26
        Me.btnViewQR.Text = "設定用QRコードを表示"
        Me.btnViewQR.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(231, 381)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 27
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(312, 381)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 28
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtSecret
        '
        Me.txtSecret.Location = New System.Drawing.Point(12, 298)
        Me.txtSecret.Name = "txtSecret"
        Me.txtSecret.ReadOnly = True
        Me.txtSecret.Size = New System.Drawing.Size(375, 19)
        Me.txtSecret.TabIndex = 22
        '
        'btnErase
        '
        Me.btnErase.Location = New System.Drawing.Point(312, 323)
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(75, 23)
        Me.btnErase.TabIndex = 25
        Me.btnErase.Text = "表示消去"
        Me.btnErase.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 271)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(243, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "以下の情報を用いると,合い鍵を作ることができます."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(262, 12)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "第三者に漏らさぬよう、取り扱いは十分にご注意下さい."
        '
        'txtShortcutKey
        '
        Me.txtShortcutKey.Location = New System.Drawing.Point(99, 215)
        Me.txtShortcutKey.Name = "txtShortcutKey"
        Me.txtShortcutKey.ReadOnly = True
        Me.txtShortcutKey.Size = New System.Drawing.Size(258, 19)
        Me.txtShortcutKey.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 218)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "ショートカットキー"
        '
        'btnKeySet
        '
        Me.btnKeySet.Location = New System.Drawing.Point(363, 213)
        Me.btnKeySet.Name = "btnKeySet"
        Me.btnKeySet.Size = New System.Drawing.Size(24, 23)
        Me.btnKeySet.TabIndex = 18
        Me.btnKeySet.Text = "..."
        Me.btnKeySet.UseVisualStyleBackColor = True
        '
        'chkViewList
        '
        Me.chkViewList.AutoSize = True
        Me.chkViewList.Location = New System.Drawing.Point(99, 240)
        Me.chkViewList.Name = "chkViewList"
        Me.chkViewList.Size = New System.Drawing.Size(81, 16)
        Me.chkViewList.TabIndex = 19
        Me.chkViewList.Text = "一覧に表示"
        Me.chkViewList.UseVisualStyleBackColor = True
        '
        'frmOTPEdit
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(399, 417)
        Me.Controls.Add(Me.chkViewList)
        Me.Controls.Add(Me.btnKeySet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtShortcutKey)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnErase)
        Me.Controls.Add(Me.txtSecret)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnViewQR)
        Me.Controls.Add(Me.btnViewSecret)
        Me.Controls.Add(Me.btnViewURI)
        Me.Controls.Add(Me.nudTimeOffset)
        Me.Controls.Add(Me.txtIssuer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbAlgorithm)
        Me.Controls.Add(Me.cmbDigits)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.txtAccount)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.txtID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOTPEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OTP編集"
        CType(Me.nudTimeOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount As System.Windows.Forms.TextBox
    Friend WithEvents cmbDigits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAlgorithm As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIssuer As System.Windows.Forms.TextBox
    Friend WithEvents nudTimeOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnViewURI As System.Windows.Forms.Button
    Friend WithEvents btnViewSecret As System.Windows.Forms.Button
    Friend WithEvents btnViewQR As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtSecret As System.Windows.Forms.TextBox
    Friend WithEvents btnErase As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtShortcutKey As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnKeySet As System.Windows.Forms.Button
    Friend WithEvents chkViewList As System.Windows.Forms.CheckBox
End Class
