Imports System.Data.OracleClient

Namespace clsSNAME

    ''' <summary>
    ''' Holds one lookup key and its result. fncその他名_get uses only element 0 of mudtSNAME.
    ''' </summary>
    Public Structure udtSNAME
        Public mintKAISYA As Integer
        Public mintMAIN As Integer
        Public mlngSUB As Long
        Public mdecVALUE1 As Decimal
    End Structure

    'その他名称マスター
    Public Class mclsSNAME
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mudtSNAME(0) As udtSNAME

        'mudtSNAME(0) の会社・主・副で VALUE1 を読む（無い時は False）
        Public Function fncその他名_get() As Boolean
            ' The key values go in as bind variables. NVL turns a null VALUE1 into 0, so a row
            ' with no value returns True with 0. When no row exists, the method returns False and
            ' mdecVALUE1 is left unchanged.
            Dim cmd As New OracleCommand("select NVL(VALUE1,0) from SNAME where KAISYA = :KAISYA and MAIN = :MAIN and SUB = :SUB", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mudtSNAME(0).mintKAISYA)
            cmd.Parameters.AddWithValue("MAIN", mudtSNAME(0).mintMAIN)
            cmd.Parameters.AddWithValue("SUB", mudtSNAME(0).mlngSUB)
            Using dr As OracleDataReader = cmd.ExecuteReader()
                If dr.Read() = False Then Return False
                mudtSNAME(0).mdecVALUE1 = CDec(dr.Item(0))
            End Using
            Return True
        End Function
    End Class

End Namespace
