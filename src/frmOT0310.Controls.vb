' Drives a label-printing form: it runs master lookups through a shared selection dialog, checks
' the printer and layout before printing, and imports CSV rows into the detail grid mrsMEISAI. It
' also stores print-offset correction values in an XML file and sets up the header and function
' panels. Lookups fill fields on gFrmMs_Get, show it modally, then read its output fields back.
' fncReadMyIni and fncSaveMyIni share the offsets through gdecYoko and gdecTate. In the grid, the
' last row has the header "*" and is the manual-entry row. Clicking a row header toggles that
' row's delete flag and keeps the selected-count label in step.
Imports System.IO

Imports GrapeCity.Win.ElTabelle
Imports GrapeCity.Win.ElTabelle.Editors

Partial Public Class frmOT0310
    Inherits System.Windows.Forms.Form

#Region "検索処理関連"
    '----------------------------------------------------------------------
    '　　機能：DBからMASTER_GET 検索画面を処理する
    '----------------------------------------------------------------------
    Private Function fnc検索ByMasterGet(ByVal intMaster As Integer _
                                    , Optional ByVal lblNM As Label = Nothing) As Long
        ' Starts at -1 and changes only when the dialog reports a selection, so callers such as
        ' the txtTenpo handlers read -1 as a cancelled lookup.
        fnc検索ByMasterGet = -1

        ' gFrmMs_Get is one shared dialog, so both condition slots are cleared first; otherwise a
        ' range left from an earlier lookup would carry over to this one.
        With gFrmMs_Get
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0

            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            ' A negative master number opens the same list as its absolute value, but intMaster
            ' keeps the sign for the post-selection Select below. For example, -14 shows master 14
            ' and then writes the chosen code into the header panel.
            If intMaster < 0 Then
                .mintInMaster = intMaster * -1
            Else
                .mintInMaster = intMaster
            End If
            .mintInKaisya = gintIni会社

            ' Only masters 3, 5, 8 and 31 get an extra range condition, each with its own label
            ' and bounds; for example, master 3 limits the range to 0..999.
            Select Case .mintInMaster
                Case 3
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "店舗:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 999

                Case 5
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "部門:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999

                Case 8
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "ブランド:"
                    .mlngInCond1_From = 1
                    .mlngInCond1_To = 999999

                Case 31
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "仕入事業部:"
                    .mlngInCond1_From = 1
                    .mlngInCond1_To = 999999

                Case Else

            End Select

            ' The dialog is 500 high with one condition and 525 with two. This method never turns
            ' on condition 2, so its calls stop at 500.
            If .mblnInCond1_Flag = True Then
                .Height = 500
                If .mblnInCond2_Flag = True Then
                    .Height = 525
                End If
            End If
        End With

        ' The flag is raised only while the modal dialog is open and cleared as soon as it closes.
        mblnChk_Cancel = True
        gFrmMs_Get.ShowDialog()
        mblnChk_Cancel = False

        With gFrmMs_Get
            If .mblnOutFlag = True Then
                ' This branches on the signed intMaster, not on mintInMaster. For -14 the code
                ' goes into header slot 8, which subInit_HeadPanel fills with the staff value, and
                ' subTANTO_Get is called. For 5 focus stays put, and every other master advances
                ' focus to the next control.
                Select Case intMaster
                    Case -14
                        CntHP.mcntHP_NAME(8) = .mlngOutCD.ToString
                        Call subTANTO_Get(True)

                    Case 5

                    Case Else
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End Select
                ' Returns the selected code. When a label is given, it also gets the selected name
                ' with trailing spaces removed.
                fnc検索ByMasterGet = .mlngOutCD
                If Not lblNM Is Nothing Then
                    lblNM.Text = .mstrOutNM.TrimEnd
                End If
            End If
        End With
    End Function

