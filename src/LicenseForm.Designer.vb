<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.LicensePage = New System.Windows.Forms.TabPage()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.KeyTextBox = New System.Windows.Forms.TextBox()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.LicensePage.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'CloseButton
        '
        Me.CloseButton.Location = New System.Drawing.Point(230, 220)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(144, 30)
        Me.CloseButton.TabIndex = 1
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'LicensePage
        '
        Me.LicensePage.Controls.Add(Me.InfoLabel)
        Me.LicensePage.Controls.Add(Me.ClearButton)
        Me.LicensePage.Controls.Add(Me.SaveButton)
        Me.LicensePage.Controls.Add(Me.KeyTextBox)
        Me.LicensePage.Controls.Add(Me.KeyLabel)
        Me.LicensePage.Location = New System.Drawing.Point(4, 22)
        Me.LicensePage.Name = "LicensePage"
        Me.LicensePage.Padding = New System.Windows.Forms.Padding(3)
        Me.LicensePage.Size = New System.Drawing.Size(365, 175)
        Me.LicensePage.TabIndex = 0
        Me.LicensePage.Text = "常時有効"
        Me.LicensePage.UseVisualStyleBackColor = True
        '
        'InfoLabel
        '
        Me.InfoLabel.BackColor = Global.System.Drawing.SystemColors.Info
        Me.InfoLabel.BorderStyle = Global.System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoLabel.Location = New System.Drawing.Point(6, 71)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Padding = New Global.System.Windows.Forms.Padding(2)
        Me.InfoLabel.Size = New System.Drawing.Size(351, 55)
        Me.InfoLabel.TabIndex = 4
        Me.InfoLabel.Text = ""
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(55, 139)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(146, 30)
        Me.ClearButton.TabIndex = 3
        Me.ClearButton.Text = "設定を削除する"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(213, 139)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(146, 30)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "設定する(&S)"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'KeyTextBox
        '
        Me.KeyTextBox.Location = New System.Drawing.Point(6, 45)
        Me.KeyTextBox.Name = "KeyTextBox"
        Me.KeyTextBox.Size = New System.Drawing.Size(351, 19)
        Me.KeyTextBox.TabIndex = 1
        '
        'KeyLabel
        '
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(6, 30)
        Me.KeyLabel.Name = "KeyLabel"
        Me.KeyLabel.Size = New System.Drawing.Size(70, 12)
        Me.KeyLabel.TabIndex = 0
        Me.KeyLabel.Text = "ライセンスキー"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.LicensePage)
        Me.MainTabs.Location = New System.Drawing.Point(13, 13)
        Me.MainTabs.Name = "MainTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(373, 201)
        Me.MainTabs.TabIndex = 0
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(398, 262)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.MainTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "LicenseForm"
        Me.Text = "常時有効"
        Me.LicensePage.ResumeLayout(False)
        Me.LicensePage.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents LicensePage As System.Windows.Forms.TabPage
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents KeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents MainTabs As System.Windows.Forms.TabControl
End Class
