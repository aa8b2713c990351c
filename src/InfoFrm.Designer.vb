<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoFrm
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
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.InfoOKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        Me.InfoLabel.Location = New System.Drawing.Point(12, 12)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(460, 120)
        Me.InfoLabel.TabIndex = 0
        Me.InfoLabel.Text = "Name each language file after the Windows language ID (LCID) of its language, so that each language has its own file:" & vbCrLf & _
            "    1033.xml  English,  1042.xml  Korean" & vbCrLf & _
            "Language files have the root element DorrivikLang, settings files DorrivikSettings." & vbCrLf & vbCrLf & _
            "언어 파일 이름은 그 언어의 Windows 언어 ID(LCID)로 지정하면 언어마다 파일이 따로 있게 됩니다:" & vbCrLf & _
            "    1033.xml  영어,  1042.xml  한국어" & vbCrLf & _
            "언어 파일의 루트 요소는 DorrivikLang, 설정 파일은 DorrivikSettings 입니다."
        '
        'InfoOKButton
        '
        Me.InfoOKButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.InfoOKButton.Location = New System.Drawing.Point(382, 140)
        Me.InfoOKButton.Name = "InfoOKButton"
        Me.InfoOKButton.Size = New System.Drawing.Size(90, 23)
        Me.InfoOKButton.TabIndex = 1
        Me.InfoOKButton.Text = "OK / 확인"
        Me.InfoOKButton.UseVisualStyleBackColor = True
        '
        'InfoFrm
        '
        Me.AcceptButton = Me.InfoOKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 175)
        Me.Controls.Add(Me.InfoOKButton)
        Me.Controls.Add(Me.InfoLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InfoFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Language-specific file name / 언어별 파일 이름"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents InfoOKButton As System.Windows.Forms.Button

End Class
