Imports System.Data.OracleClient

Namespace frmMASTER_GET

    'マスター検索画面（3 = 店舗、14 = 担当者）
    Public Class mfrmMASTER_GET
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The caller must set this connection and open it before showing the form, because the
        ''' list is queried inside OnVisibleChanged.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjCmn As clsCommDB.mclsCommDB

        '表示順　0 = コード順、それ以外 = 名称順
        Public intDispSort_03 As Integer
        ''' <summary>
        ''' Of these fields, subList_Load reads only intDispSort_03 and intDispSort_14.
        ''' </summary>
        Public intDispSort_07 As Integer
        Public intDispSort_06 As Integer
        Public intDispSort_05 As Integer
        Public intDispSort_08 As Integer
        Public intDispSort_09 As Integer
        Public intDispSort_14 As Integer
        Public intDispSort_22 As Integer
        Public intDispSort_23 As Integer
        Public intDispSort_1308 As Integer
        Public intDispSort_1306 As Integer
        Public intDispSort_1303 As Integer
        Public intDispSort_10 As Integer
        Public intDispSort_04 As Integer

        '抽出条件（コード範囲）
        Public mblnInCond1_Flag As Boolean
        ''' <summary>
        ''' Each condition whose flag is on adds a CD between From and To filter, and both can apply
        ''' together. For example, 1 to 100 and 50 to 200 list only codes 50 to 100.
        ''' </summary>
        Public mstrInCond1_Name As String = ""
        Public mlngInCond1_From As Long
        Public mlngInCond1_To As Long
        Public mblnInCond2_Flag As Boolean
        Public mstrInCond2_Name As String = ""
        Public mlngInCond2_From As Long
        Public mlngInCond2_To As Long

        ''' <summary>
        ''' Chooses the table: 3 reads TENPO and 14 reads TANTO. Any other value leaves the list
        ''' empty and the title generic.
        ''' </summary>
        Public mintInMaster As Integer
        Public mintInKaisya As Integer

        '結果　mblnOutFlag = False はキャンセル
        Public mblnOutFlag As Boolean
        ''' <summary>
        ''' Meaningful only when mblnOutFlag is True.
        ''' </summary>
        Public mlngOutCD As Long
        Public mstrOutNM As String = ""

        Friend WithEvents pnlCond As Panel
        Friend WithEvents lblCond1 As Label
        Friend WithEvents lblCond2 As Label
        Friend WithEvents lvwList As ListView
        Friend WithEvents pnlButton As Panel
        Friend WithEvents btnCancel As Button

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.pnlCond = New Panel
            Me.lblCond1 = New Label
            Me.lblCond2 = New Label
            Me.lvwList = New ListView
            Me.pnlButton = New Panel
            Me.btnCancel = New Button
            Me.SuspendLayout()
            '
            'lblCond1, lblCond2
            '
            Me.lblCond1.Location = New Point(8, 4)
            Me.lblCond1.Size = New Size(380, 20)
            Me.lblCond2.Location = New Point(8, 29)
            Me.lblCond2.Size = New Size(380, 20)
            Me.pnlCond.Dock = DockStyle.Top
            Me.pnlCond.Height = 28
            Me.pnlCond.Controls.Add(Me.lblCond1)
            Me.pnlCond.Controls.Add(Me.lblCond2)
            '
            'lvwList
            '
            Me.lvwList.Dock = DockStyle.Fill
            Me.lvwList.View = View.Details
            Me.lvwList.FullRowSelect = True
            Me.lvwList.GridLines = True
            Me.lvwList.HideSelection = False
            Me.lvwList.MultiSelect = False
            Me.lvwList.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Me.lvwList.Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Me.lvwList.Columns.Add("コード", 90, HorizontalAlignment.Right)
            Me.lvwList.Columns.Add("名称", 270)
            Me.lvwList.TabIndex = 0
            '
            'btnCancel
            '
            Me.btnCancel.Location = New Point(236, 6)
            Me.btnCancel.Size = New Size(150, 28)
            Me.btnCancel.Text = "キャンセル(Esc)"
            Me.btnCancel.TabIndex = 1
            Me.pnlButton.Dock = DockStyle.Bottom
            Me.pnlButton.Height = 40
            Me.pnlButton.Controls.Add(Me.btnCancel)
            '
            'mfrmMASTER_GET
            '
            Me.ClientSize = New Size(394, 440)
            Me.Controls.Add(Me.lvwList)
            Me.Controls.Add(Me.pnlCond)
            Me.Controls.Add(Me.pnlButton)
            Me.Font = New Font("MS UI Gothic", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Text = "マスター検索"
            Me.ResumeLayout(False)
        End Sub

        '表示の度に結果を戻し、一覧を読み直す（インスタンスは共用）
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Me.Visible = False Then Exit Sub

            ' Results are reset on every show. A close without a selection then returns
            ' mblnOutFlag False and no code left over from an earlier search.
            mblnOutFlag = False
            mlngOutCD = 0
            mstrOutNM = ""

            lblCond1.Text = mstrInCond1_Name & " " & mlngInCond1_From.ToString & " ～ " & mlngInCond1_To.ToString
            lblCond2.Text = mstrInCond2_Name & " " & mlngInCond2_From.ToString & " ～ " & mlngInCond2_To.ToString
            lblCond1.Visible = mblnInCond1_Flag
            lblCond2.Visible = mblnInCond2_Flag
            ' The panel appears only when at least one condition is on. Its height is 53 when the
            ' second label, at y 29, must fit, and 28 for the first label alone.
            pnlCond.Visible = mblnInCond1_Flag Or mblnInCond2_Flag
            pnlCond.Height = If(mblnInCond2_Flag, 53, 28)

            ' The list is rebuilt from the current field values on each show, so callers set the
            ' master, company and conditions before showing the form.
            Call subList_Load()

            Me.ActiveControl = lvwList
            ' The first row is preselected so Enter can confirm at once. With no rows, Enter does
            ' nothing, because subSelect finds no selection.
            If lvwList.Items.Count > 0 Then
                lvwList.Items(0).Selected = True
                lvwList.Items(0).Focused = True
                lvwList.EnsureVisible(0)
            End If
        End Sub

        '一覧読込
        Private Sub subList_Load()
            Dim strTable As String = ""
            Dim intSort As Integer = 0

            Select Case mintInMaster
                Case 3
                    strTable = "TENPO"
                    intSort = intDispSort_03
                    Me.Text = "店舗検索"
                Case 14
                    strTable = "TANTO"
                    intSort = intDispSort_14
                    Me.Text = "担当者検索"
                Case Else
                    Me.Text = "マスター検索"
            End Select

            ' BeginUpdate defers redrawing until EndUpdate, so the list is not repainted once per
            ' added row.
            lvwList.BeginUpdate()
            lvwList.Items.Clear()

            If strTable <> "" Then
                ' Only the table name is concatenated, and it is one of the two literals set
                ' above. The company and range values go through bind variables.
                Dim strSQL As String = "select CD, NVL(NM,' ') as NM from " & strTable & " where KAISYA = :KAISYA"
                If mblnInCond1_Flag Then strSQL &= " and CD between :FROM1 and :TO1"
                If mblnInCond2_Flag Then strSQL &= " and CD between :FROM2 and :TO2"
                If intSort = 0 Then
                    strSQL &= " order by CD"
                Else
                    ' Name order breaks ties by code, so rows with equal names keep a fixed order.
                    strSQL &= " order by NM, CD"
                End If

                Dim cmd As New OracleCommand(strSQL, mcnnMate)
                cmd.Parameters.AddWithValue("KAISYA", mintInKaisya)
                If mblnInCond1_Flag Then
                    cmd.Parameters.AddWithValue("FROM1", mlngInCond1_From)
                    cmd.Parameters.AddWithValue("TO1", mlngInCond1_To)
                End If
                If mblnInCond2_Flag Then
                    cmd.Parameters.AddWithValue("FROM2", mlngInCond2_From)
                    cmd.Parameters.AddWithValue("TO2", mlngInCond2_To)
                End If

                Using dr As OracleDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim itm As New ListViewItem(dr.Item("CD").ToString)
                        itm.SubItems.Add(dr.Item("NM").ToString)
                        ' The code is kept as a Long in Tag, so subSelect gets the number directly
                        ' instead of parsing the displayed text.
                        itm.Tag = CLng(dr.Item("CD"))
                        lvwList.Items.Add(itm)
                    End While
                End Using
            End If

            lvwList.EndUpdate()
        End Sub

        '選択行で確定
        Private Sub subSelect()
            ' With nothing selected the form stays open and the result fields keep their reset
            ' values.
            If lvwList.SelectedItems.Count = 0 Then Exit Sub
            mlngOutCD = CLng(lvwList.SelectedItems(0).Tag)
            mstrOutNM = lvwList.SelectedItems(0).SubItems(1).Text
            mblnOutFlag = True
            Me.Close()
        End Sub

        Private Sub mfrmMASTER_GET_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter confirms only while the list has focus. On another control the key is
                    ' left for that control to handle.
                    If Me.ActiveControl Is lvwList Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                        Call subSelect()
                    End If
                Case Keys.Escape
                    e.Handled = True
                    e.SuppressKeyPress = True
                    ' Escape cancels from any control, because KeyPreview routes the key to the
                    ' form first.
                    mblnOutFlag = False
                    Me.Close()
            End Select
        End Sub

        Private Sub lvwList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvwList.DoubleClick
            Call subSelect()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
            mblnOutFlag = False
            Me.Close()
        End Sub

    End Class

End Namespace
