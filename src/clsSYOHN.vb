Imports System.Data.OracleClient

Namespace clsSYOHN

    Public Structure udtSYOHN
        Public mintKAISYA As Integer
        Public mintTENPO As Integer
        Public mlngCD As Long
        Public mintDELDATE As Integer
        Public mstrNM As String
        Public mdecUKIN As Decimal
        Public mdecUKINS As Decimal
    End Structure

    '商品マスター
    Public Class mclsSYOHN
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        ' 0 = 商品マスターは全店共通、0以外 = 店舗別
        Public mintSyohnTenpoLock As Integer
        ''' <summary>
        ''' The array is declared without bounds, so the caller must size it before calling
        ''' fnc商品_get. That method reads and writes only element 0.
        ''' </summary>
        Public mudtSYOHN() As udtSYOHN

        'mudtSYOHN(0) の会社・店舗・コードで商品を読む（無い時は False）
        Public Function fnc商品_get() As Boolean
            Dim strSQL As String = "select NVL(NM,' '), NVL(UKIN,0), NVL(UKINS,0), NVL(DELDATE,0) from SYOHN" _
                                 & " where KAISYA = :KAISYA and CD = :CD"
            ' When the lock is 0, the store filter is left out and every store's row for the code
            ' matches. Only the first row is read, so order by TENPO makes the lowest store number
            ' win.
            If mintSyohnTenpoLock <> 0 Then strSQL &= " and TENPO = :TENPO"
            Dim cmd As New OracleCommand(strSQL & " order by TENPO", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mudtSYOHN(0).mintKAISYA)
            cmd.Parameters.AddWithValue("CD", mudtSYOHN(0).mlngCD)
            cmd.Parameters.AddWithValue("TENPO", mudtSYOHN(0).mintTENPO)
            Using dr As OracleDataReader = cmd.ExecuteReader()
                ' No row returns False and leaves element 0 untouched. For a found row, NVL
                ' replaces nulls with ' ' or 0; for example, a null price reads as 0.
                If dr.Read() = False Then Return False
                mudtSYOHN(0).mstrNM = dr.Item(0).ToString
                mudtSYOHN(0).mdecUKIN = CDec(dr.Item(1))
                mudtSYOHN(0).mdecUKINS = CDec(dr.Item(2))
                mudtSYOHN(0).mintDELDATE = CInt(dr.Item(3))
            End Using
            Return True
        End Function
    End Class

End Namespace
