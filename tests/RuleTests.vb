' The rules that the jobs rest on: the JAN check digit, date completion, the shelf label's name split.
Public Class RuleTests

    <Theory>
    <InlineData(4901234567894L, True)>
    <InlineData(4500000000018L, True)>
    <InlineData(45123450L, True)>
    <InlineData(4901234567890L, False)>
    <InlineData(45123451L, False)>
    Public Sub JanCheckDigit(lngJAN As Long, blnOK As Boolean)
        ' The valid codes fit the EAN weighting. For 4901234567894 the first twelve digits give 24
        ' + 3×34 = 126, and 10 − 6 = 4. For the eight-digit 45123450, 3×13 + 11 = 50, so the check
        ' digit is 0.
        Dim objJAN As New cls共通.mClsＪＡＮ管理 With {.mlngInJAN = lngJAN}
        Assert.Equal(blnOK, objJAN.fncＪＡＮ_Chk())
    End Sub

    <Fact>
    Public Sub DateCompletion()
        Using frm As New frmOT0310
            Dim ym As String = Today.ToString("yyyy/MM/")
            ' Short input is filled from today: one digit is the day, four are month and day, and
            ' a two-digit year takes today's century. The 30th of February and nine digits both
            ' give "".
            Assert.Equal(ym & "07", frm.fcCheckDate("7"))
            Assert.Equal(Today.Year & "/03/04", frm.fcCheckDate("0304"))
            Assert.Equal(Today.ToString("yyyy").Substring(0, 2) & "27/01/31", frm.fcCheckDate("27/01/31"))
            Assert.Equal("2027/02/28", frm.fcCheckDate("20270228"))
            Assert.Equal(Today.ToString("yyyy/MM/dd"), frm.fcCheckDate(""))
            Assert.Equal("", frm.fcCheckDate("20270230"))
            Assert.Equal("", frm.fcCheckDate("123456789"))
        End Using
    End Sub

    <Fact>
    Public Sub ShelfNameSplitAtShiftJisBytes()
        ' Double-byte characters count two Shift_JIS bytes, so 13 of them fill 26. Twenty-five
        ' letters leave no room for あ, and 24 letters plus ・ fill 26 exactly.
        Assert.Equal({"特選和風幕の内弁当大盛りご", "飯付き"}, GetByteCutStr12("特選和風幕の内弁当大盛りご飯付き", 26))
        Assert.Equal({"ABCDEFGHIJKLMNOPQRSTUVWXY", "あい"}, GetByteCutStr12("ABCDEFGHIJKLMNOPQRSTUVWXYあい", 26))
        Assert.Equal({"ABCDEFGHIJKLMNOPQRSTUVWX・", "あ"}, GetByteCutStr12("ABCDEFGHIJKLMNOPQRSTUVWX・あ", 26))
        Assert.Equal({"おにぎり 鮭", ""}, GetByteCutStr12("おにぎり 鮭", 26))
    End Sub
End Class
