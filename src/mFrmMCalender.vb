''' <summary>
''' Date picker that reports its result through public fields instead of a return value. Enter or a
''' mouse selection on mclMCalender1 sets mblnOutFlag to True and mdtmOutDate to the selection end,
''' then closes the form. Escape, F3 or Cancel close it with mblnOutFlag False. Arrow and page keys
''' move the selection by a day, a week or a month, never going back past 1900/01/01.
''' </summary>
Public Class mFrmMCalender

    Private Sub mFrmMCalender_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub mFrmMCalender_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    '=========================================================================
    '　処理名：全体のKeyDown
    '=========================================================================
    Private Sub mFrmMCalender_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Lower bound for backward moves only; forward moves in this handler have no matching
        ' upper bound.
        Dim dtmMinDate As Date = CDate("1900/01/01")

        Select Case e.KeyCode
            Case Keys.Escape
                Me.mblnOutFlag = False
                Me.Close()

            Case Keys.F3
                Me.mblnOutFlag = False
                Me.Close()

            Case Keys.Up
                ' Example: from 1900/01/05, Up gives 1899/12/29, which is before the floor, so the
                ' selection stops at 1900/01/01 instead.
                If Me.mclMCalender1.SelectionEnd.AddDays(-7) < dtmMinDate Then
                    Me.mclMCalender1.SelectionEnd = dtmMinDate
                Else
                    Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddDays(-7)
                End If

            Case Keys.Down
                Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddDays(7)

            Case Keys.PageUp
                If Me.mclMCalender1.SelectionEnd.AddMonths(-1) < dtmMinDate Then
                    Me.mclMCalender1.SelectionEnd = dtmMinDate
                Else
                    ' AddMonths keeps the day where it can and otherwise uses the last day of the
                    ' month, so 2001/03/31 moves to 2001/02/28.
                    Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddMonths(-1)
                End If

            Case Keys.PageDown
                Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddMonths(1)

            Case Keys.Right
                Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddDays(1)

            Case Keys.Left
                If Me.mclMCalender1.SelectionEnd.AddDays(-1) < dtmMinDate Then
                    Me.mclMCalender1.SelectionEnd = dtmMinDate
                Else
                    Me.mclMCalender1.SelectionEnd = Me.mclMCalender1.SelectionEnd.AddDays(-1)
                End If

            Case Keys.Enter
                Me.mblnOutFlag = True
                Me.mdtmOutDate = Me.mclMCalender1.SelectionEnd
                Me.Close()

        End Select

        ' Every key is marked handled, including keys not listed above, so none of them get
        ' default processing afterwards.
        e.Handled = True

    End Sub

    '=========================================================================
    '　処理名：キャンセルボタンクリック
    '=========================================================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.mblnOutFlag = False
        Me.Close()
    End Sub

    '=========================================================================
    '　処理名：カレンダーの日付の選択
    '=========================================================================
    Private Sub mclMCalender_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mclMCalender1.DateSelected
        Me.mblnOutFlag = True
        Me.mdtmOutDate = Me.mclMCalender1.SelectionEnd
        Me.Close()

    End Sub

    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        'OS によってフォームの幅と位置を調整
        If 0 < My.Computer.Info.OSFullName.IndexOf("Vista") _
            Or 0 < My.Computer.Info.OSFullName.IndexOf("2008") Then
            Me.Width = 226
            Me.Left = Me.Left - 28
            Me.btnCancel.Left = 23
        End If
    End Sub

    Public mstrInType As String
    ''' <summary>
    ''' True only after Enter or a calendar selection, and mdtmOutDate is assigned only on those
    ''' paths, so callers check this flag before reading the date.
    ''' </summary>
    Public mblnOutFlag As Boolean
    Public mdtmOutDate As Date

    Private Sub mFrmMCalender_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        'フォームが表示されたとき
        Me.mclMCalender1.Focus()

    End Sub
End Class
