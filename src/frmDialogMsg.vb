'プレビュー（先頭行のテスト印刷）前の確認画面。既定のインスタンスで使う
Public Class frmDialogMsg
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMsg As Label
    Friend WithEvents chkNoDisp As CheckBox
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.lblMsg = New Label
        Me.chkNoDisp = New CheckBox
        Me.btnOK = New Button
        Me.btnCancel = New Button
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.Location = New Point(16, 16)
        Me.lblMsg.Size = New Size(348, 48)
        Me.lblMsg.Text = "先頭行を１枚テスト印刷します。" & vbCrLf & "よろしいですか？"
        '
        'chkNoDisp
        '
        Me.chkNoDisp.Location = New Point(16, 72)
        Me.chkNoDisp.Size = New Size(348, 24)
        Me.chkNoDisp.Text = "次回から表示しない"
        Me.chkNoDisp.TabIndex = 2
        '
        'btnOK, btnCancel
        '
        Me.btnOK.DialogResult = DialogResult.OK
        Me.btnOK.Location = New Point(72, 108)
        Me.btnOK.Size = New Size(110, 30)
        Me.btnOK.Text = "OK"
        Me.btnOK.TabIndex = 0
        Me.btnCancel.DialogResult = DialogResult.Cancel
        Me.btnCancel.Location = New Point(198, 108)
        Me.btnCancel.Size = New Size(110, 30)
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.TabIndex = 1
        '
        'frmDialogMsg
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New Size(380, 150)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.chkNoDisp)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New Font("MS UI Gothic", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "確認"
        Me.ResumeLayout(False)
    End Sub

    '表示の度に OK にフォーカス
    Private Sub frmDialogMsg_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' The default instance is reused, so focus is set on every show. chkNoDisp keeps its state
        ' between shows, which lets btn09_Click skip the dialog.
        If Me.Visible Then Me.ActiveControl = btnOK
    End Sub

End Class
