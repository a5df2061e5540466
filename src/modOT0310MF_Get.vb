''' <summary>
''' Keeps TENPO data in shared module-level DataTables and looks up names in them by code.
''' subMF_Index_Get_Tenpo creates gdtbTENPO and gdtbTENPOaddr once, each keyed on an integer CD with
''' an NM column. It then refills the first through gobjTenpo and the second from a TENPO query, and
''' can optionally bind a ComboBox to the first. fncGetNM_MyTable relies on that primary key for its
''' Rows.Find lookup, and fncGet_DataTable runs SQL through the shared command and connection of
''' gobjCommDB.
''' </summary>
Module modOT0310MF_Get
    Public Const C_NM_NG As String = "未登録"            ' 名称なしメッセージ定数
    ''' <summary>
    ''' 担当者名称のDataTable
    ''' </summary>
    ''' <remarks></remarks>
    Public gdtbTANTO As DataTable

    Public gdtbTENPO As DataTable
    Public gdtbTENPOaddr As DataTable
    Public Sub subMF_Index_Get_Tenpo(Optional ByRef ctrl As ComboBox = Nothing)
        Dim cls As clsTENPO.mclsTENPO
        ' One-element key array reused for both tables; setting PrimaryKey is what lets
        ' fncGetNM_MyTable call Rows.Find on them.
        Dim columnArray() As DataColumn = New DataColumn(0) {}
        If gdtbTENPO Is Nothing Then
            gdtbTENPO = New DataTable
            columnArray(0) = gdtbTENPO.Columns.Add("CD", GetType(Integer))
            gdtbTENPO.PrimaryKey = columnArray
            gdtbTENPO.Columns.Add("NM", GetType(String))
        End If
        cls = gobjTenpo
        cls.mintKAISYA = gintIni会社
        cls.fncSQL_DataTable_Index_Get(gdtbTENPO)
        cls = Nothing

        If ctrl IsNot Nothing Then
            With ctrl
                .DataSource = gdtbTENPO
                .DisplayMember = "NM"
            End With
        End If

        Dim strSQL As String
        '----------------------------------------------
        '明細表示データdtb 作成
        '----------------------------------------------
        If gdtbTENPOaddr Is Nothing Then
            gdtbTENPOaddr = New DataTable
            columnArray(0) = gdtbTENPOaddr.Columns.Add("CD", GetType(Integer))
            gdtbTENPOaddr.PrimaryKey = columnArray
            gdtbTENPOaddr.Columns.Add("NM", GetType(String))
        End If
        strSQL = ""
        strSQL &= " select "
        strSQL &= "   NVL(CD   ,  0 ) as CD "
        strSQL &= "  ,NVL(ADDR1, ' ') as NM "
        strSQL &= " from TENPO"
        strSQL &= " where KAISYA = " & gintIni会社.ToString()
        strSQL &= " order by CD"
        fncGet_DataTable(strSQL, gdtbTENPOaddr)
    End Sub
    Public Function fncGetNM_MyTable(ByVal dtb As DataTable, ByVal objCD As Object) As String
        Dim ary(0) As Object
        Dim row As DataRow
        Dim strNM As String

        ' A Nothing table yields an empty string, whereas a code with no matching row yields
        ' C_NM_NG.
        fncGetNM_MyTable = ""
        '-----------------------------------------
        '引数チェック
        '-----------------------------------------
        If dtb Is Nothing Then
            Exit Function
        End If

        '-----------------------------------------
        '名称取得
        '-----------------------------------------
        strNM = C_NM_NG
        ary(0) = objCD
        row = dtb.Rows.Find(ary)
        If row Is Nothing = False Then
            strNM = row("NM").ToString
        End If
        fncGetNM_MyTable = strNM
    End Function
    Public Function fncGet_DataTable(ByVal strSQL As String, _
                                     ByRef DBTable As DataTable) As Boolean
        Dim isSucceed As Boolean = False
        Dim dr As System.Data.OracleClient.OracleDataReader = Nothing

        ' The table is cleared first, so after a failed query none of the earlier rows remain and
        ' the caller learns of the failure only from the False result.
        DBTable.Clear()

        Try
            With gobjCommDB.mcmdMate
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
            End With

            dr = gobjCommDB.mcmdMate.ExecuteReader()
            ' With a primary key present, OverwriteChanges replaces any row whose CD matches
            ' instead of adding a duplicate.
            DBTable.Load(dr, LoadOption.OverwriteChanges)
            isSucceed = True

        Catch ex As Exception
            isSucceed = False
        End Try

        ' This runs after both success and failure, so the reader is not left open on the shared
        ' connection.
        If dr Is Nothing = False AndAlso dr.IsClosed = False Then
            dr.Close()
        End If

        Return (isSucceed)
    End Function
End Module