#End Region

    ''' <summary>
    ''' Checks run in a fixed order: a layout must be selected, then a printer, and each failure
    ''' shows a message and returns False. Manual mode returns right after these two checks.
    ''' Otherwise the user confirms only when gblnIni実行chk is set and this is not a test print.
    ''' </summary>
    Public Function CheckPrint(ByVal blnManual As Boolean, Optional ByVal blnTestPrint As Boolean = False) As Boolean
        Dim strErrMsg As String
        Dim strMsg As String
        strErrMsg = ""
        Dim msgRes As DialogResult

        If cboLayout.SelectedIndex < 0 Then
            strErrMsg = "レイアウトファイルが在りません、レイアウトを準備して下さい。"
            MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If cboPrinter.SelectedIndex < 0 Then
            strErrMsg = "プリンターが在りません、プリンタドライバーを確認して下さい。"
            MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If blnManual = True Then
            Return True
        End If

        If gblnIni実行chk = True _
            And blnTestPrint = False Then
            '＜PG注意！＞ 条件により、確認メッセージを表示する事で、処理継続する
            strMsg = "印刷を実行します。よろしいですか？　"
            msgRes = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msgRes = DialogResult.No Then
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Opens the print-position dialog modally; the caller waits until it closes.
    ''' </summary>
    Private Sub CallLayoutUtilty()

        frmPrintPosition.ShowDialog()

    End Sub

    ''' <summary>
    ''' Each CSV line is read with the system default encoding. Column 0 is the quantity, column 1
    ''' the JAN code and column 2 the sheet count. Returns False if a line fails validation or
    ''' throws; rows already written to the grid stay there.
    ''' </summary>
    Private Function GetCsvData(ByVal strFileName As String) As Boolean
        GetCsvData = True
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName, System.Text.Encoding.Default)
            Dim currentRow As String()
            ' フィールドが文字で区切られているとする
            MyReader.SetDelimiters(",")

            Dim strDatas As String

            Dim intCnt As Integer = 0
            Dim strJan As String = ""
            Dim strSuuryou As String
            Dim strMaisuu As String = ""
            strSuuryou = ""
            strDatas = ""

            ' intCnt is the grid row being filled. Each accepted line adds one row, so a blank
            ' input row marked "*" always stays last.
            Do While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()

                    ' Val keeps only a leading number, so "abc" becomes "0" and "0049" becomes
                    ' "49". A line with fewer than three fields throws IndexOutOfRange, which the
                    ' Catch below turns into a False result.
                    strJan = Val(currentRow(1)).ToString
                    strSuuryou = Val(currentRow(0)).ToString
                    strMaisuu = Val(currentRow(2)).ToString

                    ' fncCell_JAN returns "" when the code is accepted, C_NM_NG when it is
                    ' accepted but the name is marked NG, and any other text is an error message
                    ' that stops the import.
                    strDatas = fncCell_JAN(intCnt, strJan, strSuuryou)

                    If strDatas = "" Then   'OK
                    ElseIf strDatas = C_NM_NG Then   'OK
                        mrsMEISAI(intCnt, "NM").Value = C_NM_NG
                    Else
                        MessageBox.Show(strDatas & " 処理を中止します", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GetCsvData = False
                        Exit Do
                    End If

                    ' Only JAN and sheet count are written here; the quantity is passed to
                    ' fncCell_JAN and not stored by this method. Writing starts at row 0, so rows
                    ' already in the grid are overwritten.
                    mrsMEISAI(intCnt, "JAN").Value = strJan
                    mrsMEISAI(intCnt, "MAISUU").Value = strMaisuu

                    ' Row headers are 1-based; intCnt 0 gets the caption "1". This also replaces
                    ' the "*" caption that row carried as the previous last row.
                    mrsMEISAI.RowHeaders(intCnt, 0, 0).Caption = (intCnt + 1).ToString

                    mrsMEISAI.MaxMRows += 1
                    mrsMEISAI.RowHeaders(mrsMEISAI.MaxMRows - 1, 0, 0).Caption = "*"
                    intCnt += 1

                Catch ex As Exception
                    ' Any exception, including a short line or an unreadable file, ends the loop
                    ' with False and shows no message.
                    GetCsvData = False
                    Exit Do
                End Try

            Loop

        End Using

    End Function

#Region "環境設定（補正値）を保持する"
    '////------------------------------------
    '////保持
    '////------------------------------------

    '----------------------------------------------------------------------
    '　　機能：補正値をXMLファイルから読み込む
    '----------------------------------------------------------------------
    Private Function fncReadMyIni(ByVal strFileName As String) As Integer

        ' Returns 0 on success and -1 if deserialization fails. The file is read as Shift_JIS.
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(HoseiIni))

        Dim sReader As System.IO.StreamReader
        Dim MyEncoding As System.Text.Encoding
        MyEncoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        fncReadMyIni = 0

        ' The reader is opened outside the Try, so a missing or locked file throws to the caller
        ' instead of returning -1; subInit_HeadPanel checks FileExists before calling.
        sReader = New System.IO.StreamReader( _
                    strFileName, _
                    MyEncoding)

        Try
            'XmlSerializerオブジェクトをデシリアライズする
            Dim targetIni As HoseiIni = DirectCast(serializer.Deserialize(sReader), HoseiIni)

            ' Val turns unparsable text into 0. These shared values are the same ones fncSaveMyIni
            ' writes back.
            gdecYoko = Val(targetIni.XmlYOKO)
            gdecTate = Val(targetIni.XmlTATE)

        Catch ex As Exception
            fncReadMyIni = -1
        Finally
            sReader.Close()
        End Try

    End Function

    '----------------------------------------------------------------------
    '　　機能：補正値をXMLファイルに保存する
    '----------------------------------------------------------------------
    Private Function fncSaveMyIni(ByVal strFileName As String) As Integer

        ' Overwrites the file (append is False) with a title and both offsets as strings. Returns
        ' 0 on success or -1 if serialization throws, and the writer is closed in Finally either
        ' way.
        Dim MyIni As HoseiIni             '補正値
        Dim sWriter As New System.IO.StreamWriter( _
                                strFileName, _
                                False, _
                                System.Text.Encoding.Default)

        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(HoseiIni))

        fncSaveMyIni = 0
        Try

            With MyIni
                .XmlTitle = "ラベル印刷の印字位置の補正値"
                .XmlYOKO = gdecYoko.ToString
                .XmlTATE = gdecTate.ToString
            End With

            serializer.Serialize(sWriter, MyIni)

        Catch ex As Exception
            fncSaveMyIni = -1
        Finally
            sWriter.Close()
        End Try

    End Function
#End Region

#Region "FormLoad直後とFormClsing用"

    '----------------------------------------------------------------------
    '　　機能：Initパネル部品の設定処理
    '----------------------------------------------------------------------
    Private Sub subInit_HeadPanel()

        ' Header slots 0 to 8 hold the title, name, version and label/value pairs for store,
        ' terminal and staff. Slot 8 is the one the -14 lookup later replaces.
        With CntHP
            .mcntHP_Init()

            .mcntHP_NAME(0) = "ラベル 発 行"
            .mcntHP_NAME(1) = gstrName
            .mcntHP_NAME(2) = gstrVER

            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗.ToString
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末.ToString
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者.ToString

        End With

        With Me
            .MaximizeBox = False
            .MinimizeBox = False

            .ControlBox = False
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .KeyPreview = True              'イベント捕捉

            ' The window title is "OT0310" plus slot 0 with its spaces removed, so "ラベル 発 行" gives
            ' "OT0310ラベル発行".
            .Text = "OT0310" + Replace(.CntHP.mcntHP_NAME(0), " ", "")

            .FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            .lbl処理区分.Visible = False

        End With

        Dim strFileName As String

        ' When the settings file exists its offsets are loaded. If loading fails, a message is
        ' shown and gdecYoko and gdecTate keep whatever they held before. Without the file, the
        ' offsets come from My.Settings.
        strFileName = My.Application.Info.DirectoryPath & C_FILE_MyXML
        If My.Computer.FileSystem.FileExists(strFileName) Then

            If 0 <> fncReadMyIni(strFileName) Then
                MessageBox.Show("\INI\OT0310_ﾗﾍﾞﾙ印刷.xmlの内容が不正です" _
                                , "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            '初期導入時のみ　初回起動時にファイルを生成する為
            gdecYoko = My.Settings.YOKO
            gdecTate = My.Settings.TATE

        End If

    End Sub

    '----------------------------------------------------------------------
    '　　機能：Funcパネル部品の設定処理
    '----------------------------------------------------------------------
    Private Sub Init_FuncPanel()
        ' Only colours are set here; several come from the shared gcol* values, so changing those
        ' changes these buttons too.
        Dim Col_Transparent As Color = Color.Transparent   '透明
        Dim Col_Black As Color = Color.Black    'Function_黒文字<詳細><表示更新>
        Dim Col_Green As Color = gcolF全選択
        Dim Col_Orange As Color = gcolF全解除
        Dim Col_Pink As Color = gcolF削除    ''表示更新'<戻る>
        Dim Col_Blue As Color = gcolF印字
        Dim Col_Gray As Color = gcolBフリー    'Function_黒文字<詳細><表示更新>
        Dim Col_LiteGreen As Color = gcolB新規   'Navy        Grape-City paleGreen
        Dim Col_LiteYello As Color = gcolB変更  'olive       Grape-City paleYello2
        Dim Col_LitePink As Color = gcolB削除  'purple       Grape-City paleMagenta
        Dim Col_LiteBlue As Color = gcolB印字  'teal       Grape-City paleCyan2

        With Me

            .btn01.BackColor = Color.LightCoral  '赤
            .btn01.ForeColor = Col_Black

            .btn02.BackColor = Color.LightGray
            .btn02.ForeColor = Col_Black
            .btn03.BackColor = Color.LightPink
            .btn03.ForeColor = Color.Red
            .btn04.BackColor = Col_Gray
            .btn04.ForeColor = Col_Black
            .btn05.BackColor = Col_LiteGreen
            .btn05.ForeColor = Color.LimeGreen
            .btn06.BackColor = Col_LiteYello
            .btn06.ForeColor = Col_Orange
            .btn09.BackColor = Col_LiteBlue
            .btn09.ForeColor = Col_Blue

            .btn11.BackColor = Color.LightGray
            .btn11.ForeColor = Color.Black
            .btn12.BackColor = Color.WhiteSmoke
            .btn12.ForeColor = Color.DarkGreen

        End With
    End Sub

#End Region

#Region "メインファイルの定義処理"
    '----------------------------------------------------------------------
    '　　機能：必要な初期値をセット
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub subSet_MrsPropaty()
        ' The alternating pair White and (192,255,255) must stay the same as the colours
        ' mrsMEISAI_CellNotify restores when a row is un-marked; otherwise those rows would show
        ' the wrong shade.
        With mrsMEISAI
            .AlternateMRowColor = True
            .MRowColorPattern = New Color() {Color.White, Color.FromArgb(192, 255, 255)}

            'Enter置換
            .Shortcuts.Add(Keys.Return, New MKeyAction() {MKeyAction.Right})


            'コントロール初期化
            .Shortcuts.Add(Keys.F4, New Int32() {-1})

            '再描画の設定
            .KeepHighlighted = False
            ' Enter moves one cell right instead of committing, and F4 is bound to the action
            ' value -1.
            .EditType = EditType.KeepHighlight
            .HighlightEditText = True

            .ExitOnArrows = True
            ' Stores the x range of grid column 1 measured from the grid's left edge. For example,
            ' a 40-pixel row header and a 60-pixel column give 40 to 100.
            mintPosX1_mrsJAN = .RowHeaders.GetColumnWidth(0)
            mintPosX2_mrsJAN = mintPosX1_mrsJAN + .ColumnHeaders(1, 0).Size.Width

        End With
    End Sub

    '----------------------------------------------------------------------
    '　　機能：ディレクトリの設定ファイルをコンボボックスに設定する
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub SetLayoutFiles(ByVal strDirLabel As String _
                                , ByVal cbo As ComboBox)
        ' Adds each top-level *.mllay file name with two leading spaces, so anything reading the
        ' selected text must trim it. Items are appended without clearing, so a second call would
        ' list every file twice.
        Dim fi As IO.FileInfo
        For Each s As String In My.Computer.FileSystem.GetFiles( _
                strDirLabel, _
                FileIO.SearchOption.SearchTopLevelOnly, "*.mllay")
            fi = My.Computer.FileSystem.GetFileInfo(s)
            cbo.Items.Add("  " & fi.Name)
        Next

        ' With no files the selection stays at -1, which CheckPrint rejects with its layout
        ' message.
        If 0 < cbo.Items.Count Then
            cbo.SelectedIndex = 0
        Else
        End If

    End Sub

    '----------------------------------------------------------------------
    '　　機能：ディレクトリに名前の一致するプリンタファイルをコンボボックスに設定する
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub SetPrinterDrivers(ByVal strFindPrinter As String _
                                , ByVal cbo As ComboBox)

        ' Matching is a case-sensitive substring test, and an empty search string matches every
        ' installed printer because IndexOf("") returns 0. As with layouts, an empty list leaves
        ' SelectedIndex at -1, which CheckPrint rejects.
        For Each prtName As String In _
                System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If 0 <= prtName.IndexOf(strFindPrinter) Then
                '指定した文字列を含むとき
                cbo.Items.Add(prtName)
            End If
        Next

        If 0 < cbo.Items.Count Then
            cbo.SelectedIndex = 0
        Else
        End If

    End Sub

#End Region

#Region "コントロールイベント"
    Private Sub txtTenpo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTenpo.KeyDown
        Dim strWork As String

        ' Home opens the store lookup (master 3). On a selection, fnc検索ByMasterGet has already set
        ' the name label and moved focus on. On cancel, the name is looked up again from the code
        ' currently typed.
        If e.KeyCode = Keys.Home Then
            Dim lngCD As Long

            lngCD = fnc検索ByMasterGet(3, lblTenpoNM)
            If -1 < lngCD Then
                txtTenpo.Text = lngCD.ToString

            Else
                strWork = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
                lblTenpoNM.Text = strWork
            End If

        End If
        ' Runs on every key, not just Home.
        lblTenpoNM.Refresh()

    End Sub

    ''' <summary>
    ''' Also wired to the code label's click. A successful pick sends focus to txtSEIZOU, which
    ''' overrides the focus move made inside the lookup.
    ''' </summary>
    Private Sub txtTenpo_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtTenpo.DoubleClick, lblTenpoCD.Click
        Dim strWork As String

        Dim lngCD As Long

        If txtTenpo.Enabled Then
            lngCD = fnc検索ByMasterGet(3, lblTenpoNM)
            If -1 < lngCD Then
                txtTenpo.Text = lngCD.ToString
                txtSEIZOU.Focus()
            Else
                strWork = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
                lblTenpoNM.Text = strWork
                txtTenpo.Focus()
            End If
            lblTenpoNM.Refresh()
        End If

    End Sub

    Private Sub txtTenpo_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtTenpo.Validated
        Dim strWork As String

        ' Re-derives the store name each time the typed code passes validation, so a hand-typed
        ' code always updates the label.
        strWork = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
        lblTenpoNM.Text = strWork
        lblTenpoNM.Refresh()

    End Sub

    Private Sub cboTenpo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboTenpo.DropDown
        ' Widens the combo by the name label's width while the list is open; DropDownClosed
        ' subtracts the same amount, so the two must stay paired.
        cboTenpo.Width += lblTenpoNM.Width
    End Sub

    Private Sub cboTenpo_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles cboTenpo.DropDownClosed
        cboTenpo.Width -= lblTenpoNM.Width
        txtSEIZOU.Focus()
    End Sub

    Private Sub cboTenpo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboTenpo.SelectionChangeCommitted

        ' The combo index is used directly as a row index into gdtbTENPO, so the items must be in
        ' the same order as the table rows.
        txtTenpo.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex)("CD").ToString
        lblTenpoNM.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex)("NM").ToString
        txtSEIZOU.Focus()

    End Sub

    Private Sub cboSEIZOU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cboSEIZOU.Click  '製造年月日
        Call subShowCalendar(txtSEIZOU)
        ' When the calendar returns a date, focus jumps to chk総額.
        If mFrmMCalender.mblnOutFlag = True Then
            Me.ActiveControl = chk総額
        End If
    End Sub

    '----------------------------------------------------------------------
    '　　機能：復帰時の固定処理　KeyDown
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub txtMaisuu_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMaisuu.KeyDown
        If e.KeyCode = Keys.Enter Then

            ' Enter goes to the date-range search fields while the search group is enabled, and to
            ' the detail grid otherwise.
            If grp検索条件.Enabled = True Then
                Me.ActiveControl = txtSDateFrom
            Else
                Me.ActiveControl = mrsMEISAI
            End If

        End If

    End Sub

    '開始日付に対するKeyDown処理メソット
    Private Sub txtSDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSDateFrom.KeyDown, txtSDateTo.KeyDown

        If e.KeyCode = Keys.Home Then
            ' Home opens the calendar for whichever date box raised the event; focus advances only
            ' when a date was chosen.
            subShowCalendar(sender)
            If mFrmMCalender.mblnOutFlag = True Then
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            End If

        End If

    End Sub

    '日付に対するDoubleClick処理メソット
    Private Sub txtDate_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtSDateFrom.DoubleClick, txtSDateTo.DoubleClick, txtSEIZOU.DoubleClick
        subShowCalendar(sender)
        If mFrmMCalender.mblnOutFlag = True Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub cboSDateFrom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cboSDateFrom.Click  '納品日・開始 
        Call subShowCalendar(txtSDateFrom)
        If mFrmMCalender.mblnOutFlag = True Then
            Me.ActiveControl = txtSDateTo
        End If
    End Sub

    Private Sub cboSDateTo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cboSDateTo.Click  '納品日・終了 
        Call subShowCalendar(txtSDateTo)
        If mFrmMCalender.mblnOutFlag = True Then
            Me.ActiveControl = txtDenpFrom
        End If
    End Sub

    Private Sub ctl_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtMaisuu.GotFocus, txtTenpo.GotFocus, btn11.GotFocus, cboLayout.GotFocus, cboPrinter.GotFocus, txtSEIZOU.GotFocus, txtSDateFrom.GotFocus, txtSDateTo.GotFocus, txtDenpTo.GotFocus, txtDenpFrom.GotFocus, txtOndoFrom.GotFocus, txtOndoTo.GotFocus, chkCut.GotFocus, chk総額.GotFocus
        Dim strName As String

        ' Messages are chosen by control Name, so renaming a control silently drops its message.
        ' Check boxes are also tinted Aqua here, and chk_LostFocus clears the tint.
        strName = CType(sender, Control).Name

        Select Case strName
            Case "txtTenpo"
                lblMessage.Text = "店舗ｺｰﾄﾞを入力して下さい、Homeｷｰ 又はﾀﾞﾌﾞﾙｸﾘｯｸで店舗一覧"

            Case "txtMaisuu"
                lblMessage.Text = "印刷枚数を入力して下さい、個別に変更することも出来ます"

            Case "txtSDateFrom"
                lblMessage.Text = "抽出範囲： 入荷開始日を入力して下さい"

            Case "txtSDateTo"
                lblMessage.Text = "抽出範囲： 入荷終了日を入力して下さい"

            Case "txtDenpFrom"
                lblMessage.Text = "抽出範囲： 伝票番号を入力して下さい"

            Case "txtDenpTo"
                lblMessage.Text = "抽出範囲： 伝票番号を入力して下さい"

            Case "txtOndoFrom"
                lblMessage.Text = "抽出範囲： 温度帯の開始ｺｰﾄﾞを入力して下さい"

            Case "txtOndoTo"
                lblMessage.Text = "抽出範囲： 温度帯の終了ｺｰﾄﾞを入力して下さい"

            Case "cboPrinter"
                lblMessage.Text = "プリンターを選択して下さい"

            Case "cboLayout"
                lblMessage.Text = "レイアウトファイル（印刷フォーム）を選択して下さい"

            Case "chkCut"
                lblMessage.Text = "１枚毎にカットする場合にチェックします。スペースキーで切替わります。"
                'スペース・フォーカス時
                chkCut.BackColor = Color.Aqua

            Case "chk総額"
                lblMessage.Text = "総額（税込）売価を使用する場合にチェックします。スペースキーで切替わります。"
                'スペース・フォーカス時
                chk総額.BackColor = Color.Aqua

            Case "btn11"
                lblMessage.Text = "入荷データの検索を実行します。"

            Case "txtSEIZOU"
                lblMessage.Text = "製造年月日を入力して下さい。"

        End Select
        lblMessage.Refresh()

    End Sub

    '共通KeyDown処理メソット
    Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboPrinter.KeyDown, cboLayout.KeyDown _
                                                                                    , chk総額.KeyDown, chkCut.KeyDown
        ' Enter advances focus the same way Tab would, including into nested containers.
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    'チェックボックスのLostFocus処理メソット
    Private Sub chk_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles chkCut.LostFocus _
                                , chk総額.LostFocus
        Dim ctlWork As Control

        ' Clears the Aqua tint that ctl_GotFocus applied.
        ctlWork = CType(sender, Control)
        ctlWork.BackColor = Color.Transparent

    End Sub

#End Region

#Region "明細部表処理"


    '----------------------------------------------------------------------
    '　　機能：マルチロー・アイテムに対して値を設定するメソッド
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub mrsMEISAI_CellNotify(ByVal sender As Object, ByVal e As MCellNotifyEventArgs) Handles mrsMEISAI.CellNotify
        Dim intRow As Integer
        ' Uses the active row, not a row taken from the event arguments.
        intRow = mrsMEISAI.ActiveMRowIndex

        Select Case e.Name
            Case CellNotifyEvents.EditKeyDown
            Case CellNotifyEvents.MRowHeader_Click
                ' A header click toggles chkDelete between 0 and 1. A marked row turns silver and
                ' the count label drops by one, so "12" becomes "11". Un-marking restores the
                ' alternating colour by parity (even rows white, odd rows (192,255,255)) and adds
                ' one back. The last, manual-entry row never changes the count.
                If CInt(mrsMEISAI(intRow, "chkDelete").Value) = 0 Then
                    mrsMEISAI(intRow, "chkDelete").Value = 1
                    mrsMEISAI.MRows(intRow).BackColor = Color.Silver
                    If Not (intRow = mrsMEISAI.MaxMRows - 1) Then '最終ROW（手入力行）
                        lbl選択件数.Text = (fncCheck_CInt(lbl選択件数.Text) - 1).ToString("#,##0")
                    End If
                Else
                    mrsMEISAI(intRow, "chkDelete").Value = 0
                    If intRow Mod 2 = 0 Then
                        mrsMEISAI.MRows(intRow).BackColor = Color.White
                    Else
                        mrsMEISAI.MRows(intRow).BackColor = Color.FromArgb(192, 255, 255)
                    End If

                    If Not (intRow = mrsMEISAI.MaxMRows - 1) Then '最終ROW（手入力行）
                        lbl選択件数.Text = (fncCheck_CInt(lbl選択件数.Text) + 1).ToString("#,##0")
                    End If
                End If

        End Select
    End Sub


    '----------------------------------------------------------------------
    '　　機能：マルチロー・アイテムに対して入力がセットされる前（Focusを得た）に設定するMessage1をセットする
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub mrsMEISAI_EnterEdit(ByVal sender As Object, ByVal e As MEnterEditEventArgs) Handles mrsMEISAI.EnterEdit
        Dim strWk As String
        ' Each cell key gets its own guidance message; a key with no case leaves the previous
        ' message showing.
        strWk = mrsMEISAI.ActiveCellKey

        Select Case strWk
            Case "S_DATE"
                lblMessage.Text = "製造年月日を入力して下さい。"

            Case "JAN"
                lblMessage.Text = "商品コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で商品検索"

            Case "NM"
                lblMessage.Text = "商品名を入力して下さい。"

            Case "TANI"
                lblMessage.Text = "単位を入力してください"

            Case "YOURYOU"
                lblMessage.Text = "容量を入力してください"

            Case "SKIGEN"
                lblMessage.Text = "賞味期限（年月日）を入力してください"

            Case "UKIN"
                lblMessage.Text = "売価（税抜）を確認、入力してください"

            Case "UKINS"
                lblMessage.Text = "総額（税込）売価を確認、入力してください"

            Case "MAISUU"
                lblMessage.Text = "印刷枚数を確認、入力してください"

            Case "chkDelete"
                lblMessage.Text = "この行を取り消す（登録しない）場合、チェックして下さい"

            Case "HOZON"
                lblMessage.Text = "保存条件を確認、入力してください"
            Case "ZAIRYO"
                lblMessage.Text = "原材料を確認、入力してください"
            Case "MAEKANETU"
                lblMessage.Text = "冷凍前加熱内容を確認、入力してください"
            Case "CYOURI"
                lblMessage.Text = "加熱調理内容を確認、入力してください"
            Case "OTHER"
                lblMessage.Text = "その他の内容を確認、入力してください"

        End Select

    End Sub


    '----------------------------------------------------------------------
    '　　機能：マルチロー・アイテムに対してKeyDown時の設定項目
    '　　備考：
    '----------------------------------------------------------------------
    Private Sub mrsMEISAI_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mrsMEISAI.KeyDown
        Dim intRow As Integer
        intRow = mrsMEISAI.ActiveMRowIndex
        ' The active row is negative while the column header area has focus.
        If intRow < 0 Then  '未選択時（見出し部Focus）
            Exit Sub
        End If

        Select Case e.KeyCode
            ' The arrow-key cases are empty, so arrows keep the grid's default handling.
            Case Keys.Left

            Case Keys.Right

            Case Keys.Up

            Case Keys.Down

            Case Keys.Home
                ' Home on the JAN cell opens a single-select product search for the store in
                ' txtTenpo, with tax mode off. On a selection, the first result's code goes into
                ' the cell, mblnFromSelectWindow is set, focus moves to MAISUU and the key is
                ' marked handled. The dialog is disposed whether or not anything was chosen.
                If mrsMEISAI.ActiveCellKey = "JAN" Then
                    Dim frmSelect As frmSYOHN_SELECT.mFrmSYOHN_SELECT

                    Const c_blnTaxMode As Boolean = False

                    frmSelect = New frmSYOHN_SELECT.mFrmSYOHN_SELECT

                    With frmSelect
                        .CommDB = gobjCommDB
                        .mintInKaisya = gintIni会社
                        .mintInTENPO = fncCheck_CInt(txtTenpo.Text)
                        .mblnMultiSelect = False

                        .mbln初期表示 = False
                        .mblnTaxMode = c_blnTaxMode
                        .mintSyohnTenpoLock = gintSyohnTenpoLock
                    End With

                    frmSelect.ShowDialog()
                    Me.Refresh()

                    If frmSelect.mblnOutFlag = True Then
                        mblnFromSelectWindow = True
                        mrsMEISAI.ActiveCell.Text = frmSelect.mudtOutSYOHN(0).lngCD.ToString
                        mrsMEISAI.ActiveCellKey = "MAISUU"
                        e.Handled = True
                    End If
                    frmSelect.Dispose()

                End If

        End Select

    End Sub

#End Region

End Class
