''' <summary>
''' Lets the user edit the globals gdecYoko and gdecTate through NumericUpDown_H and
''' NumericUpDown_V: Load copies them in, OK copies them back and closes, and Cancel closes without
''' changing them.
''' </summary>
Public Class frmPrintPosition

    Private Sub frmPrintPosition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting Value outside the control's Minimum..Maximum range throws, so each global must
        ' already lie within that range.
        NumericUpDown_H.Value = gdecYoko
        NumericUpDown_V.Value = gdecTate

    End Sub

    '=========================================================================
    '　処理名：OKボタン
    '=========================================================================
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click

        gdecYoko = NumericUpDown_H.Value
        gdecTate = NumericUpDown_V.Value
        Me.Close()

    End Sub

    '=========================================================================
    '　処理名：キャンセルボタン
    '=========================================================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

End Class
