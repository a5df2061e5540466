Imports System.Data.OracleClient

Namespace frmSYOHN_SELECT

    '選択結果
    Public Structure udtOutSYOHN
        Public lngCD As Long
        Public strNM As String
    End Structure

    '商品検索画面
    Public Class mFrmSYOHN_SELECT
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The caller must set CommDB before the form loads. subList_Load runs its query on
        ''' CommDB.mcnnMate, and that connection has to be open for ExecuteReader to work.
        ''' </summary>
        Public CommDB As clsCommDB.mclsCommDB
        Public mintInKaisya As Integer
        Public mintInTENPO As Integer
        ''' <summary>
        ''' The Load handler copies this setting to lvwList.MultiSelect, so the caller must set it
        ''' before Show or ShowDialog. Changing it later has no effect.
        ''' </summary>
        Public mblnMultiSelect As Boolean
        Public mbln初期表示 As Boolean           'True = 表示時に全商品を一覧
        Public mblnTaxMode As Boolean           'True = 税込売価(UKINS)
        ''' <summary>
        ''' A non-zero value restricts the query to the TENPO given by mintInTENPO. With 0, rows
        ''' from every store are read and each code is listed once.
        ''' </summary>
        Public mintSyohnTenpoLock As Integer     '0 = 全店共通の商品マスター

        '結果　mblnOutFlag = False はキャンセル
        Public mblnOutFlag As Boolean
        ''' <summary>
        ''' The array starts with one empty element. Its contents mean something only when
        ''' mblnOutFlag is True.
        ''' </summary>
        Public mudtOutSYOHN() As udtOutSYOHN = New udtOutSYOHN(0) {}

        Friend WithEvents pnlTop As Panel
        Friend WithEvents lblName As Label
        Friend WithEvents txtName As TextBox
        Friend WithEvents lvwList As ListView
        Friend WithEvents pnlButton As Panel
        Friend WithEvents btnCancel As Button

        Public Sub New()
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.pnlTop = New Panel
            Me.lblName = New Label
            Me.txtName = New TextBox
            Me.lvwList = New ListView
            Me.pnlButton = New Panel
            Me.btnCancel = New Button
            Me.SuspendLayout()
            '
            'lblName, txtName
            '
            Me.lblName.Location = New Point(8, 11)
            Me.lblName.Size = New Size(70, 20)
            Me.lblName.Text = "商品名"
            Me.txtName.Location = New Point(80, 8)
            Me.txtName.Size = New Size(300, 22)
            Me.txtName.TabIndex = 0
            Me.pnlTop.Dock = DockStyle.Top
            Me.pnlTop.Height = 38
            Me.pnlTop.Controls.Add(Me.lblName)
            Me.pnlTop.Controls.Add(Me.txtName)
            '
            'lvwList
            '
            Me.lvwList.Dock = DockStyle.Fill
            Me.lvwList.View = View.Details
            Me.lvwList.FullRowSelect = True
            Me.lvwList.GridLines = True
            Me.lvwList.HideSelection = False
            Me.lvwList.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Me.lvwList.Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Me.lvwList.Columns.Add("商品コード", 150, HorizontalAlignment.Right)
            Me.lvwList.Columns.Add("商品名", 330)
            Me.lvwList.Columns.Add("売価", 100, HorizontalAlignment.Right)
            Me.lvwList.TabIndex = 1
            '
            'btnCancel
            '
            Me.btnCancel.Location = New Point(444, 6)
            Me.btnCancel.Size = New Size(150, 28)
            Me.btnCancel.Text = "キャンセル(Esc)"
            Me.btnCancel.TabIndex = 2
            Me.pnlButton.Dock = DockStyle.Bottom
            Me.pnlButton.Height = 40
            Me.pnlButton.Controls.Add(Me.btnCancel)
            '
            'mFrmSYOHN_SELECT
            '
            Me.ClientSize = New Size(602, 460)
            Me.Controls.Add(Me.lvwList)
            Me.Controls.Add(Me.pnlTop)
            Me.Controls.Add(Me.pnlButton)
            Me.Font = New Font("MS UI Gothic", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ShowInTaskbar = False
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.Text = "商品検索　（商品名の一部を入力してEnter）"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' All of the caller's settings are read here, so they must be assigned before the form is
        ''' shown.
        ''' </summary>
        Private Sub mFrmSYOHN_SELECT_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            mblnOutFlag = False
            lvwList.MultiSelect = mblnMultiSelect
            lvwList.Columns(2).Text = If(mblnTaxMode, "売価(税込)", "売価")
            Me.ActiveControl = txtName

            If mbln初期表示 Then
                Call subList_Load()
            End If
        End Sub

        '商品一覧読込（商品名は部分一致）
        Private Sub subList_Load()
            ' Only the price column name is built into the SQL text. Company, store and name are
            ' passed as bind parameters.
            Dim strSQL As String = "select CD, NVL(NM,' ') as NM, NVL(" & If(mblnTaxMode, "UKINS", "UKIN") & ",0) as KIN" _
                                 & " from SYOHN where KAISYA = :KAISYA and DELDATE = 0"
            If mintSyohnTenpoLock <> 0 Then strSQL &= " and TENPO = :TENPO"
            If txtName.Text <> "" Then strSQL &= " and NM like :NM"
            ' Ordering by CD, then TENPO, puts rows with the same code next to each other, lowest
            ' store first. The loop keeps only the first of them. For example, rows (10, store 1),
            ' (10, store 2) and (11, store 1) give two items, and item 10 takes its name and price
            ' from store 1.
            strSQL &= " order by CD, TENPO"

            Dim cmd As New OracleCommand(strSQL, CommDB.mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintInKaisya)
            If mintSyohnTenpoLock <> 0 Then cmd.Parameters.AddWithValue("TENPO", mintInTENPO)
            ' The text is wrapped as %text%, so it matches anywhere in NM. Any % or _ the user
            ' types also acts as a LIKE wildcard.
            If txtName.Text <> "" Then cmd.Parameters.AddWithValue("NM", "%" & txtName.Text & "%")

            lvwList.BeginUpdate()
            lvwList.Items.Clear()
            ' The -1 start value makes the first row differ from the last code seen, unless its
            ' code is itself -1.
            Dim lngLastCD As Long = -1
            Using dr As OracleDataReader = cmd.ExecuteReader()
                While dr.Read()
                    Dim lngCD As Long = CLng(dr.Item("CD"))
                    '全店共通の時は店舗の若い行を１件だけ
                    If lngCD <> lngLastCD Then
                        Dim itm As New ListViewItem(lngCD.ToString)
                        itm.SubItems.Add(dr.Item("NM").ToString)
                        ' Whole-number display with thousands separators, for example 12345 shows
                        ' as "12,345".
                        itm.SubItems.Add(Format(CDec(dr.Item("KIN")), "#,##0"))
                        ' subSelect reads the code back from Tag, not from the displayed text.
                        itm.Tag = lngCD
                        lvwList.Items.Add(itm)
                        lngLastCD = lngCD
                    End If
                End While
            End Using
            lvwList.EndUpdate()

            ' Focus moves to the list so that the next Enter confirms the selection. When nothing
            ' matches, focus stays in txtName.
            If lvwList.Items.Count > 0 Then
                Me.ActiveControl = lvwList
                lvwList.Items(0).Selected = True
                lvwList.Items(0).Focused = True
                lvwList.EnsureVisible(0)
            End If
        End Sub

        '選択行で確定
        Private Sub subSelect()
            ' With nothing selected the form stays open and the previous results are left
            ' unchanged.
            If lvwList.SelectedItems.Count = 0 Then Exit Sub
            ReDim mudtOutSYOHN(lvwList.SelectedItems.Count - 1)
            For i As Integer = 0 To lvwList.SelectedItems.Count - 1
                mudtOutSYOHN(i).lngCD = CLng(lvwList.SelectedItems(i).Tag)
                mudtOutSYOHN(i).strNM = lvwList.SelectedItems(i).SubItems(1).Text
            Next
            mblnOutFlag = True
            Me.Close()
        End Sub

        ''' <summary>
        ''' KeyPreview is True, so the form sees keys before its controls. SuppressKeyPress stops
        ''' the focused control from handling Enter or Escape itself.
        ''' </summary>
        Private Sub mFrmSYOHN_SELECT_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    If Me.ActiveControl Is txtName Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                        Call subList_Load()
                    ElseIf Me.ActiveControl Is lvwList Then
                        e.Handled = True
                        e.SuppressKeyPress = True
                        Call subSelect()
                    End If
                Case Keys.Escape
                    e.Handled = True
                    e.SuppressKeyPress = True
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
