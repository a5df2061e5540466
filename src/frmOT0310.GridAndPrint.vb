' Fills the detail grid mrsMEISAI with label rows and prints them through MLmeControl1. A row is
' entered by product code, either typed or picked in the selection dialog opened by a
' double-click. LeaveCell routes the edit to fncCheckSet_MrsValue, which fills the row from the
' product master and LBDATA through fncCell_JAN, or normalises dates through fcCheckDate.
' Disp_MrsGrid loads a whole DataTable at once. In both cases the grid keeps a trailing row with
' header "*" for new entry. PrintExecute reads the layout's field names with GetLabelInfo, then
' calls SetItemData and Output for each row that is not marked deleted.
Partial Public Class frmOT0310
    Inherits System.Windows.Forms.Form

    Public Structure HoseiIni
        Public XmlTitle As String
        Public XmlYOKO As String
        Public XmlTATE As String
    End Structure

    Private Sub mrsMEISAI_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mrsMEISAI.DoubleClick
        Dim Click_PosX1_mrsJAN As Boolean
        If mrsMEISAI.MaxMRows > 0 Then
            If mrsMEISAI.ActiveCellKey = "JAN" Then
                Click_PosX1_mrsJAN = True
            Else
                Click_PosX1_mrsJAN = False
            End If
        Else
            Click_PosX1_mrsJAN = False
        End If

        ' mintMouseX is set by MouseDown, so the dialog opens only when the double-click lands
        ' strictly between the two stored X positions of the JAN cell. With And (not AndAlso), all
        ' three conditions are evaluated.
        If Click_PosX1_mrsJAN = True And mintPosX1_mrsJAN < mintMouseX And mintMouseX < mintPosX2_mrsJAN Then
            Dim frmSelect As New frmSYOHN_SELECT.mFrmSYOHN_SELECT
            With frmSelect
                .CommDB = gobjCommDB

                .mintInKaisya = gintIni会社
                .mintInTENPO = fncCheck_CInt(txtTenpo.Text)
                .mblnMultiSelect = False
                .mbln初期表示 = False
                .mblnTaxMode = False
                .mintSyohnTenpoLock = gintSyohnTenpoLock
            End With
            frmSelect.ShowDialog()
            ' Repaints the form after the modal dialog closes, so the grid is not left partly
            ' drawn.
            Me.Refresh()
            If frmSelect.mblnOutFlag Then
                ' Setting this flag makes the next LeaveCell validate the placed code even if the
                ' cursor moves backwards.
                mblnFromSelectWindow = True
                ' Single selection is requested, so only the first returned product is used. Its
                ' code goes into the JAN cell and the cursor jumps to the quantity column.
                mrsMEISAI.ActiveCell.Text = frmSelect.mudtOutSYOHN(0).lngCD.ToString
                mrsMEISAI.ActiveCellKey = "MAISUU"
            End If
            ' A form shown with ShowDialog is only hidden when closed, so it is disposed here once
            ' its outputs have been read.
            frmSelect.Dispose()
        End If
    End Sub

    Private Sub mrsMEISAI_LeaveCell(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelle.MLeaveCellEventArgs) Handles mrsMEISAI.LeaveCell
        Dim blnMaeValue As Boolean
        Dim intRet As Integer
        blnMaeValue = False

        ' A move to the previous cell sets blnMaeValue and passes unchecked; any other move, or a
        ' value just placed from the selection window, checks the cell. A nonzero result cancels
        ' the move and keeps the cursor in the cell.
        If e.MoveStatus = GrapeCity.Win.ElTabelle.MoveStatus.MoveCellToPrevious Then
            blnMaeValue = True
        End If
        If mblnFromSelectWindow Then
            blnMaeValue = False
        End If
        intRet = fncCheckSet_MrsValue(sender, blnMaeValue)
        If intRet Then
            e.Cancel = True
        End If
        ' Cleared after every leave, so the selection-window override applies to one cell move
        ' only.
        mblnFromSelectWindow = False
    End Sub

    Private Sub mrsMEISAI_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles mrsMEISAI.Validated
        Dim blnMaeValue As Boolean
        Dim L_Index As Integer

        blnMaeValue = True
        L_Index = mrsMEISAI.ActiveMRowIndex
        ' ActiveMRowIndex is negative when no row is active, and there is nothing to check then.
        If L_Index < 0 Then
            Exit Sub
        End If
        If fncCheckSet_MrsValue(sender, blnMaeValue) < 0 AndAlso L_Index + 1 < mrsMEISAI.MaxMRows Then
            mrsMEISAI.Focus()
        End If
        ' Clears the selection-window flag here too, in case focus left the grid without a
        ' LeaveCell.
        mblnFromSelectWindow = False
    End Sub

    ''' <summary>
    ''' Returns -1 to reject the active cell's value, which makes LeaveCell cancel the move, and 0
    ''' to accept it. Only the JAN, S_DATE and SKIGEN columns are checked; every other column is
    ''' accepted.
    ''' </summary>
    Private Function fncCheckSet_MrsValue(ByVal sender As Object, ByVal bln矢印key As Boolean) As Integer
        Dim dtmToday As DateTime
        Dim L_Index As Integer
        Dim Msg As String
        L_Index = mrsMEISAI.ActiveMRowIndex
        Msg = ""
        Dim strHIDUKE As String = ""

        ' When the flag is True every check is skipped and 0 is returned. LeaveCell passes True
        ' only for a move to the previous cell, so a cell is validated on a forward move or right
        ' after a pick from the selection window.
        If bln矢印key Then Return 0
        Select Case mrsMEISAI.ActiveCellKey
            Case Is = "JAN"
                ' "0" is the empty code and is accepted without any lookup.
                If mrsMEISAI.ActiveCell.Text = "0" Then
                    Return 0
                Else
                    If fncCheckJAN_Tool(mrsMEISAI.ActiveCell.Text, mblnChk_Cancel) = False Then
                        Return -1
                    End If
                    Msg = fncCell_JAN(L_Index, mrsMEISAI.ActiveCell.Text, txtTenpo.Text)
                    ' For an unknown or deleted product, C_NM_NG is shown in the name cell rather
                    ' than in a message box.
                    If Msg = C_NM_NG Then
                        mrsMEISAI(L_Index, "NM").Value = C_NM_NG
                        Return -1
                    ElseIf Msg <> "" Then
                        ' Other lookup errors are shown unless mblnChk_Cancel was set by the JAN
                        ' check tool.
                        If mblnChk_Cancel = False Then
                            MessageBox.Show(Msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        Return -1
                    Else
                        ' The code was entered on the trailing "*" row, which becomes a numbered
                        ' row, and a new "*" row is appended. Example: with MaxMRows = 1 and
                        ' L_Index = 0, row 0 gets header "1", MaxMRows becomes 2 and row 1 gets
                        ' "*".
                        If L_Index + 1 = mrsMEISAI.MaxMRows Then
                            mrsMEISAI.RowHeaders(L_Index, 0, 0).Caption = (L_Index + 1).ToString
                            mrsMEISAI.MaxMRows += 1
                            mrsMEISAI.RowHeaders(mrsMEISAI.MaxMRows - 1, 0, 0).Caption = "*"

                            ' The selected count always grows by one. The extracted count grows
                            ' only while the search-condition group is disabled.
                            Me.lbl選択件数.Text = (fncCheck_CInt(Me.lbl選択件数.Text) + 1).ToString("#,##0")
                            If (Me.grp検索条件.Enabled = False) Then
                                Me.lbl抽出件数.Text = (fncCheck_CInt(Me.lbl抽出件数.Text) + 1).ToString("#,##0")
                            End If

                            ' MaxMRows = 2 means the first real row was just added. The shop
                            ' inputs are then locked, since every row was looked up for that shop,
                            ' and buttons 09 and 12 are shown.
                            If mrsMEISAI.MaxMRows = 2 Then
                                Me.txtTenpo.Enabled = False
                                Me.cboTenpo.Enabled = False
                                btn09.Visible = True
                                btn12.Visible = True
                                lbl09.Visible = True
                                lbl12.Visible = True
                            End If
                        End If
                    End If

                End If
            Case Is = "S_DATE", "SKIGEN"

                ' The all-zero mask value means no date and is accepted unchanged.
                If mrsMEISAI.ActiveCell.Text = "0000/00/00" Then
                Else
                    strHIDUKE = fcCheckDate(mrsMEISAI.ActiveCell.Text)
                    If strHIDUKE <> "" Then
                        ' A valid date is written back in yyyy/MM/dd form, so partial input such
                        ' as "15" becomes a full date in the cell.
                        mrsMEISAI.ActiveCell.Text = strHIDUKE
                        ' Only the SKIGEN column is range-checked. A date after today plus two
                        ' years, or before today, is rejected with a message.
                        If mrsMEISAI.ActiveCellKey = "SKIGEN" Then
                            dtmToday = CDate(strHIDUKE)
                            If dtmToday > System.DateTime.Today().AddYears(2) Then
                                Msg = "本日より２年以降の日付です。" & " 確認して下さい。"
                            ElseIf dtmToday < System.DateTime.Today() Then
                                Msg = "本日より前の日付です。" & " 確認して下さい。"
                            End If
                            If Msg <> "" Then
                                MessageBox.Show(Msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return -1
                            End If
                        End If
                    Else
                        ' fcCheckDate returned "" because the digits do not form a real date.
                        Return -1
                    End If
                End If
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Fills grid row intMRow for code strJan. First it reads the product master through gobjSYOHN
    ''' using the company, the shop and the code, then overwrites the name and label texts from
    ''' LBDATA. Returns "" on success, C_NM_NG if the product is missing or has a nonzero DELDATE,
    ''' or an error text if the LBDATA query throws.
    ''' </summary>
    Private Function fncCell_JAN(ByVal intMRow As Integer, ByVal strJan As String, ByVal strTenpo As String) As String
        Dim strSQL As String
        Dim intTENPO As Integer
        Dim Msg As String = ""
        intTENPO = fncCheck_CInt(strTenpo)

        strSQL = ""

        Dim drSelect As System.Data.OracleClient.OracleDataReader

        With gobjSYOHN
            '************
            '商品マスター存在チェック
            '************
            ReDim .mudtSYOHN(0)
            .mudtSYOHN(0).mintKAISYA = gintIni会社
            .mudtSYOHN(0).mintTENPO = intTENPO
            ' CLng needs a numeric string; the caller runs fncCheckJAN_Tool before this call.
            .mudtSYOHN(0).mlngCD = CLng(strJan)
            If .fnc商品_get = False Then
                Return C_NM_NG
            End If
            If .mudtSYOHN(0).mintDELDATE <> 0 Then
                Return C_NM_NG
            End If

            mrsMEISAI(intMRow, "NM").Value = .mudtSYOHN(0).mstrNM
            ' The manufacture date defaults to the form's txtSEIZOU value, and the expiry date to
            ' today plus three months.
            mrsMEISAI(intMRow, "S_DATE").Value = Me.txtSEIZOU.Text
            mrsMEISAI(intMRow, "SKIGEN").Value = System.DateTime.Today().AddMonths(3).ToString("yyyy/MM/dd")
            mrsMEISAI(intMRow, "UKIN").Value = .mudtSYOHN(0).mdecUKIN
            mrsMEISAI(intMRow, "UKINS").Value = .mudtSYOHN(0).mdecUKINS
            ' The quantity is only defaulted from txtMaisuu while it is still "0", so a quantity
            ' already typed is kept.
            If mrsMEISAI(intMRow, "MAISUU").Text = "0" Then
                mrsMEISAI(intMRow, "MAISUU").Value = Me.txtMaisuu.Text
            End If
        End With

        strSQL = strSQL & " select "
        ' NVL gives a blank or 0 for null columns, so the grid receives no DBNull values.
        strSQL = strSQL & "   NVL(B.NM     ,' ') as NM "
        strSQL = strSQL & "  ,NVL(B.TANI   ,' ') as TANI"
        strSQL = strSQL & "  ,NVL(B.SKIGEN , 0 ) as SKIGEN"
        strSQL = strSQL & "  ,NVL(B.HOZON  ,' ') as HOZON  "
        strSQL = strSQL & "  ,NVL(B.ZAIRYO ,' ') as ZAIRYO "
        strSQL = strSQL & "  ,NVL(B.MAEKANETU,' ') as MAEKANETU"
        strSQL = strSQL & "  ,NVL(B.CYOURI ,' ') as CYOURI "
        strSQL = strSQL & "  ,NVL(B.OTHER  ,' ') as OTHER  "
        strSQL = strSQL & "  ,NVL(B.ARERUGI,' ') as ARERUGI "
        strSQL = strSQL & " from LBDATA B"
        strSQL = strSQL & " where "
        strSQL = strSQL & "      B.KAISYA  = " & gintIni会社
        ' The code goes through CLng, so any leading zeros are dropped before it is put into the
        ' SQL text.
        strSQL = strSQL & "  and B.JAN = " & CLng(strJan).ToString
        strSQL = strSQL & "  and B.DELDATE = 0"

        drSelect = Nothing
        Try
            With gobjCommDB.mcmdMate
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With

            drSelect = gobjCommDB.mcmdMate.ExecuteReader

            With drSelect
                If .Read = True Then
                    ' Item 2 (SKIGEN) is not copied, so the three-month default set above remains.
                    ' YOURYOU takes item 8, the ARERUGI column.
                    mrsMEISAI(intMRow, "NM").Value = .Item(0)
                    mrsMEISAI(intMRow, "TANI").Value = .Item(1)
                    mrsMEISAI(intMRow, "HOZON").Value = .Item(3)
                    mrsMEISAI(intMRow, "ZAIRYO").Value = .Item(4)
                    mrsMEISAI(intMRow, "MAEKANETU").Value = .Item(5)
                    mrsMEISAI(intMRow, "CYOURI").Value = .Item(6)
                    mrsMEISAI(intMRow, "OTHER").Value = .Item(7)
                    mrsMEISAI(intMRow, "LBDATA").Value = "" ' FROM LBDATAにて取得完了
                    mrsMEISAI(intMRow, "YOURYOU").Value = .Item(8)
                Else
                    ' "無し" in the LBDATA column marks a row that has master data but no label
                    ' data.
                    mrsMEISAI(intMRow, "LBDATA").Value = "無し" ' FROM LBDATAデータ無し。
                End If

            End With

        Catch ex As Exception
            ' The exception detail is dropped; the caller shows only this text and rejects the
            ' cell.
            Msg = "ラベル情報の取得エラー"
        End Try
        ' Runs after both the success and the exception paths, so the reader is closed before
        ' returning.
        If Not drSelect Is Nothing AndAlso Not drSelect.IsClosed Then drSelect.Close()
        Return Msg
    End Function

    ''' <summary>
    ''' Replaces the grid contents with dtbPrint, one grid row per data row plus a trailing "*"
    ''' entry row. Example: 3 data rows give MaxMRows = 4, with rows 0 to 2 filled and row 3 marked
    ''' "*". An empty table leaves only the "*" row.
    ''' </summary>
    Private Sub Disp_MrsGrid(ByVal dtbPrint As System.Data.DataTable)
        Dim intIndex As Integer = 0 ' 表バインド制御...
        Dim drPrint As DataRow

        ' まず初期化...
        With mrsMEISAI
            .MaxMRows = 0
            ' Lets pending window messages run after the grid is emptied and before it is resized.
            Application.DoEvents()
            .MaxMRows = dtbPrint.Rows.Count + 1
        End With

        For Each drPrint In dtbPrint.Rows
            mrsMEISAI(intIndex, "S_DATE").Value = Me.txtSEIZOU.Text
            mrsMEISAI(intIndex, "JAN").Value = drPrint("JAN")
            ' A name of "-" means no LBDATA name exists. The product name is used instead, and the
            ' row is flagged "無し" as in fncCell_JAN.
            If drPrint("NM").ToString = "-" Then
                mrsMEISAI(intIndex, "NM").Value = drPrint("SYOHN_NM")
                mrsMEISAI(intIndex, "LBDATA").Value = "無し" ' FROM LBDATAデータ無し。
            Else
                mrsMEISAI(intIndex, "NM").Value = drPrint("NM")
            End If
            mrsMEISAI(intIndex, "TANI").Value = drPrint("TANI")
            mrsMEISAI(intIndex, "YOURYOU").Value = drPrint("YOURYOU")
            ' As in fncCell_JAN, the expiry date always starts as today plus three months, and
            ' S_DATE comes from txtSEIZOU, not from the table.
            mrsMEISAI(intIndex, "SKIGEN").Value = System.DateTime.Today().AddMonths(3).ToString("yyyy/MM/dd")
            mrsMEISAI(intIndex, "UKIN").Value = drPrint("UKIN")
            mrsMEISAI(intIndex, "UKINS").Value = drPrint("UKINS")
            mrsMEISAI(intIndex, "MAISUU").Value = drPrint("MAISUU")
            mrsMEISAI(intIndex, "HOZON").Value = drPrint("HOZON")
            mrsMEISAI(intIndex, "ZAIRYO").Value = drPrint("ZAIRYO")
            mrsMEISAI(intIndex, "MAEKANETU").Value = drPrint("MAEKANETU")
            mrsMEISAI(intIndex, "CYOURI").Value = drPrint("CYOURI")
            mrsMEISAI(intIndex, "OTHER").Value = drPrint("OTHER")
            intIndex += 1
        Next

        mrsMEISAI.RowHeaders(mrsMEISAI.MaxMRows - 1, 0, 0).Caption = "*"
    End Sub

