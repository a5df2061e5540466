' Drives a form that prints label tags. On load and first show it sets up the shared database
' object, the printer and layout lists, the store names and the staff member, and on close it
' writes settings back. Buttons and their F-key twins switch the form between modes by showing and
' hiding buttons. The start mode offers CSV import and tag issue, tag issue opens the search
' conditions, and confirming the search fills the detail grid and shows preview and print. Grid
' rows come either from a chosen CSV file or from an Oracle query built from the search fields,
' which runs first as a count and then in full into the shared print table.
Imports System.Data.OracleClient
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.BaseGrid
Imports System.io
Imports GrapeCity.Win.ElTabelle
Partial Public Class frmOT0310
    Inherits System.Windows.Forms.Form

    Private mblnFromSelectWindow As Boolean = False   'NG1102

#Region " form sub "
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Public Sub New(ByVal strArg As String)
        Me.New()

    End Sub

    ''' <summary>
    ''' Stores the caller's shared database object in gobjCommDB, so Load uses it and does not
    ''' create its own.
    ''' </summary>
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        Me.New()
        '画面起動時共通インスタンス
        gobjCommDB = objCommDB

    End Sub
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB, ByVal strArg As String)
        Me.New()
        '画面起動時共通インスタンス
        gobjCommDB = objCommDB

    End Sub

    '<summary>
    'フォームロード時処理
    '</summary>
    Private Sub frmOT0310_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        gstrVER = "Ver " & Me.ProductVersion

        ' IndexOf must be above 0, so a match at the very first character of the OS name does not
        ' count; when any of the three substrings is found later in the name, both combo boxes get
        ' the Popup flat style.
        If My.Computer.Info.OSFullName.IndexOf("Vista") > 0 Or
            My.Computer.Info.OSFullName.IndexOf("2008") > 0 Or
            My.Computer.Info.OSFullName.IndexOf("7") > 0 Then
            cboPrinter.FlatStyle = FlatStyle.Popup
            cboLayout.FlatStyle = FlatStyle.Popup
        End If

        ' A new shared database object is made only when no constructor supplied one.
        If gobjCommDB Is Nothing Then gobjCommDB = New clsCommDB.mclsCommDB
        ' The connection state at startup is kept so that FormClosed closes the connection only if
        ' it was closed when the form loaded.
        mIniCnnState = gobjCommDB.mcnnMate.State
        ' If startup processing fails, End stops the whole application, not just this form.
        If fncStartMain() = False Then End

        ' The label folder under the startup path is created if missing, because both the layout
        ' list and the CSV file dialog start there.
        Dim strLabelPath As String = Application.StartupPath & C_DIR_LABEL
        If My.Computer.FileSystem.DirectoryExists(strLabelPath) = False Then
            My.Computer.FileSystem.CreateDirectory(strLabelPath)

        End If

        'ヘッダー部
        Call subInit_HeadPanel()
        Call Init_FuncPanel()


        Call subSet_MrsPropaty()

        Call sub画面初期化(False)

    End Sub

    Private Sub frmOT0310_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim strLabelPath As String = Application.StartupPath & C_DIR_LABEL

        ' The header panel is drawn before the slow database setup, so the wait message below has
        ' a frame around it.
        Call CntHP.mcntHP_Disp()

        lblMessage.Text = " 初期情報を取得中・・・  しばらくお待ち下さい"
        Me.Refresh()

        ' fncInitDB returns an error text, and an empty string means success; any other text is
        ' shown and the application ends.
        Dim strErr As String = fncInitDB()
        If strErr <> "" Then
            MessageBox.Show(strErr, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        SetPrinterDrivers("SATO", cboPrinter)    'プリンタドライバ名をコンボボックスに設定する
        SetLayoutFiles(strLabelPath, cboLayout)  'レイアウトファイル名をコンボボックスに設定する

        subMF_Index_Get_Tenpo(cboTenpo)
        ' Store name and address are looked up by the number in txtTenpo, which sub画面初期化 filled
        ' from gintIni店舗.
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
        lblAddr.Text = fncGetNM_MyTable(gdtbTENPOaddr, fncCheck_CInt(txtTenpo.Text))

        Call subTANTO_Get(False)
        ' Slot 8 of the header panel holds the staff code; it is set here from the saved setting
        ' so the next check has a value to validate.
        CntHP.mcntHP_NAME(8) = glngIni担当者.ToString

        ' The loop repeats the staff check until slot 8 holds a positive code, so the form cannot
        ' move on without a staff member.
        While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        End While

        CntHP.mcntHP_Disp()

        ' The screen is reset again after the lookups, so the default field values and button mode
        ' apply before the user starts.
        Call sub画面初期化(False)

        Me.ActiveControl = cboPrinter

        lblMessage.Text = "プリンターを選択して下さい"
        lblMessage.Refresh()

    End Sub

    Private Sub frmOT0310_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Staff code, level (formatted with no decimals) and the last CSV path go into the XML
        ' settings before the shared shutdown routine runs.
        gobjCommDB.Xml初期設定.Xml担当者 = glngIni担当者.ToString
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast            'NG1025 NEW
        gobjCommDB.psb共通終了()

        ' Closes the connection only if it was closed at startup, so a connection the caller
        ' opened is left as it was.
        If mIniCnnState = ConnectionState.Closed Then
            gobjCommDB.mcnnMate.Close()
        End If

        Dim strIniFile As String = My.Application.Info.DirectoryPath & C_FILE_MyXML
        ' The window size goes to the form's own XML file when it exists, and otherwise to the
        ' application settings.
        If My.Computer.FileSystem.FileExists(strIniFile) = True Then
            Call fncSaveMyIni(strIniFile)
        Else
            My.Settings.YOKO = gdecYoko
            My.Settings.TATE = gdecTate
        End If


    End Sub

#End Region

#Region " 画面初期化 "
    ''' <summary>
    ''' Returns the form to its start mode. F1, F3, F4, F5 and F6 are shown, and preview, print,
    ''' cancel and confirm are hidden. Default field values are refilled, the grid is emptied and
    ''' the search conditions are locked. blnKeyInit is not read here.
    ''' </summary>
    Private Sub sub画面初期化(blnKeyInit As Boolean)

        With Me
            .btn01.Visible = True
            .btn02.Visible = False
            .btn03.Visible = True
            .btn04.Visible = True
            .btn05.Visible = True
            .btn06.Visible = True
            .btn07.Visible = False
            .btn09.Visible = False
            .btn11.Visible = False
            .btn12.Visible = False

            .lbl01.Visible = True
            .lbl02.Visible = False
            .lbl03.Visible = True
            .lbl04.Visible = True
            .lbl05.Visible = True
            .lbl06.Visible = True
            .lbl07.Visible = False
            .lbl09.Visible = False
            .lbl11.Visible = False
            .lbl12.Visible = False

        End With

        With Me
            .txtTenpo.Text = gintIni店舗.ToString
            .txtMaisuu.Text = "1"
            .txtSEIZOU.Text = Today.ToString("yyyy/MM/dd")
            ' The defaults 0 to 99999999 and 0 to 9 match the values that fncMakePrintSQL treats
            ' as no filter for the slip and temperature ranges.
            .txtSDateFrom.Text = "0"
            .txtSDateTo.Text = "9999/99/99"
            .txtDenpFrom.Text = "0"
            .txtDenpTo.Text = "99999999"
            .txtOndoFrom.Text = "0"
            .txtOndoTo.Text = "9"

            .lbl選択件数.Text = "0"
            .lbl抽出件数.Text = "0"

        End With

        With Me.mrsMEISAI

            ' Setting MaxMRows to 0 and then 1, with DoEvents between, clears every row and leaves
            ' a single empty row whose header is marked "*".
            .MaxMRows = 0
            System.Windows.Forms.Application.DoEvents()
            .MaxMRows = 1

            .RowHeaders(0, 0, 0).Caption = "*"

        End With
        Me.lblTitle件数.Text = "入力件数："

        Me.grp検索条件.Enabled = False
        Me.txtTenpo.Enabled = True
        Me.cboTenpo.Enabled = True

    End Sub
#End Region


#Region " キーイベント "

    Private Sub frmOT0310_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim e1 As EventArgs = Nothing

        ' Each function key acts only when its button is visible, so the keyboard follows the same
        ' modes as the buttons.
        Select Case e.KeyCode

            ' Up moves focus to the previous control except on the grid and the printer combo,
            ' where the arrow keys keep their own use inside the control.
            Case Keys.Up
                '↑キー

                If Me.ActiveControl Is mrsMEISAI Or Me.ActiveControl Is cboPrinter Then
                    '処理無し
                Else
                    'フォーカス  は、自動で次項目へ
                    mblnFlgUpKey = True             'NEW1104?
                    Me.SelectNextControl(Me.ActiveControl,
                        False, True, True, True)
                End If

                mblnFlgUpKey = False

            ' Down also leaves the layout combo alone, so its list can be scrolled with the arrow
            ' key.
            Case Keys.Down
                '↓キー
                If Me.ActiveControl Is mrsMEISAI Or Me.ActiveControl Is cboLayout Or Me.ActiveControl Is cboPrinter Then
                    '処理無し
                Else
                    'フォーカス  は、自動で次項目へ
                    Me.SelectNextControl(Me.ActiveControl,
                            True, True, True, True)
                End If

            Case Keys.F1

                If Me.btn01.Visible = True Then
                    Call btn01_Click(sender, e1)    ' 終了
                End If

            Case Keys.F3

                If Me.btn03.Visible = True Then
                    Call btn03_Click(sender, e1)    'クリア
                End If

            Case Keys.F4

                If Me.btn04.Visible = True Then
                    ' F4 calls the layout utility directly, the same call btn04 makes.
                    Call CallLayoutUtilty()
                End If

            Case Keys.F5

                If Me.btn05.Visible = True Then
                    Call btn05_Click(sender, e1)    'ＣＳＶ取込
                End If

            Case Keys.F6

                If Me.btn06.Visible = True Then
                    Call btn06_Click(sender, e1)    'TAG発行
                End If

            Case Keys.F7

                If Me.btn07.Visible = True Then
                    Call btn07_Click(sender, e1)    '取消
                End If

            Case Keys.F9

                If Me.btn09.Visible = True Then
                    ' F9 shows the same confirmation dialog as the preview button.
                    Call btn09_Click(sender, e1)    'プレビュー
                End If

            Case Keys.F11

                If Me.btn11.Visible = True Then
                    Call btn11_Click(sender, e1)    '確定
                End If

            Case Keys.F12

                If Me.btn12.Visible = True Then
                    Call PrintExecute(False)        '印刷
                End If

        End Select

    End Sub

#End Region

#Region " ボタン イベント "

    Private Sub btn01_Click(sender As System.Object, e As System.EventArgs) Handles btn01.Click
        Me.Close()
    End Sub

    Private Sub btn03_Click(sender As System.Object, e As System.EventArgs) Handles btn03.Click
        'クリア　F3

        Call sub画面初期化(False)
        ' The cancel flag is raised along with the reset; the code shown here never clears it.
        mblnFlgCancel = True

        lblMessage.Text = ""
        lblMessage.Refresh()
        ' The progress bar is rewound to 0 out of 100 so the next run starts from empty.
        Me.ProgressBar1.Maximum = 100
        Me.ProgressBar1.Value = 0

        Me.ActiveControl = txtSDateFrom

    End Sub

    Private Sub btn04_Click(sender As System.Object, e As System.EventArgs) Handles btn04.Click
        Call CallLayoutUtilty()
    End Sub

    Private Sub btn05_Click(sender As System.Object, e As System.EventArgs) Handles btn05.Click
        'ＣＳＶ取込　F5

        With OpenFileDialog1
            .InitialDirectory = Application.StartupPath & C_DIR_LABEL
            ' The first filter entry accepts both .csv and .txt files in one choice.
            .Filter = _
                "txt files (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"
            .FileName = ""
            .Title = "ＣＳＶファイルの選択"
            .RestoreDirectory = True
        End With

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ' The grid is cleared before the file is read, so when the CSV content is rejected it
            ' holds only the rows read before the rejected line.
            With Me.mrsMEISAI
                .MaxMRows = 0
                System.Windows.Forms.Application.DoEvents()
                .MaxMRows = 1
                .RowHeaders(0, 0, 0).Caption = "*"

            End With

            If Not GetCsvData(OpenFileDialog1.FileName) Then
                Dim strErr As String = "ファイルの内容が不正です。" _
                        & " 処理を中止します。"
                MessageBox.Show(strErr, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' As after a typed row or an extract, the rows read can be printed at once.
                btn09.Visible = True
                btn12.Visible = True
                lbl09.Visible = True
                lbl12.Visible = True
                ' The count is one less than MaxMRows because the last grid row is not counted;
                ' for example, MaxMRows of 4 shows "3". Selected and extracted counts start equal.
                lbl抽出件数.Text = (Me.mrsMEISAI.MaxMRows - 1).ToString("#,##0")
                lbl選択件数.Text = lbl抽出件数.Text

            End If

        End If

    End Sub

    ''' <summary>
    ''' Tag issue mode unlocks the search conditions and shows confirm (F11) and cancel (F7). The
    ''' counter caption switches from input count to extract count.
    ''' </summary>
    Private Sub btn06_Click(sender As System.Object, e As System.EventArgs) Handles btn06.Click
        'TAG発行　　F6

        Me.grp検索条件.Enabled = True           '検索条件入力可

        Me.btn11.Visible = True
        Me.lbl11.Visible = True

        Me.btn07.Visible = True
        Me.lbl07.Visible = True

        Me.lblTitle件数.Text = "抽出件数："

        Me.ActiveControl = txtSDateFrom

    End Sub

    ''' <summary>
    ''' Locks the search conditions again and hides confirm; the other buttons stay as they are.
    ''' </summary>
    Private Sub btn07_Click(sender As System.Object, e As System.EventArgs) Handles btn07.Click
        Me.grp検索条件.Enabled = False          '検索条件入力不可

        Me.btn11.Visible = False
        Me.lbl11.Visible = False

        Me.ActiveControl = txtTenpo

    End Sub

    ''' <summary>
    ''' The confirmation dialog is skipped when its "do not show" box is ticked; otherwise preview
    ''' runs only on OK. PrintExecute gets True on this path and False from print.
    ''' </summary>
    Private Sub btn09_Click(sender As System.Object, e As System.EventArgs) Handles btn09.Click
        'プレビュー　F9

        If frmDialogMsg.chkNoDisp.Checked _
                            OrElse frmDialogMsg.ShowDialog() = DialogResult.OK Then
            Call PrintExecute(True)
        End If

    End Sub

    ''' <summary>
    ''' The wait cursor covers the count query, the optional prompt and the full query, and is reset
    ''' on both outcomes.
    ''' </summary>
    Private Sub btn11_Click(sender As System.Object, e As System.EventArgs) Handles btn11.Click

        'TAG発行確定
        Me.Cursor = Cursors.WaitCursor

        ' On success the form leaves tag issue mode: issue and cancel are hidden, preview and
        ' print are shown, and focus goes to the grid. On failure focus returns to the first
        ' search field.
        If fncFindDispTag() Then

            Me.btn06.Visible = False
            Me.btn07.Visible = False
            Me.btn12.Visible = True
            Me.btn09.Visible = True

            Me.lbl06.Visible = False
            Me.lbl07.Visible = False
            Me.lbl12.Visible = True
            Me.lbl09.Visible = True

            With Me.mrsMEISAI
                .Focus()
            End With

        Else
            lblMessage.Text = ""
            lblMessage.Refresh()

            Me.ActiveControl = txtSDateFrom

        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btn12_Click(sender As System.Object, e As System.EventArgs) Handles btn12.Click
        '印刷　F12

        Call PrintExecute(False)

    End Sub


#End Region

#Region " ローカル関数 "

    '担当者取得
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)

        ' mblnERR_On is set first, and only subTANTO_OK clears it, so it stays true after an
        ' unknown code, a wrong password or a cancelled entry.
        mblnERR_On = True

        If mblnChk_Cancel = False Then

            ' The code to check is read from slot 8 of the header panel.
            Dim lngTANTO As Long =
                    CLng(CntHP.mcntHP_NAME(8))

            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO
            ' With blnCheck false a registered code is accepted at once; with blnCheck true a
            ' password of 0 counts as not set and is accepted too.
            Dim blnOK As Boolean = gobjTanto.fncTANTO_Check

            If blnOK = True Then
                If blnCheck = False Then
                    subTANTO_OK(lngTANTO)
                Else
                    'パスワード確認
                    If gobjTanto.mintPassWord = 0 Then
                        '未設定
                        subTANTO_OK(lngTANTO)
                    Else
                        gobjPassWord.ShowDialog()
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            Call subTANTO_OK(lngTANTO)
                        Else
                            Dim strMSG As String = "パスワードが違います。担当者入力できません"
                            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            mblnERR_On = True
                            ' After a failed password or an unknown code, fnc検索ByMasterGet is
                            ' called with -14 and no extra argument.
                            Call fnc検索ByMasterGet(-14, Nothing)
                        End If

                    End If
                End If
            Else
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call fnc検索ByMasterGet(-14, Nothing)
            End If
        Else
            '''・・・・入力キャンセル
        End If

        Call CntHP.mcntHP_Disp()
        ' The cancel flag is cleared at the end, so a cancel affects only one call.
        mblnChk_Cancel = False    ' 入力キャンセルフラグOFF

    End Sub

    '担当者ＯＫ
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        ' The code is shown padded to five digits; for example, 42 becomes "00042".
        CntHP.mcntHP_NAME(8) = Format(lngTANTO, "00000")
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name

        ' The accepted code and level are copied to the globals that FormClosed saves.
        glngIni担当者 = lngTANTO        ' ＤＢ用に時々再設定が必要
        gintIni担当Level = gobjTanto.mintLevel

        mblnERR_On = False

    End Sub

#End Region

#Region " 明細データ取得、表示 "

    'TAG発行データ取得、表示
    Private Function fncFindDispTag() As Boolean
        ' Runs the search twice: a count query first, then the full query into the shared print
        ' table.
        Dim strSQL As String

        strSQL = fncMakePrintSQL(True)


        Dim strErr As String = ""

        Dim dtb As New DataTable
        Dim intCnt As Integer = 0

        lblMessage.Text = " 入荷データを抽出中・・・"
        lblMessage.Refresh()

        Call fncGet_DataTable(strSQL, dtb)

        ' An empty result table leaves the count at 0, which is handled the same as no matching
        ' data.
        If dtb.Rows.Count > 0 Then
            intCnt = CInt(dtb.Rows(0).Item(0))
        End If

        If intCnt = 0 Then
            strErr = "該当のデータはありません。"
            MessageBox.Show(strErr, "確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return False

        ElseIf intCnt > 500 Then
            strErr = "抽出件数は " & intCnt.ToString & "件です。" & vbNewLine _
                    & "抽出時間が長くなる可能性がありますが、処理を継続しますか？"
            If MessageBox.Show(strErr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End If

        strSQL = fncMakePrintSQL(False)

        Me.ProgressBar1.Maximum = 100
        Me.ProgressBar1.Value = 0

        ' gdtbPrint is created once and then reused by later searches and by printing.
        If gdtbPrint Is Nothing Then
            gdtbPrint = New DataTable("TablePrint")
        End If

        ' Counts and grid are updated only when the full query succeeds; the result of the fetch
        ' becomes the return value.
        If fncGet_DataTable(strSQL, gdtbPrint) Then
            lbl抽出件数.Text = (gdtbPrint.Rows.Count).ToString("#,##0")
            lbl選択件数.Text = lbl抽出件数.Text

            Call Disp_MrsGrid(gdtbPrint)

            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Builds the search SQL from the search fields. Each bound is passed through fncCheck_CInt and
    ''' written back as a number, so only numeric text goes into the statement.
    ''' </summary>
    Private Function fncMakePrintSQL(ByVal blnCount As Boolean) As String

        Dim strSQL As String = ""
        Dim strSDateFrom, strSDateTo As String
        Dim strDENPFrom, strDENPTo As String
        Dim strONDOFrom, strONDOTo As String

        Dim intWork As Integer

        intWork = fncCheck_CInt(txtSDateFrom.Text)
        strSDateFrom = intWork.ToString
        intWork = fncCheck_CInt(txtSDateTo.Text)
        strSDateTo = intWork.ToString

        intWork = fncCheck_CInt(txtDenpFrom.Text)
        strDENPFrom = intWork.ToString
        intWork = fncCheck_CInt(txtDenpTo.Text)
        strDENPTo = intWork.ToString

        intWork = fncCheck_CInt(txtOndoFrom.Text)
        strONDOFrom = intWork.ToString
        intWork = fncCheck_CInt(txtOndoTo.Text)
        strONDOTo = intWork.ToString

        strSQL = strSQL & " select "
        ' NVL replaces missing values with 0, a blank or "-", so rows without label data still
        ' fill every column.
        strSQL = strSQL & "   NVL(C.S_DATE , 0 ) as S_DATE  "
        strSQL = strSQL & "  ,NVL(C.JAN    , 0 ) as JAN     "
        strSQL = strSQL & "  ,NVL(C.GYO    , 0 ) as GYO     "
        strSQL = strSQL & "  ,NVL(B.NM     ,'-') as NM "
        strSQL = strSQL & "  ,NVL(A.NM     ,' ') as SYOHN_NM "
        strSQL = strSQL & "  ,NVL(B.TANI   ,' ') as TANI   "
        strSQL = strSQL & "  ,NVL(B.ARERUGI,' ') as YOURYOU"
        strSQL = strSQL & "  ,NVL(B.SKIGEN , 0 ) as SKIGEN"
        strSQL = strSQL & "  ,NVL(A.UKIN   , 0 ) as UKIN   "
        strSQL = strSQL & "  ,NVL(A.UKINS  , 0 ) as UKINS  "
        strSQL = strSQL & "  ,NVL(C.KOSU   , 0 ) as MAISUU "
        strSQL = strSQL & "  ,NVL(B.HOZON  ,' ') as HOZON  "
        strSQL = strSQL & "  ,NVL(B.ZAIRYO ,' ') as ZAIRYO "
        strSQL = strSQL & "  ,NVL(B.MAEKANETU,' ') as MAEKANETU"
        strSQL = strSQL & "  ,NVL(B.CYOURI ,' ') as CYOURI "
        strSQL = strSQL & "  ,NVL(B.OTHER  ,' ') as OTHER  "

        If blnCount Then
            ' With blnCount the whole column list built above is thrown away and the query only
            ' counts rows, so both calls share the same FROM and WHERE text; only the full query
            ' is ordered.
            strSQL = " select count(*)"
        End If

        strSQL = strSQL & " from SYOHN A, LBDATA B, SITZM C"

        strSQL = strSQL & " where "
        ' The company always comes from gintIni会社, whatever store is on screen.
        strSQL = strSQL & "      C.KAISYA  = " & gintIni会社
        strSQL = strSQL & "  and C.DELDATE = 0"

        ' A range filter is added only when a bound differs from its no-filter default: 0 to
        ' 99999999 for the date and the slip, 0 to 9 for temperature.
        If strSDateFrom <> "0" _
                OrElse strSDateTo <> "99999999" Then
            strSQL = strSQL & "  and C.S_DATE between  " & strSDateFrom & " and " & strSDateTo
        End If

        If strDENPFrom <> "0" _
                OrElse strDENPTo <> "99999999" Then
            strSQL = strSQL & "  and C.DENP between  " & strDENPFrom & " and " & strDENPTo
        End If

        If strONDOFrom <> "0" _
                OrElse strONDOTo <> "9" Then
            ' A missing temperature is treated as 0, so those rows pass any range that includes 0.
            strSQL = strSQL & "  and NVL(B.ONDO, 0 ) between  " & strONDOFrom & " and " & strONDOTo
        End If

        ' SITZM is inner-joined to SYOHN on company, JAN against CD, and store, so only rows with
        ' a matching product record are returned.
        strSQL = strSQL & "  and C.KAISYA = A.KAISYA"
        strSQL = strSQL & "  and C.JAN    = A.CD"
        strSQL = strSQL & "  and C.TENPO  = A.TENPO"

        ' The (+) marks make LBDATA an Oracle outer join on company and JAN, so rows without label
        ' data are kept with the NVL defaults.
        strSQL = strSQL & "  and C.KAISYA = B.KAISYA(+)"
        strSQL = strSQL & "  and C.JAN    = B.JAN(+)"

        If blnCount = False Then
            ' The full query is ordered by S_DATE and then GYO, the order the grid shows them in.
            strSQL = strSQL & " order by S_DATE, GYO "
        End If


        Return strSQL

    End Function


#End Region
End Class
