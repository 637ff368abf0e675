<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewSetting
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoFolderAppData = New System.Windows.Forms.RadioButton()
        Me.rdoFolderAppPath = New System.Windows.Forms.RadioButton()
        Me.chkUsePassword = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.grpPassword = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPasswordConfirm = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.grpPassword.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "設定ファイルを新規に作成します."
        '
        'rdoFolderAppData
        '
        Me.rdoFolderAppData.AutoSize = True
        Me.rdoFolderAppData.Checked = True
        Me.rdoFolderAppData.Location = New System.Drawing.Point(6, 18)
        Me.rdoFolderAppData.Name = "rdoFolderAppData"
        Me.rdoFolderAppData.Size = New System.Drawing.Size(155, 16)
        Me.rdoFolderAppData.TabIndex = 0
        Me.rdoFolderAppData.TabStop = True
        Me.rdoFolderAppData.Text = "アプリケーションデータフォルダ"
        Me.rdoFolderAppData.UseVisualStyleBackColor = True
        '
        'rdoFolderAppPath
        '
        Me.rdoFolderAppPath.AutoSize = True
        Me.rdoFolderAppPath.Location = New System.Drawing.Point(167, 18)
        Me.rdoFolderAppPath.Name = "rdoFolderAppPath"
        Me.rdoFolderAppPath.Size = New System.Drawing.Size(132, 16)
        Me.rdoFolderAppPath.TabIndex = 1
        Me.rdoFolderAppPath.Text = "プログラムと同じフォルダ"
        Me.rdoFolderAppPath.UseVisualStyleBackColor = True
        '
        'chkUsePassword
        '
        Me.chkUsePassword.AutoSize = True
        Me.chkUsePassword.Checked = True
        Me.chkUsePassword.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsePassword.Location = New System.Drawing.Point(12, 83)
        Me.chkUsePassword.Name = "chkUsePassword"
        Me.chkUsePassword.Size = New System.Drawing.Size(227, 16)
        Me.chkUsePassword.TabIndex = 2
        Me.chkUsePassword.Text = "設定ファイルをパスワードで保護する (推奨)"
        Me.chkUsePassword.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoFolderAppData)
        Me.GroupBox1.Controls.Add(Me.rdoFolderAppPath)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(334, 53)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "保存先"
        '
        'grpPassword
        '
        Me.grpPassword.Controls.Add(Me.Label5)
        Me.grpPassword.Controls.Add(Me.txtPasswordConfirm)
        Me.grpPassword.Controls.Add(Me.txtPassword)
        Me.grpPassword.Controls.Add(Me.Label4)
        Me.grpPassword.Controls.Add(Me.Label3)
        Me.grpPassword.Location = New System.Drawing.Point(12, 105)
        Me.grpPassword.Name = "grpPassword"
        Me.grpPassword.Size = New System.Drawing.Size(334, 90)
        Me.grpPassword.TabIndex = 3
        Me.grpPassword.TabStop = False
        Me.grpPassword.Text = "設定ファイルパスワード"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(6, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(288, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "パスワードを忘れると, 起動できなくなりますのでご注意下さい."
        '
        'txtPasswordConfirm
        '
        Me.txtPasswordConfirm.Location = New System.Drawing.Point(88, 43)
        Me.txtPasswordConfirm.Name = "txtPasswordConfirm"
        Me.txtPasswordConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordConfirm.Size = New System.Drawing.Size(168, 19)
        Me.txtPasswordConfirm.TabIndex = 3
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(88, 18)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(168, 19)
        Me.txtPassword.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "パスワード確認"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "パスワード"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(114, 202)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(112, 23)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "新規作成"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(232, 202)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(114, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "プログラムの終了"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmNewSetting
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(358, 237)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grpPassword)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkUsePassword)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GenOTP 設定ファイル新規作成"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpPassword.ResumeLayout(False)
        Me.grpPassword.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoFolderAppData As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFolderAppPath As System.Windows.Forms.RadioButton
    Friend WithEvents chkUsePassword As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpPassword As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
