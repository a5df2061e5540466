Imports System.Data.OracleClient

Namespace clsTANTO

    '担当者マスター
    Public Class mclsTANTO
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKAISYA As Integer
        Public mlngCD As Long
        Public mstrTANTO_Name As String = ""
        Public mintPassWord As Integer
        Public mintLevel As Integer

        '担当者の存在チェック（有れば名称・パスワード・レベルを設定）
        Public Function fncTANTO_Check() As Boolean
            ' NVL maps a null PASS to 0. frmOT0310 treats 0 as "no password set", so such staff
            ' pass without the password dialog.
            Dim cmd As New OracleCommand("select NVL(NM,' '), NVL(PASS,0), NVL(KENGEN,0) from TANTO where KAISYA = :KAISYA and CD = :CD", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            cmd.Parameters.AddWithValue("CD", mlngCD)
            Using dr As OracleDataReader = cmd.ExecuteReader()
                ' With no matching row, the name, password and level keep whatever the previous
                ' lookup left.
                If dr.Read() = False Then Return False
                mstrTANTO_Name = dr.Item(0).ToString
                mintPassWord = CInt(dr.Item(1))
                mintLevel = CInt(dr.Item(2))
            End Using
            Return True
        End Function
    End Class

End Namespace
