<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOTPNew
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
        Me.btnInputSecret = New System.Windows.Forms.Button()
        Me.btnFromImage = New System.Windows.Forms.Button()
        Me.btnFromScreen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnInputURI = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnInputSecret
        '
        Me.btnInputSecret.Location = New System.Drawing.Point(12, 24)
        Me.btnInputSecret.Name = "btnInputSecret"
        Me.btnInputSecret.Size = New System.Drawing.Size(343, 23)
        Me.btnInputSecret.TabIndex = 0
        Me.btnInputSecret.Text = "シークレットキーを入力して追加"
        Me.btnInputSecret.UseVisualStyleBackColor = True
        '
        'btnFromImage
        '
        Me.btnFromImage.Location = New System.Drawing.Point(12, 164)
        Me.btnFromImage.Name = "btnFromImage"
        Me.btnFromImage.Size = New System.Drawing.Size(343, 23)
        Me.btnFromImage.TabIndex = 4
        Me.btnFromImage.Text = "設定用QRコードを画像ファイルから読み込む"
        Me.btnFromImage.UseVisualStyleBackColor = True
        '
        'btnFromScreen
        '
        Me.btnFromScreen.Location = New System.Drawing.Point(12, 234)
        Me.btnFromScreen.Name = "btnFromScreen"
        Me.btnFromScreen.Size = New System.Drawing.Size(343, 23)
        Me.btnFromScreen.TabIndex = 6
        Me.btnFromScreen.Text = "画面上に表示されているQRコードを読み取る"
        Me.btnFromScreen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "シークレットキーを入力する場合はこちらを選択して下さい."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "設定用のQRが含まれた画像ファイルを指定して下さい."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "設定用のQRが画面上に表示されている状態でクリックして下さい."
        '
        'btnInputURI
        '
        Me.btnInputURI.Location = New System.Drawing.Point(12, 94)
        Me.btnInputURI.Name = "btnInputURI"
        Me.btnInputURI.Size = New System.Drawing.Size(343, 23)
        Me.btnInputURI.TabIndex = 2
        Me.btnInputURI.Text = "設定用URIを入力して追加"
        Me.btnInputURI.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(310, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "otpauth://で始まるURIを入力する場合はこちらを選択して下さい."
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(280, 304)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmOTPNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(369, 339)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnInputURI)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFromScreen)
        Me.Controls.Add(Me.btnFromImage)
        Me.Controls.Add(Me.btnInputSecret)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOTPNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "OTP新規登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnInputSecret As System.Windows.Forms.Button
    Friend WithEvents btnFromImage As System.Windows.Forms.Button
    Friend WithEvents btnFromScreen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnInputURI As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button


End Class
