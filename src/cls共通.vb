Namespace cls共通

    'ＪＡＮコード
    Public Class mClsＪＡＮ管理
        Public mlngInJAN As Long

        'チェックディジット（モジュラス10、右から3・1の重み）が正しい時 True
        Public Function fncＪＡＮ_Chk() As Boolean
            Dim strJAN As String = mlngInJAN.ToString
            Dim intSum As Integer = 0
            For i As Integer = 1 To strJAN.Length - 1
                ' Digits are weighted from the right, skipping the check digit: 3 for the nearest,
                ' then 1, alternating. For 96385074 the weighted sum of 9638507 is 86, giving (10
                ' - 6) Mod 10 = 4, which matches the last digit.
                intSum += CInt(strJAN.Substring(strJAN.Length - 1 - i, 1)) * If(i Mod 2 = 1, 3, 1)
            Next
            Return (10 - intSum Mod 10) Mod 10 = CInt(strJAN.Substring(strJAN.Length - 1))
        End Function
    End Class

End Namespace