#Region "賞味期限のチェック"
    ''*********************************************************************************
    ''*	処理名  : 賞味期限の入力フォーマットチェック
    ''*	処理説明: 1)
    ''*　引数  　: 1)strValue:チェックする賞味期限 YYYYMMDD.
    ''* 戻り値  　     strRet = "": 不正。
    ''*              strRet="YYYY/MM/DD":正
    ''*********************************************************************************
    Public Function fcCheckDate(ByVal strValue As String) As String
        Dim intDate As Integer
        Dim strRet As String
        Dim strToday As String

        '入力された文字列の区切り文字を削除
        Dim tmpDate As String = strValue.Replace("/", "")
        strToday = Format(Now, "yyyyMMdd")
        ' Empty input (for example, only slashes) gives today's date.
        If tmpDate = "" Then
            Return Format(Now, "yyyy/MM/dd")
        End If
        Select Case Len(tmpDate)
            Case 1, 2 '数値が１または２桁の場合
                ' One or two digits give the day in the current month. For example, "5" becomes
                ' the current yyyyMM followed by 05.
                intDate = CInt(strToday.Substring(0, 6)) * 100 + CInt(tmpDate)
            Case 3, 4 '数値が３または４桁の場合
                ' Three or four digits are MMdd in the current year. For example, "315" becomes
                ' the current yyyy followed by 0315.
                intDate = CInt(strToday.Substring(0, 4)) * 10000 + CInt(tmpDate)
            Case 5, 6 '数値が５または６桁の場合
                ' Five or six digits are yyMMdd with the current century's two leading digits in
                ' front.
                intDate = CInt(strToday.Substring(0, 2)) * 1000000 + CInt(tmpDate)
            Case 7 '数値が７桁の場合
                intDate = CInt(strToday.Substring(0, 1)) * 10000000 + CInt(tmpDate)
            Case 8 '数値が８桁の場合
                intDate = CInt(tmpDate)
        End Select

        '日付として存在しない日付は表示しない。
        If IsDate(Format(intDate, "####/##/##")) Then
            strRet = Format(intDate, "####/##/##")

            Return strRet
        Else
            Return ""
        End If

    End Function

