Namespace cls共通

    'パスワード入力画面（キャンセル時 mintPassWord = -1）
    Public Class mFrmPassWord
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' -1 means cancelled or not yet confirmed. OnVisibleChanged resets it on every show.
        ''' </summary>
        Public mintPassWord As Integer = -1

        Friend WithEvents lblMsg As Label
        Friend WithEvents txtPassWord As TextBox
        Friend WithEvents btnOK As Button
        Friend WithEvents btnCancel As Button

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.lblMsg = New Label
            Me.txtPassWord = New TextBox
            Me.btnOK = New Button
            Me.btnCancel = New Button
            Me.SuspendLayout()
            '
            'lblMsg
            '
            Me.lblMsg.Location = New Point(12, 14)
            Me.lblMsg.Size = New Size(276, 20)
            Me.lblMsg.Text = "パスワードを入力して下さい"
            '
            'txtPassWord
            '
            Me.txtPassWord.Font = New Font("ＭＳ ゴシック", 14.25!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Me.txtPassWord.Location = New Point(12, 40)
            Me.txtPassWord.Size = New Size(276, 27)
            Me.txtPassWord.MaxLength = 9
            Me.txtPassWord.PasswordChar = "*"c
            Me.txtPassWord.ImeMode = ImeMode.Disable
            Me.txtPassWord.TabIndex = 0
            '
            'btnOK, btnCancel
            '
            Me.btnOK.Location = New Point(12, 80)
            Me.btnOK.Size = New Size(130, 30)
            Me.btnOK.Text = "OK"
            Me.btnOK.TabIndex = 1
            Me.btnCancel.Location = New Point(158, 80)
            Me.btnCancel.Size = New Size(130, 30)
            Me.btnCancel.Text = "キャンセル(Esc)"
            Me.btnCancel.TabIndex = 2
            '
            'mFrmPassWord
            '
            Me.ClientSize = New Size(300, 122)
            Me.Controls.Add(Me.lblMsg)
            Me.Controls.Add(Me.txtPassWord)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.Font = New Font("MS UI Gothic", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Text = "パスワード"
            Me.ResumeLayout(False)
        End Sub

        '表示の度に空欄から（インスタンスは共用）
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Me.Visible = False Then Exit Sub
            ' The same instance is shown repeatedly, so the previous result and typed text are
            ' cleared each time the form becomes visible.
            mintPassWord = -1
            txtPassWord.Text = ""
            Me.ActiveControl = txtPassWord
        End Sub

        Private Sub subOK()
            '空欄は 0
            Integer.TryParse(txtPassWord.Text, mintPassWord)
            Me.Close()
        End Sub

        Private Sub subCancel()
            mintPassWord = -1
            Me.Close()
        End Sub

        Private Sub mFrmPassWord_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    e.Handled = True
                    e.SuppressKeyPress = True
                    ' KeyPreview lets the form see Enter before any control does. On the cancel
                    ' button Enter cancels; anywhere else, including the OK button, it confirms.
                    If Me.ActiveControl Is btnCancel Then
                        Call subCancel()
                    Else
                        Call subOK()
                    End If
                Case Keys.Escape
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Call subCancel()
            End Select
        End Sub

        '数字のみ
        Private Sub txtPassWord_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPassWord.KeyPress
            ' Control characters such as Backspace are let through so the entry stays editable.
            If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            Call subOK()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            Call subCancel()
        End Sub

    End Class

End Namespace
