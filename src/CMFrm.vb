Public Class CMFrm
    Private Sub CMFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 현재 주석 보여주기
        CMTextBox.Text = CType(Owner, MainFrm).CMSTR
        ActiveControl = CMTextBox
    End Sub
    Private Sub CMOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMOKButton.Click
        ' The comment goes to the main window that showed this dialog; its XML_SAVE writes it.
        CType(Owner, MainFrm).CMSTR = CMTextBox.Text
    End Sub
End Class
