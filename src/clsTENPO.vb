Imports System.Data.OracleClient

Namespace clsTENPO

    '店舗マスター
    Public Class mclsTENPO
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer

        '会社の店舗を店舗コード順に CD, NM 列へ読み込む
        Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
            Dim cmd As New OracleCommand("select CD, NVL(NM,' ') as NM from TENPO where KAISYA = :KAISYA order by CD", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            ' Clear removes old rows but keeps the columns. Load with OverwriteChanges fills CD
            ' and NM, creating those columns if the table has none. The method returns True
            ' whenever no exception is thrown.
            dtb.Clear()
            Using dr As OracleDataReader = cmd.ExecuteReader()
                dtb.Load(dr, LoadOption.OverwriteChanges)
            End Using
            Return True
        End Function
    End Class

End Namespace
