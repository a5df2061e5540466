Partial Class frmOT0310
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOT0310))
        Me.CntHP = New cntHaedPanel.cntHeadPanel
        Me.lbl処理区分 = New System.Windows.Forms.Label
        Me.cboLayout = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboPrinter = New System.Windows.Forms.ComboBox
        Me.cntPanel1 = New System.Windows.Forms.Panel
        Me.lbl06 = New System.Windows.Forms.Label
        Me.btn06 = New System.Windows.Forms.Button
        Me.MLmeControl1 = New AxMLMECONTROLLib.AxMLmeControl
        Me.lbl12 = New System.Windows.Forms.Label
        Me.btn12 = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lbl09 = New System.Windows.Forms.Label
        Me.lbl07 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lbl05 = New System.Windows.Forms.Label
        Me.lbl04 = New System.Windows.Forms.Label
        Me.lbl03 = New System.Windows.Forms.Label
        Me.lbl02 = New System.Windows.Forms.Label
        Me.btn11 = New System.Windows.Forms.Button
        Me.btn09 = New System.Windows.Forms.Button
        Me.btn07 = New System.Windows.Forms.Button
        Me.btn05 = New System.Windows.Forms.Button
        Me.btn04 = New System.Windows.Forms.Button
        Me.btn01 = New System.Windows.Forms.Button
        Me.btn02 = New System.Windows.Forms.Button
        Me.btn03 = New System.Windows.Forms.Button
        Me.lbl01 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl抽出件数 = New System.Windows.Forms.Label
        Me.lblTitle件数 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl選択件数 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkCut = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk総額 = New System.Windows.Forms.CheckBox
        Me.cboSEIZOU = New System.Windows.Forms.ComboBox
        Me.txtSEIZOU = New NnsTextBox.NnsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblAddr = New System.Windows.Forms.Label
        Me.cboTenpo = New System.Windows.Forms.ComboBox
        Me.txtMaisuu = New NnsTextBox.NnsTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblTenpoNM = New System.Windows.Forms.Label
        Me.txtTenpo = New NnsTextBox.NnsTextBox
        Me.lblTenpoCD = New System.Windows.Forms.Label
        Me.grp検索条件 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOndoTo = New NnsTextBox.NnsTextBox
        Me.txtOndoFrom = New NnsTextBox.NnsTextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDenpTo = New NnsTextBox.NnsTextBox
        Me.txtDenpFrom = New NnsTextBox.NnsTextBox
        Me.cboSDateFrom = New System.Windows.Forms.ComboBox
        Me.lblSiireCD = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSDateTo = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSDateFrom = New NnsTextBox.NnsTextBox
        Me.txtSDateTo = New NnsTextBox.NnsTextBox
        Me.mrsMEISAI = New GrapeCity.Win.ElTabelle.MultiRowSheet
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cntPanel1.SuspendLayout()
        CType(Me.MLmeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.grp検索条件.SuspendLayout()
        CType(Me.mrsMEISAI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 0
        Me.CntHP.TabStop = False
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl処理区分.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.Location = New System.Drawing.Point(12, 48)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(152, 16)
        Me.lbl処理区分.TabIndex = 3
        Me.lbl処理区分.Text = "プリンター"
        Me.lbl処理区分.Visible = False
        '
        'cboLayout
        '
        Me.cboLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLayout.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboLayout.FormattingEnabled = True
        Me.cboLayout.Location = New System.Drawing.Point(104, 52)
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.Size = New System.Drawing.Size(224, 24)
        Me.cboLayout.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(8, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 22)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "レイアウト :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPrinter
        '
        Me.cboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinter.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboPrinter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(104, 24)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(224, 24)
        Me.cboPrinter.TabIndex = 0
        '
        'cntPanel1
        '
        Me.cntPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cntPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cntPanel1.Controls.Add(Me.lbl06)
        Me.cntPanel1.Controls.Add(Me.btn06)
        Me.cntPanel1.Controls.Add(Me.MLmeControl1)
        Me.cntPanel1.Controls.Add(Me.lbl12)
        Me.cntPanel1.Controls.Add(Me.btn12)
        Me.cntPanel1.Controls.Add(Me.lblMessage)
        Me.cntPanel1.Controls.Add(Me.lbl09)
        Me.cntPanel1.Controls.Add(Me.lbl07)
        Me.cntPanel1.Controls.Add(Me.ProgressBar1)
        Me.cntPanel1.Controls.Add(Me.lbl11)
        Me.cntPanel1.Controls.Add(Me.lbl05)
        Me.cntPanel1.Controls.Add(Me.lbl04)
        Me.cntPanel1.Controls.Add(Me.lbl03)
        Me.cntPanel1.Controls.Add(Me.lbl02)
        Me.cntPanel1.Controls.Add(Me.btn11)
        Me.cntPanel1.Controls.Add(Me.btn09)
        Me.cntPanel1.Controls.Add(Me.btn07)
        Me.cntPanel1.Controls.Add(Me.btn05)
        Me.cntPanel1.Controls.Add(Me.btn04)
        Me.cntPanel1.Controls.Add(Me.btn01)
        Me.cntPanel1.Controls.Add(Me.btn02)
        Me.cntPanel1.Controls.Add(Me.btn03)
        Me.cntPanel1.Controls.Add(Me.lbl01)
        Me.cntPanel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cntPanel1.Location = New System.Drawing.Point(0, 612)
        Me.cntPanel1.Name = "cntPanel1"
        Me.cntPanel1.Size = New System.Drawing.Size(1016, 99)
        Me.cntPanel1.TabIndex = 3
        '
        'lbl06
        '
        Me.lbl06.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl06.BackColor = System.Drawing.Color.Transparent
        Me.lbl06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl06.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl06.Location = New System.Drawing.Point(468, 40)
        Me.lbl06.Name = "lbl06"
        Me.lbl06.Size = New System.Drawing.Size(78, 20)
        Me.lbl06.TabIndex = 15
        Me.lbl06.Text = "F6"
        Me.lbl06.Visible = False
        '
        'btn06
        '
        Me.btn06.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn06.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn06.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn06.Location = New System.Drawing.Point(468, 60)
        Me.btn06.Name = "btn06"
        Me.btn06.Size = New System.Drawing.Size(86, 32)
        Me.btn06.TabIndex = 4
        Me.btn06.Tag = "5"
        Me.btn06.Text = "入荷ﾃﾞｰﾀ"
        Me.btn06.UseVisualStyleBackColor = True
        '
        'MLmeControl1
        '
        Me.MLmeControl1.Enabled = True
        Me.MLmeControl1.Location = New System.Drawing.Point(793, 5)
        Me.MLmeControl1.Name = "MLmeControl1"
        Me.MLmeControl1.OcxState = CType(resources.GetObject("MLmeControl1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MLmeControl1.Size = New System.Drawing.Size(28, 28)
        Me.MLmeControl1.TabIndex = 490
        '
        'lbl12
        '
        Me.lbl12.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.Location = New System.Drawing.Point(900, 40)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(78, 20)
        Me.lbl12.TabIndex = 19
        Me.lbl12.Text = "F12"
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn12.Location = New System.Drawing.Point(900, 60)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(80, 32)
        Me.btn12.TabIndex = 1
        Me.btn12.Tag = "11"
        Me.btn12.Text = "印刷"
        Me.btn12.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(20, 8)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(764, 26)
        Me.lblMessage.TabIndex = 21
        Me.lblMessage.Text = "処理中です"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl09
        '
        Me.lbl09.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl09.BackColor = System.Drawing.Color.Transparent
        Me.lbl09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl09.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl09.Location = New System.Drawing.Point(704, 40)
        Me.lbl09.Name = "lbl09"
        Me.lbl09.Size = New System.Drawing.Size(78, 20)
        Me.lbl09.TabIndex = 17
        Me.lbl09.Text = "F9"
        '
        'lbl07
        '
        Me.lbl07.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl07.BackColor = System.Drawing.Color.Transparent
        Me.lbl07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl07.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl07.Location = New System.Drawing.Point(556, 40)
        Me.lbl07.Name = "lbl07"
        Me.lbl07.Size = New System.Drawing.Size(78, 20)
        Me.lbl07.TabIndex = 16
        Me.lbl07.Text = "F7"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(804, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(192, 16)
        Me.ProgressBar1.TabIndex = 20
        '
        'lbl11
        '
        Me.lbl11.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl11.BackColor = System.Drawing.Color.Transparent
        Me.lbl11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl11.Location = New System.Drawing.Point(804, 40)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(78, 20)
        Me.lbl11.TabIndex = 18
        Me.lbl11.Text = "F11"
        '
        'lbl05
        '
        Me.lbl05.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl05.BackColor = System.Drawing.Color.Transparent
        Me.lbl05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl05.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.Location = New System.Drawing.Point(380, 40)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(78, 20)
        Me.lbl05.TabIndex = 14
        Me.lbl05.Text = "F5"
        Me.lbl05.Visible = False
        '
        'lbl04
        '
        Me.lbl04.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl04.BackColor = System.Drawing.Color.Transparent
        Me.lbl04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl04.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.Location = New System.Drawing.Point(264, 40)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.Size = New System.Drawing.Size(78, 20)
        Me.lbl04.TabIndex = 13
        Me.lbl04.Text = "F4"
        '
        'lbl03
        '
        Me.lbl03.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl03.BackColor = System.Drawing.Color.Transparent
        Me.lbl03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.Location = New System.Drawing.Point(184, 40)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(78, 20)
        Me.lbl03.TabIndex = 12
        Me.lbl03.Text = "F3"
        '
        'lbl02
        '
        Me.lbl02.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl02.BackColor = System.Drawing.Color.Transparent
        Me.lbl02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl02.Location = New System.Drawing.Point(96, 40)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.Size = New System.Drawing.Size(78, 20)
        Me.lbl02.TabIndex = 11
        Me.lbl02.Text = "F2"
        Me.lbl02.Visible = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn11.Location = New System.Drawing.Point(804, 60)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(80, 32)
        Me.btn11.TabIndex = 0
        Me.btn11.Tag = "11"
        Me.btn11.Text = "検索"
        Me.btn11.UseVisualStyleBackColor = True
        '
        'btn09
        '
        Me.btn09.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn09.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn09.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn09.Location = New System.Drawing.Point(704, 60)
        Me.btn09.Name = "btn09"
        Me.btn09.Size = New System.Drawing.Size(88, 32)
        Me.btn09.TabIndex = 2
        Me.btn09.Tag = "9"
        Me.btn09.Text = "テスト印刷"
        Me.btn09.UseVisualStyleBackColor = True
        '
        'btn07
        '
        Me.btn07.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn07.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn07.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn07.Location = New System.Drawing.Point(556, 60)
        Me.btn07.Name = "btn07"
        Me.btn07.Size = New System.Drawing.Size(88, 32)
        Me.btn07.TabIndex = 3
        Me.btn07.Tag = "7"
        Me.btn07.Text = "手動入力"
        Me.btn07.UseVisualStyleBackColor = True
        '
        'btn05
        '
        Me.btn05.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn05.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn05.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn05.Location = New System.Drawing.Point(380, 60)
        Me.btn05.Name = "btn05"
        Me.btn05.Size = New System.Drawing.Size(86, 32)
        Me.btn05.TabIndex = 5
        Me.btn05.Tag = "5"
        Me.btn05.Text = "CSV取込"
        Me.btn05.UseVisualStyleBackColor = True
        '
        'btn04
        '
        Me.btn04.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn04.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn04.Location = New System.Drawing.Point(264, 60)
        Me.btn04.Name = "btn04"
        Me.btn04.Size = New System.Drawing.Size(88, 32)
        Me.btn04.TabIndex = 6
        Me.btn04.Tag = "4"
        Me.btn04.Text = "印字位置"
        Me.btn04.UseVisualStyleBackColor = True
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn01.Location = New System.Drawing.Point(16, 60)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(80, 32)
        Me.btn01.TabIndex = 9
        Me.btn01.Tag = "1"
        Me.btn01.Text = "終了"
        Me.btn01.UseVisualStyleBackColor = True
        '
        'btn02
        '
        Me.btn02.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn02.Location = New System.Drawing.Point(96, 60)
        Me.btn02.Name = "btn02"
        Me.btn02.Size = New System.Drawing.Size(88, 32)
        Me.btn02.TabIndex = 8
        Me.btn02.Tag = "2"
        Me.btn02.Text = "画面切替"
        Me.btn02.UseVisualStyleBackColor = True
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn03.Location = New System.Drawing.Point(184, 60)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(80, 32)
        Me.btn03.TabIndex = 7
        Me.btn03.Tag = "3"
        Me.btn03.Text = "中止"
        Me.btn03.UseVisualStyleBackColor = True
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.Transparent
        Me.lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(16, 40)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(78, 20)
        Me.lbl01.TabIndex = 10
        Me.lbl01.Text = "F1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(176, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(286, 15)
        Me.Label1.TabIndex = 505
        Me.Label1.Text = "印刷枚数は各データ（各行）毎に変更出来ます"
        Me.Label1.Visible = False
        '
        'lbl抽出件数
        '
        Me.lbl抽出件数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl抽出件数.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl抽出件数.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl抽出件数.Location = New System.Drawing.Point(948, 216)
        Me.lbl抽出件数.Name = "lbl抽出件数"
        Me.lbl抽出件数.Size = New System.Drawing.Size(60, 20)
        Me.lbl抽出件数.TabIndex = 506
        Me.lbl抽出件数.Text = "1,234"
        Me.lbl抽出件数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle件数
        '
        Me.lblTitle件数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitle件数.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle件数.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitle件数.Location = New System.Drawing.Point(868, 216)
        Me.lblTitle件数.Name = "lblTitle件数"
        Me.lblTitle件数.Size = New System.Drawing.Size(80, 20)
        Me.lblTitle件数.TabIndex = 507
        Me.lblTitle件数.Text = "入力件数："
        Me.lblTitle件数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(700, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 509
        Me.Label4.Text = "対象件数："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl選択件数
        '
        Me.lbl選択件数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl選択件数.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl選択件数.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl選択件数.Location = New System.Drawing.Point(780, 216)
        Me.lbl選択件数.Name = "lbl選択件数"
        Me.lbl選択件数.Size = New System.Drawing.Size(60, 20)
        Me.lbl選択件数.TabIndex = 508
        Me.lbl選択件数.Text = "1,234"
        Me.lbl選択件数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(844, 220)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 15)
        Me.Label11.TabIndex = 510
        Me.Label11.Text = "／"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkCut
        '
        Me.chkCut.BackColor = System.Drawing.Color.Transparent
        Me.chkCut.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkCut.ForeColor = System.Drawing.Color.Red
        Me.chkCut.Location = New System.Drawing.Point(20, 212)
        Me.chkCut.Name = "chkCut"
        Me.chkCut.Size = New System.Drawing.Size(140, 20)
        Me.chkCut.TabIndex = 2
        Me.chkCut.Text = "１枚毎にカットする"
        Me.chkCut.UseVisualStyleBackColor = False
        Me.chkCut.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.chk総額)
        Me.GroupBox1.Controls.Add(Me.cboSEIZOU)
        Me.GroupBox1.Controls.Add(Me.txtSEIZOU)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblAddr)
        Me.GroupBox1.Controls.Add(Me.cboTenpo)
        Me.GroupBox1.Controls.Add(Me.cboPrinter)
        Me.GroupBox1.Controls.Add(Me.txtMaisuu)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblTenpoNM)
        Me.GroupBox1.Controls.Add(Me.txtTenpo)
        Me.GroupBox1.Controls.Add(Me.lblTenpoCD)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboLayout)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(596, 112)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基本設定"
        '
        'chk総額
        '
        Me.chk総額.Checked = True
        Me.chk総額.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk総額.Enabled = False
        Me.chk総額.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk総額.ForeColor = System.Drawing.Color.Red
        Me.chk総額.Location = New System.Drawing.Point(372, 56)
        Me.chk総額.Name = "chk総額"
        Me.chk総額.Size = New System.Drawing.Size(128, 20)
        Me.chk総額.TabIndex = 4
        Me.chk総額.Text = "総額を採用する"
        Me.chk総額.UseVisualStyleBackColor = True
        '
        'cboSEIZOU
        '
        Me.cboSEIZOU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSEIZOU.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboSEIZOU.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboSEIZOU.FormattingEnabled = True
        Me.cboSEIZOU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboSEIZOU.Location = New System.Drawing.Point(568, 24)
        Me.cboSEIZOU.MaxDropDownItems = 10
        Me.cboSEIZOU.Name = "cboSEIZOU"
        Me.cboSEIZOU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSEIZOU.Size = New System.Drawing.Size(20, 21)
        Me.cboSEIZOU.TabIndex = 59
        Me.cboSEIZOU.TabStop = False
        Me.cboSEIZOU.Tag = "1"
        '
        'txtSEIZOU
        '
        Me.txtSEIZOU.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSEIZOU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSEIZOU.Location = New System.Drawing.Point(468, 24)
        Me.txtSEIZOU.MaxLength = 10
        Me.txtSEIZOU.Name = "txtSEIZOU"
        Me.txtSEIZOU.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtSEIZOU.NnsDecimal = 0
        Me.txtSEIZOU.NnsDefault = "9"
        Me.txtSEIZOU.NnsErrValue = False
        Me.txtSEIZOU.NnsExitCheck = True
        Me.txtSEIZOU.NnsFormat = ""
        Me.txtSEIZOU.NnsMaxByte = 32767
        Me.txtSEIZOU.NnsMaxValue = New Decimal(New Integer() {99999998, 0, 0, 0})
        Me.txtSEIZOU.NnsMinValue = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.txtSEIZOU.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ANYTIME
        Me.txtSEIZOU.NnsMsg = "入力の値が正しくありません"
        Me.txtSEIZOU.NnsNextFocus = True
        Me.txtSEIZOU.NnsOnlyChar = ""
        Me.txtSEIZOU.NnsSelAll = True
        Me.txtSEIZOU.Nnsﾏｲﾅｽ = False
        Me.txtSEIZOU.Size = New System.Drawing.Size(100, 23)
        Me.txtSEIZOU.TabIndex = 3
        Me.txtSEIZOU.Tag = ""
        Me.txtSEIZOU.Text = "0"
        Me.txtSEIZOU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(372, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 22)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "製造年月日 :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 22)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "プリンター :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAddr
        '
        Me.lblAddr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblAddr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAddr.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddr.Location = New System.Drawing.Point(528, 80)
        Me.lblAddr.Name = "lblAddr"
        Me.lblAddr.Size = New System.Drawing.Size(28, 22)
        Me.lblAddr.TabIndex = 55
        Me.lblAddr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddr.Visible = False
        '
        'cboTenpo
        '
        Me.cboTenpo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTenpo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboTenpo.FormattingEnabled = True
        Me.cboTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboTenpo.Location = New System.Drawing.Point(160, 80)
        Me.cboTenpo.MaxDropDownItems = 10
        Me.cboTenpo.Name = "cboTenpo"
        Me.cboTenpo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTenpo.Size = New System.Drawing.Size(20, 21)
        Me.cboTenpo.TabIndex = 52
        Me.cboTenpo.TabStop = False
        Me.cboTenpo.Tag = ""
        '
        'txtMaisuu
        '
        Me.txtMaisuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMaisuu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMaisuu.Location = New System.Drawing.Point(456, 80)
        Me.txtMaisuu.MaxLength = 5
        Me.txtMaisuu.Name = "txtMaisuu"
        Me.txtMaisuu.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtMaisuu.NnsDecimal = 0
        Me.txtMaisuu.NnsDefault = "0"
        Me.txtMaisuu.NnsErrValue = False
        Me.txtMaisuu.NnsExitCheck = True
        Me.txtMaisuu.NnsFormat = ""
        Me.txtMaisuu.NnsMaxByte = 32767
        Me.txtMaisuu.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtMaisuu.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMaisuu.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtMaisuu.NnsMsg = "入力の値が正しくありません"
        Me.txtMaisuu.NnsNextFocus = False
        Me.txtMaisuu.NnsOnlyChar = ""
        Me.txtMaisuu.NnsSelAll = True
        Me.txtMaisuu.Nnsﾏｲﾅｽ = False
        Me.txtMaisuu.Size = New System.Drawing.Size(56, 23)
        Me.txtMaisuu.TabIndex = 5
        Me.txtMaisuu.Tag = ""
        Me.txtMaisuu.Text = "12345"
        Me.txtMaisuu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(372, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 22)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "印刷枚数 :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenpoNM
        '
        Me.lblTenpoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenpoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoNM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTenpoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoNM.Location = New System.Drawing.Point(184, 80)
        Me.lblTenpoNM.Name = "lblTenpoNM"
        Me.lblTenpoNM.Size = New System.Drawing.Size(176, 22)
        Me.lblTenpoNM.TabIndex = 53
        Me.lblTenpoNM.Text = "12345678901234567890"
        Me.lblTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTenpo
        '
        Me.txtTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenpo.Location = New System.Drawing.Point(104, 80)
        Me.txtTenpo.MaxLength = 5
        Me.txtTenpo.Name = "txtTenpo"
        Me.txtTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtTenpo.NnsDecimal = 0
        Me.txtTenpo.NnsDefault = "0"
        Me.txtTenpo.NnsErrValue = False
        Me.txtTenpo.NnsExitCheck = True
        Me.txtTenpo.NnsFormat = ""
        Me.txtTenpo.NnsMaxByte = 32767
        Me.txtTenpo.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTenpo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtTenpo.NnsMsg = "入力の値が正しくありません"
        Me.txtTenpo.NnsNextFocus = True
        Me.txtTenpo.NnsOnlyChar = ""
        Me.txtTenpo.NnsSelAll = True
        Me.txtTenpo.Nnsﾏｲﾅｽ = False
        Me.txtTenpo.Size = New System.Drawing.Size(56, 23)
        Me.txtTenpo.TabIndex = 2
        Me.txtTenpo.Tag = ""
        Me.txtTenpo.Text = "12345"
        Me.txtTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpoCD
        '
        Me.lblTenpoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoCD.ForeColor = System.Drawing.Color.Black
        Me.lblTenpoCD.Location = New System.Drawing.Point(8, 80)
        Me.lblTenpoCD.Name = "lblTenpoCD"
        Me.lblTenpoCD.Size = New System.Drawing.Size(96, 22)
        Me.lblTenpoCD.TabIndex = 50
        Me.lblTenpoCD.Text = "店舗ｺｰﾄﾞ :"
        Me.lblTenpoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp検索条件
        '
        Me.grp検索条件.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.grp検索条件.Controls.Add(Me.Label10)
        Me.grp検索条件.Controls.Add(Me.Label3)
        Me.grp検索条件.Controls.Add(Me.txtOndoTo)
        Me.grp検索条件.Controls.Add(Me.txtOndoFrom)
        Me.grp検索条件.Controls.Add(Me.Label12)
        Me.grp検索条件.Controls.Add(Me.Label8)
        Me.grp検索条件.Controls.Add(Me.txtDenpTo)
        Me.grp検索条件.Controls.Add(Me.txtDenpFrom)
        Me.grp検索条件.Controls.Add(Me.cboSDateFrom)
        Me.grp検索条件.Controls.Add(Me.lblSiireCD)
        Me.grp検索条件.Controls.Add(Me.Label5)
        Me.grp検索条件.Controls.Add(Me.cboSDateTo)
        Me.grp検索条件.Controls.Add(Me.Label7)
        Me.grp検索条件.Controls.Add(Me.txtSDateFrom)
        Me.grp検索条件.Controls.Add(Me.txtSDateTo)
        Me.grp検索条件.Enabled = False
        Me.grp検索条件.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp検索条件.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.grp検索条件.Location = New System.Drawing.Point(620, 96)
        Me.grp検索条件.Name = "grp検索条件"
        Me.grp検索条件.Size = New System.Drawing.Size(388, 112)
        Me.grp検索条件.TabIndex = 2
        Me.grp検索条件.TabStop = False
        Me.grp検索条件.Text = "入荷データ 検索条件"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(208, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 15)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "1: 冷凍   2: 常温"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(136, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 22)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "～"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOndoTo
        '
        Me.txtOndoTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOndoTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOndoTo.Location = New System.Drawing.Point(168, 80)
        Me.txtOndoTo.MaxLength = 1
        Me.txtOndoTo.Name = "txtOndoTo"
        Me.txtOndoTo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtOndoTo.NnsDecimal = 0
        Me.txtOndoTo.NnsDefault = "0"
        Me.txtOndoTo.NnsErrValue = False
        Me.txtOndoTo.NnsExitCheck = True
        Me.txtOndoTo.NnsFormat = ""
        Me.txtOndoTo.NnsMaxByte = 32767
        Me.txtOndoTo.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtOndoTo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOndoTo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtOndoTo.NnsMsg = "入力の値が正しくありません"
        Me.txtOndoTo.NnsNextFocus = True
        Me.txtOndoTo.NnsOnlyChar = ""
        Me.txtOndoTo.NnsSelAll = True
        Me.txtOndoTo.Nnsﾏｲﾅｽ = False
        Me.txtOndoTo.Size = New System.Drawing.Size(32, 23)
        Me.txtOndoTo.TabIndex = 5
        Me.txtOndoTo.Tag = ""
        Me.txtOndoTo.Text = "0"
        Me.txtOndoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOndoFrom
        '
        Me.txtOndoFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOndoFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOndoFrom.Location = New System.Drawing.Point(100, 80)
        Me.txtOndoFrom.MaxLength = 1
        Me.txtOndoFrom.Name = "txtOndoFrom"
        Me.txtOndoFrom.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtOndoFrom.NnsDecimal = 0
        Me.txtOndoFrom.NnsDefault = "0"
        Me.txtOndoFrom.NnsErrValue = False
        Me.txtOndoFrom.NnsExitCheck = True
        Me.txtOndoFrom.NnsFormat = ""
        Me.txtOndoFrom.NnsMaxByte = 32767
        Me.txtOndoFrom.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtOndoFrom.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtOndoFrom.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtOndoFrom.NnsMsg = "入力の値が正しくありません"
        Me.txtOndoFrom.NnsNextFocus = True
        Me.txtOndoFrom.NnsOnlyChar = ""
        Me.txtOndoFrom.NnsSelAll = True
        Me.txtOndoFrom.Nnsﾏｲﾅｽ = False
        Me.txtOndoFrom.Size = New System.Drawing.Size(32, 23)
        Me.txtOndoFrom.TabIndex = 4
        Me.txtOndoFrom.Tag = ""
        Me.txtOndoFrom.Text = "0"
        Me.txtOndoFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(224, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 22)
        Me.Label12.TabIndex = 54
        Me.Label12.Text = "～"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(12, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 22)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "伝票番号:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDenpTo
        '
        Me.txtDenpTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenpTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDenpTo.Location = New System.Drawing.Point(256, 52)
        Me.txtDenpTo.MaxLength = 8
        Me.txtDenpTo.Name = "txtDenpTo"
        Me.txtDenpTo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtDenpTo.NnsDecimal = 0
        Me.txtDenpTo.NnsDefault = "0"
        Me.txtDenpTo.NnsErrValue = False
        Me.txtDenpTo.NnsExitCheck = True
        Me.txtDenpTo.NnsFormat = ""
        Me.txtDenpTo.NnsMaxByte = 32767
        Me.txtDenpTo.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtDenpTo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDenpTo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtDenpTo.NnsMsg = "入力の値が正しくありません"
        Me.txtDenpTo.NnsNextFocus = True
        Me.txtDenpTo.NnsOnlyChar = ""
        Me.txtDenpTo.NnsSelAll = True
        Me.txtDenpTo.Nnsﾏｲﾅｽ = False
        Me.txtDenpTo.Size = New System.Drawing.Size(100, 23)
        Me.txtDenpTo.TabIndex = 3
        Me.txtDenpTo.Tag = ""
        Me.txtDenpTo.Text = "12345678"
        Me.txtDenpTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDenpFrom
        '
        Me.txtDenpFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenpFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDenpFrom.Location = New System.Drawing.Point(100, 52)
        Me.txtDenpFrom.MaxLength = 8
        Me.txtDenpFrom.Name = "txtDenpFrom"
        Me.txtDenpFrom.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtDenpFrom.NnsDecimal = 0
        Me.txtDenpFrom.NnsDefault = "0"
        Me.txtDenpFrom.NnsErrValue = False
        Me.txtDenpFrom.NnsExitCheck = True
        Me.txtDenpFrom.NnsFormat = ""
        Me.txtDenpFrom.NnsMaxByte = 32767
        Me.txtDenpFrom.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtDenpFrom.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDenpFrom.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ENABLE_MINUS
        Me.txtDenpFrom.NnsMsg = "入力の値が正しくありません"
        Me.txtDenpFrom.NnsNextFocus = True
        Me.txtDenpFrom.NnsOnlyChar = ""
        Me.txtDenpFrom.NnsSelAll = True
        Me.txtDenpFrom.Nnsﾏｲﾅｽ = False
        Me.txtDenpFrom.Size = New System.Drawing.Size(100, 23)
        Me.txtDenpFrom.TabIndex = 2
        Me.txtDenpFrom.Tag = "5"
        Me.txtDenpFrom.Text = "1234578"
        Me.txtDenpFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboSDateFrom
        '
        Me.cboSDateFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSDateFrom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboSDateFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboSDateFrom.FormattingEnabled = True
        Me.cboSDateFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboSDateFrom.Location = New System.Drawing.Point(200, 24)
        Me.cboSDateFrom.MaxDropDownItems = 10
        Me.cboSDateFrom.Name = "cboSDateFrom"
        Me.cboSDateFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSDateFrom.Size = New System.Drawing.Size(20, 21)
        Me.cboSDateFrom.TabIndex = 43
        Me.cboSDateFrom.TabStop = False
        Me.cboSDateFrom.Tag = "1"
        '
        'lblSiireCD
        '
        Me.lblSiireCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiireCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiireCD.ForeColor = System.Drawing.Color.Black
        Me.lblSiireCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSiireCD.Location = New System.Drawing.Point(12, 24)
        Me.lblSiireCD.Name = "lblSiireCD"
        Me.lblSiireCD.Size = New System.Drawing.Size(88, 22)
        Me.lblSiireCD.TabIndex = 42
        Me.lblSiireCD.Text = "入荷日付:"
        Me.lblSiireCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(12, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 22)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "温度帯:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSDateTo
        '
        Me.cboSDateTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSDateTo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboSDateTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboSDateTo.FormattingEnabled = True
        Me.cboSDateTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboSDateTo.Location = New System.Drawing.Point(356, 24)
        Me.cboSDateTo.MaxDropDownItems = 10
        Me.cboSDateTo.Name = "cboSDateTo"
        Me.cboSDateTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSDateTo.Size = New System.Drawing.Size(20, 21)
        Me.cboSDateTo.TabIndex = 45
        Me.cboSDateTo.TabStop = False
        Me.cboSDateTo.Tag = "1"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(224, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 22)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "～"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSDateFrom
        '
        Me.txtSDateFrom.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSDateFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDateFrom.Location = New System.Drawing.Point(100, 24)
        Me.txtSDateFrom.MaxLength = 10
        Me.txtSDateFrom.Name = "txtSDateFrom"
        Me.txtSDateFrom.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtSDateFrom.NnsDecimal = 0
        Me.txtSDateFrom.NnsDefault = "0"
        Me.txtSDateFrom.NnsErrValue = False
        Me.txtSDateFrom.NnsExitCheck = True
        Me.txtSDateFrom.NnsFormat = ""
        Me.txtSDateFrom.NnsMaxByte = 32767
        Me.txtSDateFrom.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSDateFrom.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSDateFrom.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ANYTIME
        Me.txtSDateFrom.NnsMsg = "入力の値が正しくありません"
        Me.txtSDateFrom.NnsNextFocus = True
        Me.txtSDateFrom.NnsOnlyChar = ""
        Me.txtSDateFrom.NnsSelAll = True
        Me.txtSDateFrom.Nnsﾏｲﾅｽ = False
        Me.txtSDateFrom.Size = New System.Drawing.Size(100, 23)
        Me.txtSDateFrom.TabIndex = 0
        Me.txtSDateFrom.Tag = ""
        Me.txtSDateFrom.Text = "0"
        Me.txtSDateFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSDateTo
        '
        Me.txtSDateTo.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSDateTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDateTo.Location = New System.Drawing.Point(256, 24)
        Me.txtSDateTo.MaxLength = 10
        Me.txtSDateTo.Name = "txtSDateTo"
        Me.txtSDateTo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CM_FULL_BOTH
        Me.txtSDateTo.NnsDecimal = 0
        Me.txtSDateTo.NnsDefault = "0"
        Me.txtSDateTo.NnsErrValue = False
        Me.txtSDateTo.NnsExitCheck = True
        Me.txtSDateTo.NnsFormat = ""
        Me.txtSDateTo.NnsMaxByte = 32767
        Me.txtSDateTo.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSDateTo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSDateTo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.UM_ANYTIME
        Me.txtSDateTo.NnsMsg = "入力の値が正しくありません"
        Me.txtSDateTo.NnsNextFocus = True
        Me.txtSDateTo.NnsOnlyChar = ""
        Me.txtSDateTo.NnsSelAll = True
        Me.txtSDateTo.Nnsﾏｲﾅｽ = False
        Me.txtSDateTo.Size = New System.Drawing.Size(100, 23)
        Me.txtSDateTo.TabIndex = 1
        Me.txtSDateTo.Tag = ""
        Me.txtSDateTo.Text = "9999/99/99"
        Me.txtSDateTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mrsMEISAI
        '
        Me.mrsMEISAI.Data = CType(resources.GetObject("mrsMEISAI.Data"), GrapeCity.Win.ElTabelle.TemplateData)
        Me.mrsMEISAI.Location = New System.Drawing.Point(0, 240)
        Me.mrsMEISAI.MaxMRows = 0
        Me.mrsMEISAI.Name = "mrsMEISAI"
        Me.mrsMEISAI.RowFooters.MaxMFooters = 0
        Me.mrsMEISAI.RowHeaders.MaxMHeaders = 0
        Me.mrsMEISAI.Size = New System.Drawing.Size(1012, 372)
        Me.mrsMEISAI.TabIndex = 4
        Me.mrsMEISAI.Text = "MultiRowSheet1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmOT0310
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1011, 711)
        Me.ControlBox = False
        Me.Controls.Add(Me.mrsMEISAI)
        Me.Controls.Add(Me.grp検索条件)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbl選択件数)
        Me.Controls.Add(Me.lblTitle件数)
        Me.Controls.Add(Me.lbl抽出件数)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cntPanel1)
        Me.Controls.Add(Me.chkCut)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.CntHP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmOT0310"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "OT0310発注伝票入力"
        Me.cntPanel1.ResumeLayout(False)
        CType(Me.MLmeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grp検索条件.ResumeLayout(False)
        Me.grp検索条件.PerformLayout()
        CType(Me.mrsMEISAI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