#End Region

    Private Sub mrsMEISAI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mrsMEISAI.MouseDown
        ' Stores the press position for the JAN-cell hit test in the DoubleClick handler.
        mintMouseX = e.X
    End Sub

#Region "印刷処理"
    ''' <summary>
    ''' With blnTestPrint set, only the first printable row is sent, and with a quantity of 1 (see
    ''' SetItemData). Otherwise every row that is not marked deleted is sent, in grid order, until a
    ''' failure or a cancel.
    ''' </summary>
    Public Sub PrintExecute(Optional ByVal blnTestPrint As Boolean = False)
        Dim ret As Integer
        Dim intTotalCNT As Integer
        Dim Msg As String = ""
        Dim intPort As Integer = 1
        Dim strLabel_Path As String
        Dim lstItemName As List(Of String)
        Dim blnManual As Boolean

        strLabel_Path = Application.StartupPath & C_DIR_LABEL & "\"

        blnManual = False
        lstItemName = New List(Of String)
        Dim intTotal As Integer = fncCheck_CInt(lbl選択件数.Text)

        intTotalCNT = 0     '出力カウント初期化

        'ラベル出力データの基本情報取得（部店名、部店住所情報）
        If CheckPrint(blnManual, blnTestPrint) = False Then Return

        ' The shop address is resolved here so that SetItemData can read it from lblAddr.
        Me.lblAddr.Text = fncGetNM_MyTable(gdtbTENPOaddr, fncCheck_CInt(Me.txtTenpo.Text))
        'プリンター設定項目とレイアウトファイル設定(ORENG型) --------------------------------
        With MLmeControl1
            .LayoutFile = strLabel_Path & Trim(Me.cboLayout.SelectedItem.ToString)
            .Protocol = MLMECONTROLLib.Protocols.CASIOCPCL
            .Setting = "DRV:" & Me.cboPrinter.SelectedItem.ToString
            .OutCut = MLMECONTROLLib.OutCuts.CutDisable
            ' The multi-cut setting is 1 when chkCut is checked and 0 otherwise.
            .MultiCut = CInt(IIf(Me.chkCut.Checked, 1, 0))
            ' The offset is passed as "horizontal, vertical" text taken from gdecYoko and
            ' gdecTate.
            .Offset = gdecYoko.ToString & ", " & gdecTate.ToString
        End With

        '印刷環境オブジェクトのポートを開く'----------------------------------------------
        ret = MLmeControl1.OpenPort(intPort)
        ' Any nonzero return code is an open failure. The method exits before the UI is switched
        ' to the printing state.
        If ret Then
            Msg = "プリンター オープンエラー。" & ret.ToString
            MessageBox.Show(Msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.btn12.Visible = False
        Me.lbl12.Visible = False

        Me.Cursor = Cursors.WaitCursor
        Me.lblMessage.Text = " ラベル発行中・・・"
        With ProgressBar1
            .Maximum = intTotal
            .Value = 0
        End With
        Me.Refresh()

        'レイアウトファイルの定義項目を取得
        GetLabelInfo(lstItemName)

        mblnFlgCancel = False

        'プリンタにレイアウトファイルに設定された項目を追加するめたの前処理 ----------------
        For R As Integer = 0 To mrsMEISAI.MaxMRows - 2
            If Not CBool(mrsMEISAI(R, "chkDelete").Value) Then
                '表紙データ
                ret = SetItemData(R, lstItemName, blnTestPrint)
                If ret <> 0 Then
                    Msg = "レイアウトの作成に失敗しました。 ｴﾗｰｺｰﾄﾞ = " & ret.ToString
                    MessageBox.Show(Msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' A row whose fields could not be set stops the whole run, and nothing more is
                    ' output.
                    Exit For 'modified 2009.3.16
                End If
                'プリンタレイアウトファイルの起動とデータの出力 -----------------
                ret = MLmeControl1.Output
                ' The loop stops on an output error, after the single test label, or when
                ' mblnFlgCancel has been set.
                If (ret <> 0 Or blnTestPrint = True) Or mblnFlgCancel = True Then
                    Exit For
                Else
                    With ProgressBar1
                        ' Progress is capped at the selected count shown in lbl選択件数, which sets
                        ' the bar's Maximum.
                        If intTotalCNT < intTotal Then
                            intTotalCNT += 1
                            .Value = intTotalCNT
                        End If
                        .Refresh()
                    End With
                    ' Lets queued UI events run between labels, which is how mblnFlgCancel can
                    ' change while the loop is running.
                    My.Application.DoEvents()
                End If
            End If
        Next
        ' Reached on every exit from the loop, so the port is closed and button 12, the label and
        ' the cursor are restored.
        MLmeControl1.ClosePort()
        Me.lblMessage.Text = ""
        Me.lblMessage.Refresh()
        Me.btn12.Visible = True
        Me.lbl12.Visible = True
        Me.Cursor = Cursors.Default

    End Sub

    ''**************************************************
    ''　プリンタにレイアウトファイルに設定された項目を追加するメソッド
    ''　－AxCLBLabel.AxLbl用
    ''**************************************************
    Public Function GetLabelInfo(ByVal lstItemName As List(Of String)) As Integer
        Dim iFld As Object
        Dim intCnt As Integer
        Dim strArrData() As String
        Dim strArrRet() As String
        Dim strRetCode As String
        Dim RetCode As Integer
        RetCode = -1
        intCnt = 0
        iFld = Nothing
        ' GetInputFields returns the layout's field definitions as comma-separated strings. On a
        ' nonzero code, lstItemName is left unchanged.
        RetCode = MLmeControl1.GetInputFields(intCnt, iFld)
        If RetCode = 0 Then
            strArrData = iFld
            For Each strRetCode In strArrData
                ' Only the text before the first comma, the field name, is kept.
                strArrRet = strRetCode.Split(",")
                lstItemName.Add(strArrRet(0))
            Next
        End If

        Return RetCode
    End Function

    ''**************************************************
    ''　プリンタにレイアウトファイルに設定された項目を追加するメソッド
    ''**************************************************
    Public Function SetItemData(ByVal intRow As Integer, ByVal lstItemName As List(Of String), ByVal blnTestPrint As Boolean) As Integer
        Dim strPrnData As String = ""
        Dim dec単価 As Decimal
        Dim strArrData() As String
        Dim ret As Integer

        '新しいレイアウトである商品棚ラベル（ｑループラス）のためのAdd
        Dim intMatch As Integer = MLmeControl1.LayoutFile.IndexOf("棚")

        '表紙データ
        For Each strName As String In lstItemName
            ' Each field accepts an English or a Japanese name. An unknown name returns -1 at
            ' once, which PrintExecute reports as a layout failure.
            Select Case strName
                Case "TENPO", "店舗名"
                    strPrnData = lblTenpoNM.Text
                Case "ADRESS", "住所"
                    strPrnData = lblAddr.Text
                Case "CODE", "商品ｺｰﾄﾞ"
                    ' Codes are zero-padded to 13 digits, so "4901" prints as "0000000004901".
                    strPrnData = mrsMEISAI(intRow, "JAN").Text.PadLeft(13, "0"c)
                Case "HINMEI", "品名"
                    If intMatch > -1 Then
                        ' GetByteCutStr12 splits the name at 26. Element 0 goes to HINMEI and
                        ' element 1 to HINMEI2; HINMEI2 uses the split whatever the layout.
                        strArrData = GetByteCutStr12(mrsMEISAI(intRow, "NM").Text, 26)
                        strPrnData = strArrData(0)
                    Else
                        strPrnData = mrsMEISAI(intRow, "NM").Text
                    End If

                Case "HINMEI2"
                    strArrData = GetByteCutStr12(mrsMEISAI(intRow, "NM").Text, 26)
                    strPrnData = strArrData(1)

                Case "TANI", "単位"
                    strPrnData = mrsMEISAI(intRow, "TANI").Text
                Case "YOURYOU", "内容量"
                    strPrnData = mrsMEISAI(intRow, "YOURYOU").Text
                Case "SEIZOU"
                    ' A zero or empty date prints as a single space; otherwise its slashes become
                    ' dots.
                    If fncCheck_CInt(mrsMEISAI(intRow, "S_DATE").Text) = 0 Then
                        strPrnData = " "
                    Else
                        strPrnData = mrsMEISAI(intRow, "S_DATE").Text.Replace("/", ".")
                    End If
                Case "SYOUMI", "賞味期限"

                    strPrnData = mrsMEISAI(intRow, "SKIGEN").Text
                    If fncCheck_CInt(mrsMEISAI(intRow, "SKIGEN").Text) = 0 Then
                        strPrnData = " "
                    Else
                        strPrnData = mrsMEISAI(intRow, "SKIGEN").Text.Replace("/", ".")
                    End If
                Case "KAKAKU", "価格", "TANKA"
                    ' With chk総額 checked the UKINS price is printed, otherwise UKIN. The 本体 fields
                    ' below always use UKIN.
                    If chk総額.Checked Then
                        dec単価 = fncCheck_CDec(mrsMEISAI(intRow, "UKINS").Text)
                    Else
                        dec単価 = fncCheck_CDec(mrsMEISAI(intRow, "UKIN").Text)
                    End If
                    If dec単価 = 0D Then
                        strPrnData = " "
                    Else
                        If intMatch > -1 Then
                            ' On shelf layouts the price is right-aligned to five characters, so
                            ' 980 prints as "  980".
                            strPrnData = dec単価.ToString.PadLeft(5)
                        Else
                            strPrnData = dec単価.ToString
                        End If
                    End If

                Case "HOZON", "保存方法"
                    strPrnData = mrsMEISAI(intRow, "HOZON").Text
                Case "本体価格", "本体"
                    dec単価 = fncCheck_CDec(mrsMEISAI(intRow, "UKIN").Text)
                    If dec単価 = 0D Then
                        strPrnData = " "
                    Else
                        If intMatch > -1 Then
                            strPrnData = dec単価.ToString.PadLeft(5)
                        Else
                            strPrnData = dec単価.ToString
                        End If
                    End If
                Case "加熱調理"
                    strPrnData = mrsMEISAI(intRow, "CYOURI").Text
                Case "原材料", "ZAIRYOU"
                    strPrnData = mrsMEISAI(intRow, "ZAIRYO").Text
                Case "凍結前加工"
                    strPrnData = mrsMEISAI(intRow, "MAEKANETU").Text
                Case "発行枚数"
                    ' A test print always sends one copy, whatever the row's quantity.
                    If blnTestPrint = True Then
                        strPrnData = "1"
                    Else
                        strPrnData = mrsMEISAI(intRow, "MAISUU").Text
                    End If
                Case Else
                    Return -1
            End Select

            '値を指定
            ret = MLmeControl1.SetPrnDataField(strName, strPrnData)
            ' A nonzero return from the control stops the field loop, and that code is returned to
            ' PrintExecute.
            If ret <> 0 Then
                Exit For
            End If
        Next
        Return ret
    End Function
#End Region

End Class
