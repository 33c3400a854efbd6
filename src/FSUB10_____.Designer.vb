<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FSUB10_履歴照会
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LST_参照履歴 = New System.Windows.Forms.ListBox()
        Me.BTN_選択 = New System.Windows.Forms.Button()
        Me.BTN_閉じる = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LST_参照履歴
        '
        Me.LST_参照履歴.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LST_参照履歴.Location = New System.Drawing.Point(8, 8)
        Me.LST_参照履歴.Name = "LST_参照履歴"
        Me.LST_参照履歴.Size = New System.Drawing.Size(608, 316)
        Me.LST_参照履歴.TabIndex = 0
        '
        'BTN_選択
        '
        Me.BTN_選択.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_選択.Location = New System.Drawing.Point(440, 332)
        Me.BTN_選択.Name = "BTN_選択"
        Me.BTN_選択.Size = New System.Drawing.Size(84, 26)
        Me.BTN_選択.TabIndex = 1
        Me.BTN_選択.Text = "選択"
        Me.BTN_選択.UseVisualStyleBackColor = True
        '
        'BTN_閉じる
        '
        Me.BTN_閉じる.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_閉じる.Location = New System.Drawing.Point(532, 332)
        Me.BTN_閉じる.Name = "BTN_閉じる"
        Me.BTN_閉じる.Size = New System.Drawing.Size(84, 26)
        Me.BTN_閉じる.TabIndex = 2
        Me.BTN_閉じる.Text = "閉じる"
        Me.BTN_閉じる.UseVisualStyleBackColor = True
        '
        'FSUB10_履歴照会
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 366)
        Me.Controls.Add(Me.LST_参照履歴)
        Me.Controls.Add(Me.BTN_選択)
        Me.Controls.Add(Me.BTN_閉じる)
        Me.Name = "FSUB10_履歴照会"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "履歴照会"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LST_参照履歴 As ListBox
    Friend WithEvents BTN_選択 As Button
    Friend WithEvents BTN_閉じる As Button
End Class
