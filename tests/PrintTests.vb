Imports System.IO

' Jobs 10 to 12: print position, print, preview.
Public Class PrintTests
    Inherits FormTest

    ''' <summary>
    ''' File the label output is written to, read back by Printed.
    ''' </summary>
    Private ReadOnly strPrinted As String = LabelDir & "printed.txt"
    ''' <summary>
    ''' Offset settings file. Dispose removes it so a later test starts without it.
    ''' </summary>
    Private ReadOnly strHosei As String = Application.StartupPath & "/INI/OT0310_ﾗﾍﾞﾙ印刷.xml"

    Public Sub New()
        ' Each test starts without an earlier print file.
        File.Delete(strPrinted)
    End Sub

    Public Overrides Sub Dispose()
        MyBase.Dispose()
        File.Delete(strHosei)
    End Sub

    ' Two rows typed: rice ball (row 0) and lunch box with a long name (row 1).
    Private Sub TwoRows()
        Typed("4901234567894")
        Click(g, 60, JanY(1))
        Typed("4500000000018")
    End Sub

    Private Function Printed() As String
        ' Returns what was printed since the last call, or "" when nothing was printed. It then
        ' deletes the file so the next call sees only new output.
        Printed = If(File.Exists(strPrinted), File.ReadAllText(strPrinted), "")
        File.Delete(strPrinted)
    End Function

    Private Sub SetPosition(decH As Decimal, decV As Decimal, blnOK As Boolean)
        ' F4 opens frmPrintPosition, and the answer sets both offsets and closes it with
        ' btnExecute or btnCancel.
        Press(ed, Keys.F4, Sub(f)
                               With DirectCast(f, frmPrintPosition)
                                   .NumericUpDown_H.Value = decH
                                   .NumericUpDown_V.Value = decV
                                   If blnOK Then .btnExecute.PerformClick() Else .btnCancel.PerformClick()
                               End With
                           End Sub)
    End Sub

    <Fact>
    Public Sub PrintPosition_OkKeepsCancelDoesnt_LastsToNextStart()
        SetPosition(1.5D, -2D, True)
        SetPosition(3D, 3D, False)
        ' Only the confirmed pair is kept, and the cancelled 3, 3 is dropped.
        Assert.Equal({1.5D, -2D}, {gdecYoko, gdecTate})
        frm.Close()
        ' Zeroing gdecYoko before the restart proves that the 1.5 seen afterwards is read from
        ' stored settings, not left in memory.
        gdecYoko = 0
        Start()
        Assert.Equal({1.5D, -2D}, {gdecYoko, gdecTate})
        ' where the INI file exists, the offsets go there
        frm.Close()
        ' With the file present, its 0.5 and 1 are loaded at start. A confirmed change is read
        ' back from it after the next restart.
        File.WriteAllText(strHosei, "<HoseiIni><XmlYOKO>0.5</XmlYOKO><XmlTATE>1</XmlTATE></HoseiIni>")
        Start()
        Assert.Equal({0.5D, 1D}, {gdecYoko, gdecTate})
        SetPosition(-1.2D, 0.3D, True)
        frm.Close()
        Start()
        Assert.Equal({-1.2D, 0.3D}, {gdecYoko, gdecTate})
    End Sub

    <Fact>
    Public Sub Print_EveryUnmarkedRow_FieldsAsSetItemDataMaps()
        TwoRows()
        ' A header click at y 50 marks one row, so the output holds only 4500000000018 under a
        ' single [DRV:SATO_LABEL] header.
        Click(g, 10, 50)
        ' The offsets set here come out as Offset=1.5, -2.
        gdecYoko = 1.5D
        gdecTate = -2D
        frm.chkCut.Checked = True
        Press(ed, Keys.F12, Yes)
        Assert.Equal({"印刷を実行します。よろしいですか？　"}, Messages)
        Dim s As String = Printed()
        Assert.Single(Text.RegularExpressions.Regex.Matches(s, "\[DRV:SATO_LABEL\]"))
        ' KAKAKU 626.4 is 本体価格 580 times 1.08. SEIZOU and SYOUMI are written with dots.
        For Each strLine As String In {"LABEL_ALL.mllay", "Offset=1.5, -2 OutCut=CutDisable MultiCut=1", "TENPO=本店", "ADRESS=東京都千代田区丸の内1-1-1",
                                       "CODE=4500000000018", "HINMEI=特選和風幕の内弁当大盛りご飯付き", "TANI=1食", "YOURYOU=卵・小麦", "SEIZOU=" & Today.ToString("yyyy.MM.dd"),
                                       "SYOUMI=" & Today.AddMonths(3).ToString("yyyy.MM.dd"), "KAKAKU=626.4", "本体価格=580", "HOZON=要冷蔵 10℃以下", "原材料=米、焼魚、煮物、卵焼き", "発行枚数=1"}
            Assert.Contains(strLine, s)
        Next
        ' without 総額 the price is the one before tax; the shelf layout splits long names
        frm.chk総額.Checked = False
        ' With chk総額 cleared, KAKAKU is "  580". The shelf layout cuts HINMEI at 26 Shift_JIS
        ' bytes, which is 13 double-byte characters, so 飯付き moves to HINMEI2.
        frm.cboLayout.SelectedItem = "  棚ラベル.mllay"
        Press(ed, Keys.F12, Yes)
        s = Printed()
        For Each strLine As String In {"HINMEI=特選和風幕の内弁当大盛りご" & vbLf, "HINMEI2=飯付き", "KAKAKU=  580"}
            Assert.Contains(strLine, s)
        Next
    End Sub

    <Fact>
    Public Sub Print_StopsOnUnknownFieldPortErrorMissingPrinterOrLayout()
        TwoRows()
        ' A layout that names the unknown field XYZ makes layout creation fail with code -1.
        File.WriteAllText(LabelDir & "BAD.mllay", "CODE,1" & vbLf & "XYZ,2" & vbLf)
        Try
            frm.cboLayout.SelectedIndex = frm.cboLayout.Items.Add("  BAD.mllay")
            Press(ed, Keys.F12, Yes)
            Assert.Equal("レイアウトの作成に失敗しました。 ｴﾗｰｺｰﾄﾞ = -1", Messages.Last)
        Finally
            File.Delete(LabelDir & "BAD.mllay")
        End Try
        ' With that layout file gone, the print stops at the printer open error and writes
        ' nothing.
        Press(ed, Keys.F12, Yes)
        Assert.Equal("プリンター オープンエラー。1", Messages.Last)
        Assert.Equal("", Printed())
        ' With no printer or no layout listed, F12 stops before the confirmation: Messages holds
        ' the one refusal and nothing else.
        frm.cboPrinter.Items.Clear()
        Press(ed, Keys.F12)
        Assert.Equal({"プリンターが在りません、プリンタドライバーを確認して下さい。"}, Messages)
        frm.cboLayout.Items.Clear()
        Press(ed, Keys.F12)
        Assert.Equal({"レイアウトファイルが在りません、レイアウトを準備して下さい。"}, Messages)
    End Sub

    <Fact>
    Public Sub Preview_AfterConfirmationPrintsFirstRowOnce()
        TwoRows()
        g(0, "MAISUU").Value = 3
        ' Cancelling the confirmation prints nothing.
        Press(ed, Keys.F9, Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Equal("", Printed())
        Dim dlg As Form = Nothing
        ' The dialog is kept, and its first check box is ticked before OK. Exactly one job
        ' follows, for 4901234567894 with count 1 although MAISUU is 3.
        Press(ed, Keys.F9, Sub(f)
                               dlg = f
                               Find(Of CheckBox)(f).Checked = True
                               f.DialogResult = DialogResult.OK
                           End Sub)
        Dim s As String = Printed()
        Assert.Single(Text.RegularExpressions.Regex.Matches(s, "\[DRV:"))
        Assert.Contains("CODE=4901234567894", s)
        Assert.Contains("発行枚数=1", s)
        ' "don't show again": the next preview prints without asking
        Try
            ' With the box ticked, btn09 prints at once. Finally unticks it on the kept dialog so
            ' the setting does not carry into other tests.
            frm.btn09.PerformClick()
            Assert.Contains("CODE=4901234567894", Printed())
        Finally
            Find(Of CheckBox)(dlg).Checked = False
        End Try
    End Sub
End Class
