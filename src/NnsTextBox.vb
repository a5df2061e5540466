Namespace NnsTextBox

    '入力用テキストボックス（画面が使う動作のみ：Enterで次項目、入った時の全選択、離れる時の範囲チェック）
    Public Class NnsTextBox
        Inherits System.Windows.Forms.TextBox

        Public Enum CHAR_MODE
            CM_FULL_BOTH
        End Enum

        Public Enum USE_MODE
            UM_ANYTIME
            UM_ENABLE_MINUS
        End Enum

        ''' <summary>
        ''' Of the properties below, the overrides in this class read only NnsNextFocus, NnsSelAll,
        ''' NnsExitCheck, NnsMinValue, NnsMaxValue and NnsMsg.
        ''' </summary>
        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.CM_FULL_BOTH
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        ''' <summary>
        ''' Both bounds default to 0. So with NnsExitCheck on and neither bound set, a field passes
        ''' the check only when it is empty or its value is 0.
        ''' </summary>
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE = USE_MODE.UM_ANYTIME
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        'Enter で次の項目へ（画面側の KeyDown が先に動く）
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' The base call raises the KeyDown event first. A form handler that sets e.Handled
            ' therefore stops Enter from moving focus here.
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus AndAlso Not e.Handled Then
                Dim frm As Form = Me.FindForm()
                If frm IsNot Nothing Then
                    ' SuppressKeyPress keeps the Enter from reaching KeyPress. SelectNextControl
                    ' moves forward in tab order, visits only tab stops, enters nested containers,
                    ' and wraps from the last control to the first.
                    e.Handled = True
                    e.SuppressKeyPress = True
                    frm.SelectNextControl(Me, True, True, True, True)
                End If
            End If
        End Sub

        'Enter の文字は入力しない（画面側で項目移動した後に届いても選択を崩さない）
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' Cr is the character the Enter key produces. Marking it handled keeps it out of the
            ' text when OnKeyDown did not suppress it, for example with NnsNextFocus off.
            If e.KeyChar = ControlChars.Cr Then e.Handled = True
        End Sub

        '入った時に全選択（クリックで入った時も選択が残るように後で行う）
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll AndAlso Me.IsHandleCreated Then
                ' BeginInvoke queues SelectAll to run after the current message is processed, so a
                ' mouse click that caused the Enter cannot clear the selection afterwards. The
                ' handle check is needed because BeginInvoke requires a created window handle.
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.SelectAll))
            End If
        End Sub

        '離れる時の範囲チェック（"/" "," ":" は除く、空は 0、数値でなければ範囲外）
        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            If NnsExitCheck Then
                ' Date, thousands and time separators are removed before the range test. For
                ' example, "1,200" becomes "1200" and "12:30" becomes "1230".
                Dim strWk As String = Me.Text.Replace("/", "").Replace(",", "").Replace(":", "").Trim
                Dim blnOK As Boolean = False
                If strWk = "" Then
                    ' An empty field counts as 0. With NnsMinValue 1 and NnsMaxValue 99 it fails;
                    ' with 0 and 99 it passes.
                    blnOK = (NnsMinValue <= 0 AndAlso 0 <= NnsMaxValue)
                ElseIf IsNumeric(strWk) Then
                    Dim decValue As Decimal = CDec(strWk)
                    blnOK = (NnsMinValue <= decValue AndAlso decValue <= NnsMaxValue)
                End If
                If blnOK = False Then
                    MessageBox.Show(NnsMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Cancelling keeps focus in the box, and selecting all lets the user type
                    ' straight over the rejected value.
                    e.Cancel = True
                    Me.SelectAll()
                End If
            End If
            ' The base call comes last, so Validating handlers on the form see any e.Cancel
            ' already set by the range check.
            MyBase.OnValidating(e)
        End Sub

    End Class

End Namespace
