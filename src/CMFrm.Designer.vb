<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CMFrm
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CMTextBox = New System.Windows.Forms.TextBox()
        Me.CMOKButton = New System.Windows.Forms.Button()
        Me.CMCancelButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CMTextBox
        '
        Me.CMTextBox.Location = New System.Drawing.Point(12, 12)
        Me.CMTextBox.Name = "CMTextBox"
        Me.CMTextBox.Size = New System.Drawing.Size(360, 21)
        Me.CMTextBox.TabIndex = 0
        '
        'CMOKButton
        '
        Me.CMOKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CMOKButton.Location = New System.Drawing.Point(186, 44)
        Me.CMOKButton.Name = "CMOKButton"
        Me.CMOKButton.Size = New System.Drawing.Size(90, 23)
        Me.CMOKButton.TabIndex = 1
        Me.CMOKButton.Text = "OK / 확인"
        Me.CMOKButton.UseVisualStyleBackColor = True
        '
        'CMCancelButton
        '
        Me.CMCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CMCancelButton.Location = New System.Drawing.Point(282, 44)
        Me.CMCancelButton.Name = "CMCancelButton"
        Me.CMCancelButton.Size = New System.Drawing.Size(90, 23)
        Me.CMCancelButton.TabIndex = 2
        Me.CMCancelButton.Text = "Cancel / 취소"
        Me.CMCancelButton.UseVisualStyleBackColor = True
        '
        'CMFrm
        '
        Me.AcceptButton = Me.CMOKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CMCancelButton
        Me.ClientSize = New System.Drawing.Size(384, 79)
        Me.Controls.Add(Me.CMCancelButton)
        Me.Controls.Add(Me.CMOKButton)
        Me.Controls.Add(Me.CMTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CMFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Comment / 주석"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CMTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CMOKButton As System.Windows.Forms.Button
    Friend WithEvents CMCancelButton As System.Windows.Forms.Button

End Class
