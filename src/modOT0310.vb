''' <summary>
''' Holds the shared state for OT0310 and the startup routines that fill it, plus helpers for
''' Shift_JIS byte trimming and splitting, number parsing, calendar input and JAN checking. Startup
''' runs in a fixed order. gobjCommDB must be assigned first. fncStartMain then sets the application
''' path, runs the common start call and copies the XML initial settings into the gintIni/gstrIni
''' fields. fncInitDB opens the connection, hands it and gobjCommDB to the shared lookup objects,
''' and reads company-level values from the other-name table. Some of those values are mirrored into
''' gobjSYOHN and gFrmMs_Get.
''' </summary>
Friend Module modOT0310

    Public gstrName As String = "NNS_MATE"
    Public gstrVER As String = ""
    Public gstrPGMID As String = "OT0310"
    ''' <summary>
    ''' Starts as Nothing, and both fncStartMain and fncInitDB dereference it at once, so it has to
    ''' be assigned before either is called.
    ''' </summary>
    Public gobjCommDB As clsCommDB.mclsCommDB = Nothing
    ''' <summary>
    ''' These shared lookup objects have no connection until fncInitDB copies gobjCommDB's
    ''' connection into each of them. It also gives them the gobjCommDB object itself.
    ''' </summary>
    Public gobjTanto As New clsTANTO.mclsTANTO
    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjSYOHN As New clsSYOHN.mclsSYOHN
    Public gobjSName As New clsSNAME.mclsSNAME
    Public gFrmMs_Get As New frmMASTER_GET.mfrmMASTER_GET
    Public gobjPassWord As New cls共通.mFrmPassWord
    Public gobj共通JAN As New cls共通.mClsＪＡＮ管理

    ''' <summary>
    ''' The gintIni/gstrIni fields through gintIni下代表示 keep their defaults until fncStartMain copies
    ''' them from gobjCommDB.Xml初期設定. gintIni会社 must be set before fncInitDB, which uses it as the
    ''' company key for every lookup.
    ''' </summary>
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintIni複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gintIni週開始曜日 As Integer
    Public gstrIniプリンター As String = ""
    Public gintIni合計検証 As Integer
    Public gintIni複数実行 As Integer
    Public gintIni履歴実行 As Integer
    Public gintIniMATE As Integer
    Public gintIni発仕分配 As Integer
    Public gintIni伝票変更Pass As Integer
    Public gintIni伝票削除Pass As Integer
    Public gintIni下代表示 As Integer
    ''' <summary>
    ''' Set by fncStartMain to the folder the executable started from, and passed on to
    ''' gobjCommDB.mstrPATH.
    ''' </summary>
    Public gstrAPL_PATH As String

    ''' <summary>
    ''' Loaded by fncInitDB from the other-name entry MAIN 999, SUB 40 for the company, and stays 0
    ''' when that entry is not found.
    ''' </summary>
    Public gintSyohnTenpoLock As Integer = 0

    ''↓↓2008/07/04 1360_帳票出力改良対応①(全行モデル(NO32)) ↓↓
    Public gintDispSort_03 As Integer = 0
    ''' <summary>
    ''' Each sort value is reset to 0 and then loaded by fncInitDB from SUB codes 101 to 114. The
    ''' codes map to the suffixes in the order 03, 07, 06, 05, 08, 09, 14, 22, 23, 1308, 1306, 1303,
    ''' 10, 04, not numerically.
    ''' </summary>
    Public gintDispSort_07 As Integer = 0
    Public gintDispSort_06 As Integer = 0
    Public gintDispSort_05 As Integer = 0
    Public gintDispSort_08 As Integer = 0
    Public gintDispSort_09 As Integer = 0
    Public gintDispSort_14 As Integer = 0
    Public gintDispSort_22 As Integer = 0
    Public gintDispSort_23 As Integer = 0
    Public gintDispSort_1308 As Integer = 0
    Public gintDispSort_1306 As Integer = 0
    Public gintDispSort_1303 As Integer = 0
    Public gintDispSort_10 As Integer = 0
    Public gintDispSort_04 As Integer = 0
    ''↑↑2008/07/04 1360_帳票出力改良対応①(全行モデル(NO32)) ↑↑

    Public gintSTART_Date As Integer
    ''' <summary>
    ''' With gintSTART_Date above, records mintSYSDATE and mintSYSDATE_Time as pfcGetSysdate leaves
    ''' them during fncInitDB.
    ''' </summary>
    Public gintSTART_Time As Integer

    Public Const C_DIR_LABEL As String = "\Label"

    Public gcolFフリー As System.Drawing.Color = Color.Black
    Public gcolF全選択 As System.Drawing.Color = Color.FromArgb(40, 255, 40)
    Public gcolF全解除 As System.Drawing.Color = Color.FromArgb(255, 130, 0)
    Public gcolF削除 As System.Drawing.Color = Color.FromArgb(255, 0, 130)
    Public gcolF印字 As System.Drawing.Color = Color.FromArgb(0, 130, 255)

    Public gcolBフリー As System.Drawing.Color = Color.FromArgb(235, 235, 235)
    Public gcolB新規 As System.Drawing.Color = Color.FromArgb(190, 255, 190)
    Public gcolB変更 As System.Drawing.Color = Color.FromArgb(255, 255, 190)
    Public gcolB削除 As System.Drawing.Color = Color.FromArgb(255, 190, 255)
    Public gcolB印字 As System.Drawing.Color = Color.FromArgb(190, 255, 255)

    Public gdecYoko As Decimal
    Public gdecTate As Decimal

    Public gdtbPrint As DataTable

    '------------------------------------------------------------------------------------------
    ' 機能      : アプリケーションの環境情報を設定する
    ' 返り値    : Boolean     True = 成功  False = 失敗
    '------------------------------------------------------------------------------------------
    Function fncStartMain() As Boolean
        Const C_MSG_NO_STARTERR As String = "プログラム開始できませんでした。強制終了いたします。"
        Dim strMSG As String = ""

        ' The path is stored in gobjCommDB before pfc共通開始 runs, so it is already in place for the
        ' common start.
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH
        '◇ 初期処理
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            ' On a failed common start the user is told and False is returned before any gintIni
            ' field is touched, so those fields keep their earlier values.
            strMSG = C_MSG_NO_STARTERR
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' A plain copy with no validation, so each global takes exactly what Xml初期設定 holds.
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintIni複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni合計検証 = gobjCommDB.Xml初期設定.Xml合計検証
        gintIni複数実行 = gobjCommDB.Xml初期設定.Xml複数実行
        gintIni履歴実行 = gobjCommDB.Xml初期設定.Xml履歴実行
        gintIniMATE = gobjCommDB.Xml初期設定.XmlMATE
        gintIni発仕分配 = gobjCommDB.Xml初期設定.Xml発仕分配
        gintIni伝票変更Pass = gobjCommDB.Xml初期設定.Xml伝票変更Pass
        gintIni伝票削除Pass = gobjCommDB.Xml初期設定.Xml伝票削除Pass
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示

        Return True


    End Function

    ''' <summary>
    ''' Returns an empty string on success or the message to show on failure, so callers test for ""
    ''' rather than a Boolean. Only a failed connection returns early; each later setting lookup
    ''' that fails just leaves its value at 0. fncStartMain must have run first, because gintIni会社
    ''' is the lookup key.
    ''' </summary>
    Function fncInitDB() As String
        Dim strMsg As String

        '◇接続チェック
        If gobjCommDB.mcnnMate.State = ConnectionState.Closed Then
            ' The connection is opened only when closed; an already open one is reused as is.
            If gobjCommDB.pfcDBOpen() = False Then
                strMsg = "データベースに接続できませんでした。強制終了いたします。"
                Return strMsg
            End If
        End If

        ' Every lookup object receives the same connection object as gobjCommDB, so they all work
        ' through one connection.
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjSYOHN.mcnnMate = gobjCommDB.mcnnMate
        gobjSName.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mobjcommDB = gobjCommDB
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjSYOHN.mobjcommDB = gobjCommDB
        gobjSName.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn = gobjCommDB

        ' The return value is ignored, so the start stamps take whatever the mintSYSDATE fields
        ' hold afterwards.
        Call gobjCommDB.pfcGetSysdate()

        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' A separate lookup instance is used for settings, so the contents of gobjSName's own
        ' mudtSNAME are left as they were.
        Dim objSName As New clsSNAME.mclsSNAME
        With objSName
            .mcnnMate = gobjCommDB.mcnnMate
            .mobjcommDB = gobjCommDB
            '会社・店舗単位
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 40
            ' Reset before the lookup so a missing entry leaves 0 rather than a value from an
            ' earlier call.
            gintSyohnTenpoLock = 0
            If .fncその他名_get() = True Then
                gintSyohnTenpoLock = .mudtSNAME(0).mdecVALUE1
            End If
            ' Copied into gobjSYOHN so that object carries the same value as the global.
            gobjSYOHN.mintSyohnTenpoLock = gintSyohnTenpoLock
        End With


        ''↓↓2008/07/04 1360_帳票出力改良対応①(全行モデル(NO32)) ↓↓
        gintDispSort_03 = 0
        gintDispSort_07 = 0
        gintDispSort_06 = 0
        gintDispSort_05 = 0
        gintDispSort_08 = 0
        gintDispSort_09 = 0
        gintDispSort_14 = 0
        gintDispSort_22 = 0
        gintDispSort_23 = 0
        gintDispSort_1308 = 0
        gintDispSort_1306 = 0
        gintDispSort_1303 = 0
        gintDispSort_10 = 0
        gintDispSort_04 = 0
        With objSName
            '会社・店舗単位
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            ' KAISYA and MAIN stay as set above, and only SUB changes between lookups. A failed
            ' lookup leaves that sort value at the 0 set just before.
            .mudtSNAME(0).mlngSUB = 101
            If .fncその他名_get() = True Then
                gintDispSort_03 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 102
            If .fncその他名_get() = True Then
                gintDispSort_07 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 103
            If .fncその他名_get() = True Then
                gintDispSort_06 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 104
            If .fncその他名_get() = True Then
                gintDispSort_05 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 105
            If .fncその他名_get() = True Then
                gintDispSort_08 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 106
            If .fncその他名_get() = True Then
                gintDispSort_09 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 107
            If .fncその他名_get() = True Then
                gintDispSort_14 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 108
            If .fncその他名_get() = True Then
                gintDispSort_22 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 109
            If .fncその他名_get() = True Then
                gintDispSort_23 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 110
            If .fncその他名_get() = True Then
                gintDispSort_1308 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 111
            If .fncその他名_get() = True Then
                gintDispSort_1306 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 112
            If .fncその他名_get() = True Then
                gintDispSort_1303 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 113
            If .fncその他名_get() = True Then
                gintDispSort_10 = .mudtSNAME(0).mdecVALUE1
            End If
            .mudtSNAME(0).mlngSUB = 114
            If .fncその他名_get() = True Then
                gintDispSort_04 = .mudtSNAME(0).mdecVALUE1
            End If
        End With
        With gFrmMs_Get
            If CInt(Replace(.ProductVersion, ".", "")) >= 2000 Then
                .intDispSort_03 = gintDispSort_03
                .intDispSort_07 = gintDispSort_07
                .intDispSort_06 = gintDispSort_06
                .intDispSort_05 = gintDispSort_05
                .intDispSort_08 = gintDispSort_08
                .intDispSort_09 = gintDispSort_09
                .intDispSort_14 = gintDispSort_14
                .intDispSort_22 = gintDispSort_22
                .intDispSort_23 = gintDispSort_23
                .intDispSort_1308 = gintDispSort_1308
                .intDispSort_1306 = gintDispSort_1306
                .intDispSort_1303 = gintDispSort_1303
                .intDispSort_10 = gintDispSort_10
                .intDispSort_04 = gintDispSort_04
            End If
        End With
        ''↑↑2008/07/04 1360_帳票出力改良対応①(全行モデル(NO32)) ↑↑

        Return ""

    End Function

    ''' <summary>
    ''' Returns the longest leading part of strSorce whose Shift_JIS byte count fits intWidth,
    ''' trying one character shorter each pass. For "あいうA" (7 bytes) with width 5, the full text at
    ''' 7 and "あいう" at 6 are too wide, so "あい" at 4 bytes is returned. Empty input returns empty. If
    ''' not even the first character fits, that character is still returned because the loop ends on
    ''' it.
    ''' </summary>
    Function fncTrimByteSize(ByVal strSorce As String, ByVal intWidth As Integer) As String

        Dim intWKStr As Integer
        Dim intWKWidth As Integer
        Dim strRet As String

        strRet = strSorce
        For intWKStr = strSorce.Length To 1 Step -1

            strRet = strSorce.Substring(0, intWKStr)
            ' Shift_JIS counts full-width characters as two bytes and ASCII as one, which is why
            ' width is measured through the encoding rather than Length.
            intWKWidth = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strRet)

            'Chrの有無で桁数が変わるため、現時点の文字列が指定文字数内ならBreak
            If intWKWidth <= intWidth Then
                Exit For
            End If

        Next

        Return strRet

    End Function

    ''' <summary>
    ''' Strips commas, slashes and colons before CInt, so "1,234" gives 1234, a yyyy/MM/dd text
    ''' gives the yyyyMMdd number, and "12:30" gives 1230. Nothing or blank gives 0. Any other
    ''' non-numeric text makes CInt raise its conversion error to the caller.
    ''' </summary>
    Function fncCheck_CInt(ByVal strValue As String) As Integer

        Const C_KAN1 = ","
        Const C_KAN2 = "/"
        Const C_KAN3 = ":"

        Dim strWk1 As String
        If strValue Is Nothing Or Trim(strValue) = "" Then
            Return 0
        Else
            strWk1 = Replace(strValue, C_KAN1, "")
            strWk1 = Replace(strWk1, C_KAN2, "")
            strWk1 = Replace(strWk1, C_KAN3, "")
            Return CInt(strWk1)
        End If

    End Function

    ''' <summary>
    ''' Same stripping as fncCheck_CInt, but converted with CDec so a decimal point survives:
    ''' "1,234.5" gives 1234.5.
    ''' </summary>
    Function fncCheck_CDec(ByVal strValue As String) As Decimal

        Const C_KAN1 = ","
        Const C_KAN2 = "/"
        Const C_KAN3 = ":"

        Dim strWk1 As String
        If strValue Is Nothing Or Trim(strValue) = "" Then
            Return 0
        Else
            strWk1 = Replace(strValue, C_KAN1, "")
            strWk1 = Replace(strWk1, C_KAN2, "")
            strWk1 = Replace(strWk1, C_KAN3, "")
            Return CDec(strWk1)
        End If

    End Function

    ''' <summary>
    ''' Shows the calendar dialog for the control passed as sender and does nothing when that
    ''' control is disabled. The text is written only when the dialog sets mblnOutFlag, so closing
    ''' without a choice keeps the old text. The yyyy/MM/dd text it writes is the form fncCheck_CInt
    ''' turns into a yyyyMMdd integer.
    ''' </summary>
    Sub subShowCalendar(ByVal sender As Object)
        Dim ctl As Control = CType(sender, Control)

        If ctl.Enabled = True Then
            mFrmMCalender.ShowDialog()
            If mFrmMCalender.mblnOutFlag = True Then
                ctl.Text = Format(mFrmMCalender.mdtmOutDate, "yyyy/MM/dd")
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------
    ' 機能      : ＪＡＮ付加・変換を行う
    ' 返り値    : Boolean = True : 正常  False : エラー
    '------------------------------------------------------------------------------------------
    Function fncCheckJAN_Tool(ByVal strJanValue As String, ByVal blnChk_Cancel As Boolean) As Boolean

        ' Starts as False, so every path that sets a message returns False.
        fncCheckJAN_Tool = False
        Dim strMSG As String = ""

        ' VB's = on strings treats Nothing as "", so Nothing also takes this branch, and a value
        ' of only zeros counts as no input. Non-numeric text makes CLng throw before any message
        ' is set.
        If strJanValue = "" OrElse CLng(strJanValue) = 0 Then
            strMSG = "商品コードの入力がありません"
        Else

            With gobj共通JAN
                ' The code is stored in the shared gobj共通JAN object, so its mlngInJAN keeps the
                ' last checked value after this call.
                .mlngInJAN = CLng(strJanValue)
                'チェックディジットチェック
                If .fncＪＡＮ_Chk() = True Then
                    'ＯＫ
                    fncCheckJAN_Tool = True
                Else
                    strMSG = "商品コードのチェックディジット エラー"
                End If
            End With
        End If

        If strMSG <> "" Then
            ' blnChk_Cancel True only suppresses the message box; the Boolean result is the same
            ' either way.
            If blnChk_Cancel = False Then
                MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

    End Function

    ''' <summary>
    ''' Splits strDATA at intBYTE Shift_JIS bytes and returns a two-element array. Nothing or ""
    ''' (equal under VB's = on strings) gives two empty strings, and text that fits gives the whole
    ''' text with an empty second element. The second element takes every remaining byte, so it is
    ''' not limited to intBYTE.
    ''' </summary>
    Function GetByteCutStr12(ByVal strDATA As String, ByVal intBYTE As Integer) As String()
        Dim intCHK As Integer
        Const C_KUTEN As String = "・"
        Dim intChrOrFlag As Integer = 0

        Dim strREC As String() = {"", ""}

        Dim encSJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        If strDATA = Nothing Then
        Else

            'データのバイト数を取得
            intCHK = encSJIS.GetByteCount(strDATA)

            If intCHK <= intBYTE Then
                strREC(0) = strDATA
            Else

                ' Cutting works on the byte array, so the split point is a byte count rather than
                ' a character count.
                Dim bytWk As Byte() = encSJIS.GetBytes(strDATA)

                '先頭をセット
                strREC(0) = encSJIS.GetString(bytWk, 0, intBYTE)

                ' A trailing "・" that takes more than intBYTE bytes is the sign that the cut fell
                ' inside a two-byte character; a real "・" ending at the cut fits. The cut then
                ' moves back one byte, and the flag carries that byte into the second line.
                If strREC(0).EndsWith(C_KUTEN) = True AndAlso encSJIS.GetByteCount(strREC(0)) > intBYTE Then
                    ' For "あいう" with intBYTE 3, the cut lands inside "い". When the check fires,
                    ' the first line becomes "あ" (2 bytes) and the second line starts at byte 2.
                    strREC(0) = encSJIS.GetString(bytWk, 0, intBYTE - 1)
                    intChrOrFlag = 1
                End If

                '二行目をセット
                strREC(1) = encSJIS.GetString(bytWk, intBYTE - intChrOrFlag, intCHK - intBYTE + intChrOrFlag)

            End If

        End If

        Return strREC

    End Function

End Module
