Imports System.IO

' Jobs 1, 2 and 14: the start (settings, database, header, staff check, lists), the store choice, exit.
Public Class StartTests
    Implements IDisposable

    Private frm As frmOT0310

    Public Sub New()
        ' Each test starts from the shipped settings.
        ResetSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test whose form has already closed sets frm to Nothing so it is not closed twice.
        If frm IsNot Nothing Then frm.Close() : frm.Dispose()
    End Sub

    <Fact>
    Public Sub Start_FillsHeaderPrinterLayoutAndStoreLists()
        frm = StartForm()
        With frm
            ' The header shows store 101 and staff 1 from the settings. Only SATO printers are
            ' listed, and the layouts are compared sorted, so their order is not checked.
            Assert.Equal({"ラベル 発 行", "NNS_MATE", "101", "1", "1", "山田太郎"},
                         { .CntHP.mcntHP_NAME(0), .CntHP.mcntHP_NAME(1), .CntHP.mcntHP_NAME(4), .CntHP.mcntHP_NAME(6), .CntHP.mcntHP_NAME(8), .CntHP.mcntHP_NAME(9)})
            Assert.StartsWith("Ver ", .CntHP.mcntHP_NAME(2))
            Assert.Contains("SATO_LABEL", .cboPrinter.Items.Cast(Of String))
            Assert.All(.cboPrinter.Items.Cast(Of String), Sub(p) Assert.Contains("SATO", p))
            Assert.Equal({"  LABEL_ALL.mllay", "  棚ラベル.mllay"}, .cboLayout.Items.Cast(Of String).OrderBy(Function(s) s))
            Assert.Equal(2, .cboTenpo.Items.Count)
            Assert.Equal("本店", .lblTenpoNM.Text)
            Assert.Equal("東京都千代田区丸の内1-1-1", .lblAddr.Text)
        End With
    End Sub

    <Fact>
    Public Sub Start_UnknownStaffOpensLookup_PasswordChecked_ExitKeepsStaff()
        ' Staff 99 is not found, so the start opens the staff lookup, and the answers pick 2 and
        ' type the password 1234.
        ResetSettings("Xml担当者", "99")
        frm = StartForm(Pick("2"), Type("1234"))
        Assert.Equal("2", frm.CntHP.mcntHP_NAME(8))
        Assert.Equal("鈴木花子", frm.CntHP.mcntHP_NAME(9))
        ' F1 exits. The settings file then holds staff 2 and its level, and frm is cleared because
        ' the form is gone.
        Press(frm.cboPrinter, Keys.F1)
        frm = Nothing
        Dim s As String = File.ReadAllText(SettingsFile, SJIS)
        Assert.Contains("<Xml担当者>2</Xml担当者>", s)
        Assert.Contains("<Xml担当Level>2</Xml担当Level>", s)
    End Sub

    <Fact>
    Public Sub Start_WrongPasswordRefusedAndLookupAgain()
        ResetSettings("Xml担当者", "99")
        Dim blnAgain As Boolean
        ' After the wrong-password message, answered Ok, the next dialog must be the lookup again.
        ' Closing it leaves the staff unregistered.
        frm = StartForm(Pick("2"), Type("1"), Ok, Sub(f)
                                                                 blnAgain = TypeOf f Is frmMASTER_GET.mfrmMASTER_GET
                                                                 f.Close()
                                                             End Sub)
        Assert.Contains("パスワードが違います。担当者入力できません", Messages)
        Assert.True(blnAgain)
        Assert.Equal("担当者未登録", frm.CntHP.mcntHP_NAME(9))
    End Sub

    <Fact>
    Public Sub Start_WithoutSettingsFileStops()
        ' Without COMMON.xml, fncStartMain returns False after its message. No answers are given,
        ' so the box is closed.
        File.Delete(SettingsFile)
        gobjCommDB = New clsCommDB.mclsCommDB
        Dim blnRet As Boolean = True
        Answer(Sub() blnRet = fncStartMain(), {})
        Assert.False(blnRet)
        Assert.Equal({"プログラム開始できませんでした。強制終了いたします。"}, Messages)
    End Sub

    <Fact>
    Public Sub Start_WithoutDatabaseStops()
        ' Port 1 on the local host makes the connection fail while the settings still load. So
        ' fncStartMain succeeds and fncInitDB returns the stop message.
        ResetSettings("Xmlオラクル", "Server=127.0.0.1;Port=1;Database=ot0310;User ID=ot0310;Password=ot0310")
        gobjCommDB = New clsCommDB.mclsCommDB
        Try
            Assert.True(fncStartMain())
            Assert.Equal("データベースに接続できませんでした。強制終了いたします。", fncInitDB())
        Finally
            gobjCommDB = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Store_TypedCodeShowsName_LookupAndComboSetIt()
        frm = StartForm()
        With frm
            .ActiveControl = .txtTenpo
            .txtTenpo.Text = "102"
            ' Enter looks the typed code up: 102 shows its name, and 999 shows 未登録.
            Press(.txtTenpo, Keys.Enter)
            Assert.Equal("駅前店", .lblTenpoNM.Text)
            .ActiveControl = .txtTenpo
            .txtTenpo.Text = "999"
            Press(.txtTenpo, Keys.Enter)
            Assert.Equal("未登録", .lblTenpoNM.Text)
            Press(.txtTenpo, Keys.Home, Pick("101"))
            Assert.Equal("101", .txtTenpo.Text)
            Assert.Equal("本店", .lblTenpoNM.Text)
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the event
            ' is raised here to act like a user's pick.
            .cboTenpo.SelectedIndex = 1
            Raise(.cboTenpo, "OnSelectionChangeCommitted")
            Assert.Equal("102", .txtTenpo.Text)
            Assert.Equal("駅前店", .lblTenpoNM.Text)
        End With
    End Sub
End Class
