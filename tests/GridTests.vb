Imports System.IO

' Jobs 3 to 9, 13 and 15: typed rows, product search, date cells, row exclusion, CSV import,
' extract, calendar, clear, keys and guidance.
Public Class GridTests
    Inherits FormTest

    <Fact>
    Public Sub TypedCode_FillsRow_AddsStarRow_ShowsPrint()
        Typed("4901234567894")
        ' After a valid code the row is filled from the product data. The expected UKINS 129.6 is
        ' UKIN 120 times 1.08, the same ratio as 580 and 626.4 in the print tests. S_DATE starts
        ' at today and SKIGEN three months later.
        Assert.Equal({"おにぎり 鮭", "1個", "小麦・乳", "120", "129.6", "1", "", Today.ToString("yyyy/MM/dd"), Today.AddMonths(3).ToString("yyyy/MM/dd")},
                     {g(0, "NM").Text, g(0, "TANI").Text, g(0, "YOURYOU").Text, g(0, "UKIN").Text, g(0, "UKINS").Text, g(0, "MAISUU").Text, g(0, "LBDATA").Text, g(0, "S_DATE").Text, g(0, "SKIGEN").Text})
        ' MaxMRows also counts the new "*" row, so one filled row gives 2, and both count labels
        ' read 1.
        Assert.Equal(2, g.MaxMRows)
        Assert.Equal({"1", "*"}, {g.RowHeaders(0, 0, 0).Caption, g.RowHeaders(1, 0, 0).Caption})
        Assert.Equal({"1", "1"}, {frm.lbl選択件数.Text, frm.lbl抽出件数.Text})
        ' Once a row exists, the store field is locked and btn12 and btn09 are shown.
        Assert.False(frm.txtTenpo.Enabled)
        Assert.True(frm.btn12.Visible And frm.btn09.Visible)
        ' After the code is taken, the active cell moves on to S_DATE.
        Assert.Equal("S_DATE", g.ActiveCellKey)
        ' a product without label data keeps the master's name
        Click(g, 60, JanY(1))
        Typed("4500000000025")
        Assert.Equal({"手作りポテトサラダ", "無し"}, {g(1, "NM").Text, g(1, "LBDATA").Text})
    End Sub

    <Fact>
    Public Sub TypedCode_WrongCheckDigitUnknownOrDeletedIsRefused()
        ' 4901234567890 differs from the valid 4901234567894 only in its last digit, so the
        ' check-digit rule alone refuses it. Focus stays on JAN and no row is added.
        Typed("4901234567890")
        Assert.Equal({"商品コードのチェックディジット エラー"}, Messages)
        Assert.Equal({"JAN", "1"}, {g.ActiveCellKey, g.MaxMRows.ToString})
        ' 4500000000056 and 4500000000032 both have correct check digits (for the first, 4 +
        ' 3×(5+5) = 34, so the digit is 6), so the lookup decides, not the digit rule. No message
        ' box appears, and focus stays on JAN.
        Typed("4500000000056")
        Assert.Empty(Messages)
        Assert.Equal({"JAN", "未登録"}, {g.ActiveCellKey, g(0, "NM").Text})
        ' Blanking NM first means that the 未登録 seen next comes from the second code and is not
        ' left over from the first.
        g(0, "NM").Value = ""
        Typed("4500000000032")
        ' MaxMRows staying at 1 shows that a refused code adds no "*" row.
        Assert.Equal({"JAN", "未登録", "1"}, {g.ActiveCellKey, g(0, "NM").Text, g.MaxMRows.ToString})
    End Sub

    <Fact>
    Public Sub BackwardMovePassesUnchecked()
        Typed("4901234567894")
        ' With the caret at position 0, Left leaves the cell backwards. "1399" is no valid month
        ' and day, yet no message appears and the text stays as typed.
        ed.Text = "1399"
        ed.Select(0, 0)
        Press(ed, Keys.Left)
        Assert.Empty(Messages)
        Assert.Equal({"JAN", "1399"}, {g.ActiveCellKey, g(0, "S_DATE").Text})
    End Sub

    <Fact>
    Public Sub ProductSearch_HomeOrDoubleClickOnJan_PickFillsCode()
        ' Home on ed opens the product search. The answer types 鮭 into its first text box and then
        ' picks 4901234567894, after which focus skips to MAISUU.
        Press(ed, Keys.Home, Type("鮭", Pick("4901234567894")))
        Assert.Equal({"4901234567894", "おにぎり 鮭", "MAISUU"}, {g(0, "JAN").Text, g(0, "NM").Text, g.ActiveCellKey})
        ' Two clicks at one point make a double-click on row 1's JAN cell. The dialog opened by
        ' the second click gets an empty search text and a pick.
        Click(g, 60, JanY(1))
        Click(g, 60, JanY(1), Type("", Pick("4500000000018")))
        ' MaxMRows 3 means two filled rows plus the "*" row.
        Assert.Equal({"4500000000018", "MAISUU", "3"}, {g(1, "JAN").Text, g.ActiveCellKey, g.MaxMRows.ToString})
    End Sub

    <Fact>
    Public Sub DateCells_ShortInputCompleted_BestBeforeOutOfRangeRefused()
        Typed("4901234567894")
        ' "1231" is completed with the current year, as in the date-completion rule.
        Typed("1231")
        Assert.Equal(Today.Year & "/12/31", g(0, "S_DATE").Text)
        g.ActiveCellKey = "SKIGEN"
        ' The best-before date must lie between today and exactly two years ahead. Yesterday and
        ' two years plus one day are each refused with their own message, and focus stays in
        ' SKIGEN.
        Typed(Today.AddDays(-1).ToString("yyyyMMdd"))
        Assert.Equal({"本日より前の日付です。 確認して下さい。"}, Messages)
        Typed(Today.AddYears(2).AddDays(1).ToString("yyyyMMdd"))
        Assert.Equal({"本日より２年以降の日付です。 確認して下さい。"}, Messages)
        Assert.Equal("SKIGEN", g.ActiveCellKey)
        ' A six-digit yyMMdd entry of the last allowed day is accepted and widened to yyyy/MM/dd,
        ' and focus moves on to UKIN.
        Typed(Today.AddYears(2).ToString("yyMMdd"))
        Assert.Equal({"UKIN", Today.AddYears(2).ToString("yyyy/MM/dd")}, {g.ActiveCellKey, g(0, "SKIGEN").Text})
    End Sub

    <Fact>
    Public Sub RowHeaderClick_MarksAndUnmarksRow()
        Typed("4901234567894")
        Click(g, 60, JanY(1))
        Typed("4500000000018")
        ' A click at x 10 hits the row header. The first click sets chkDelete on row 0 and greys
        ' the row, and lbl選択件数 drops from 2 to 1 because a marked row is not counted.
        Click(g, 10, JanY(0) - 20)
        Assert.Equal({"1", "1"}, {g(0, "chkDelete").Value.ToString, frm.lbl選択件数.Text})
        Assert.Equal(Color.Silver, g.MRows(0).BackColor)
        ' A second header click clears the mark, the row turns white again and the count returns
        ' to 2.
        Click(g, 10, JanY(0))
        Assert.Equal({"0", "2"}, {g(0, "chkDelete").Value.ToString, frm.lbl選択件数.Text})
        Assert.Equal(Color.White, g.MRows(0).BackColor)
    End Sub

    <Fact>
    Public Sub CsvImport_FillsGrid_RowsPrint_BadFileRefused()
        Dim strCsv As String = Path.GetTempPath & "ot0310.csv"
        Dim openFile As Func(Of String, Action(Of Form)) =
            Function(p) Sub(f)
                            ' F5 opens a file dialog. The answer types the path into its editable
                            ' combo box and clicks its Open button, matched by the English or the
                            ' Japanese caption.
                            f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = p
                            f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "開く").PerformClick()
                        End Sub
        ' The Shift_JIS file gives the code in the second field and the count in the third. The
        ' leading zero of 04500000000018 is dropped on import.
        File.WriteAllText(strCsv, "3,4901234567894,2" & vbCrLf & "1,04500000000018,5" & vbCrLf, SJIS)
        Press(ed, Keys.F5, openFile(strCsv))
        Assert.Equal(3, g.MaxMRows)
        Assert.Equal({"4901234567894", "おにぎり 鮭", "2", "4500000000018", "5", "*"},
                     {g(0, "JAN").Text, g(0, "NM").Text, g(0, "MAISUU").Text, g(1, "JAN").Text, g(1, "MAISUU").Text, g.RowHeaders(2, 0, 0).Caption})
        ' on a fresh screen the rows read can be printed at once
        Assert.Equal({"2", "2"}, {frm.lbl選択件数.Text, frm.lbl抽出件数.Text})
        ' Deleting printed.txt first makes the file read below hold only this print. Each code's
        ' block must end with its own count from the CSV.
        File.Delete(LabelDir & "printed.txt")
        Press(ed, Keys.F12, Yes)
        Dim s As String = File.ReadAllText(LabelDir & "printed.txt")
        Assert.Matches("CODE=4901234567894[^\[]*発行枚数=2\r?\n", s)
        Assert.Matches("CODE=4500000000018[^\[]*発行枚数=5\r?\n", s)
        ' A line with a single field is refused with a message, and the rows go back to one.
        File.WriteAllText(strCsv, "1" & vbCrLf, SJIS)
        Press(ed, Keys.F5, openFile(strCsv), Ok)
        Assert.Equal({"ファイルの内容が不正です。 処理を中止します。"}, Messages)
        Assert.Equal(1, g.MaxMRows)
    End Sub

    <Fact>
    Public Sub Extract_RowsWithinRanges_NoneOrOver500_F7Leaves()
        ' F6 enables the search conditions and shows btn11, and F7 undoes both.
        Press(ed, Keys.F6)
        Assert.True(frm.grp検索条件.Enabled And frm.btn11.Visible)
        Press(frm.txtSDateFrom, Keys.F7)
        Assert.False(frm.grp検索条件.Enabled Or frm.btn11.Visible)
        Press(ed, Keys.F6)
        ' With the same From and To date, two rows match, and MaxMRows 3 includes the "*" row.
        ' After the extract, btn12 shows while btn06 is hidden.
        frm.txtSDateFrom.Text = "2026/12/15"
        frm.txtSDateTo.Text = "2026/12/15"
        Press(frm.txtSDateTo, Keys.F11)
        Assert.Equal({"3", "2", "4500000000025", "手作りポテトサラダ", "無し", "5", "4500000000049", "冷凍餃子 12個入", "4"},
                     {g.MaxMRows.ToString, frm.lbl抽出件数.Text, g(0, "JAN").Text, g(0, "NM").Text, g(0, "LBDATA").Text, g(0, "MAISUU").Text, g(1, "JAN").Text, g(1, "NM").Text, g(1, "MAISUU").Text})
        Assert.True(frm.btn12.Visible And Not frm.btn06.Visible)
        ' Narrowing txtOndoFrom and txtOndoTo to 1 leaves only 4500000000049.
        frm.txtOndoFrom.Text = "1"
        frm.txtOndoTo.Text = "1"
        Press(frm.txtSDateTo, Keys.F11)
        Assert.Equal({"2", "4500000000049"}, {g.MaxMRows.ToString, g(0, "JAN").Text})
        frm.txtSDateFrom.Text = "2026/01/01"
        frm.txtSDateTo.Text = "2026/01/01"
        ' With no match there is only a message, and the rows are not touched.
        Press(frm.txtSDateTo, Keys.F11)
        Assert.Equal({"該当のデータはありません。"}, Messages)
        frm.txtOndoTo.Text = "9"
        ' Inserting 501 rows, with DENP 5001 to 5501, puts the match count one over 500. Answering
        ' No to the count message keeps the earlier result, and Finally deletes exactly these
        ' rows.
        Sql("insert into SITZM select 1, 101, 5000 + seq, 1, 20260101, 4901234567894, 1, 0 from seq_1_to_501")
        Try
            Press(frm.txtSDateTo, Keys.F11, No)
            Assert.StartsWith("抽出件数は 501件です。", Messages.Single)
            Assert.Equal("4500000000049", g(0, "JAN").Text)
        Finally
            Sql("delete from SITZM where DENP > 5000")
        End Try
    End Sub

    Private Sub Sql(strSQL As String)
        ' Runs the statement on the shared connection and closes the reader at once, also for
        ' statements that return no rows.
        Dim cmd As New System.Data.OracleClient.OracleCommand(strSQL, gobjCommDB.mcnnMate)
        cmd.ExecuteReader().Close()
    End Sub

    <Fact>
    Public Sub Calendar_EnterSetsDate_EscCancels()
        Press(ed, Keys.F6)
        ' Home on txtSDateFrom opens the calendar, and Enter on it takes its current date, today.
        Press(frm.txtSDateFrom, Keys.Home, Sub(f) Press(DirectCast(f, mFrmMCalender).mclMCalender1, Keys.Enter))
        Assert.Equal(Today.ToString("yyyy/MM/dd"), frm.txtSDateFrom.Text)
        ' OnClick on cboSDateTo opens the same calendar. Escape closes it and leaves txtSDateTo at
        ' 9999/99/99.
        Raise(frm.cboSDateTo, "OnClick", Sub(f) Press(DirectCast(f, mFrmMCalender).mclMCalender1, Keys.Escape))
        Assert.Equal("9999/99/99", frm.txtSDateTo.Text)
    End Sub

    <Fact>
    Public Sub Clear_ReturnsToFirstState()
        Typed("4901234567894")
        ' F3 restores the first state: one "*" row, zero counts, txtMaisuu at 1, the store field
        ' unlocked and btn12 and btn09 hidden.
        Press(ed, Keys.F3)
        Assert.Equal({"1", "*", "0", "0", "1"}, {g.MaxMRows.ToString, g.RowHeaders(0, 0, 0).Caption, frm.lbl選択件数.Text, frm.lbl抽出件数.Text, frm.txtMaisuu.Text})
        Assert.True(frm.txtTenpo.Enabled And Not frm.btn12.Visible And Not frm.btn09.Visible)
        Assert.Equal("", g(0, "JAN").Value & "")
    End Sub

    <Fact>
    Public Sub Keys_EnterMovesOn_FKeysOnlyWithTheirButton_MessageLine()
        frm.ActiveControl = frm.txtTenpo
        ' Each control that gets focus puts its own guidance in lblMessage.
        Assert.Equal("店舗ｺｰﾄﾞを入力して下さい、Homeｷｰ 又はﾀﾞﾌﾞﾙｸﾘｯｸで店舗一覧", frm.lblMessage.Text)
        Press(frm.txtTenpo, Keys.Enter)
        Assert.Same(frm.txtSEIZOU, frm.ActiveControl)
        Assert.Equal("製造年月日を入力して下さい。", frm.lblMessage.Text)
        ' "abc" is refused with a message and focus stays. A valid date then lets Up move back to
        ' txtTenpo.
        frm.txtSEIZOU.Text = "abc"
        Press(frm.txtSEIZOU, Keys.Enter, Ok)
        Assert.Equal({"入力の値が正しくありません"}, Messages)
        Assert.Same(frm.txtSEIZOU, frm.ActiveControl)
        frm.txtSEIZOU.Text = "2026/12/01"
        Press(frm.txtSEIZOU, Keys.Up)
        Assert.Same(frm.txtTenpo, frm.ActiveControl)
        File.Delete(LabelDir & "printed.txt")
        ' With no row typed, F12 and F11 do nothing: no print file appears and there is still one
        ' row.
        Press(frm.txtTenpo, Keys.F12)
        Press(frm.txtTenpo, Keys.F11)
        Assert.False(File.Exists(LabelDir & "printed.txt"))
        Assert.Equal(1, g.MaxMRows)
    End Sub
End Class
