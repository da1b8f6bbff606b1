Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.lvMrG = New System.Windows.Forms.ListView()
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lvPdG = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tpPeriodical = New System.Windows.Forms.TabPage()
        Me.btnPeriAct = New System.Windows.Forms.Button()
        Me.btnPeriDel = New System.Windows.Forms.Button()
        Me.btnPeriMod = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtTime = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gpMonthly = New System.Windows.Forms.GroupBox()
        Me.rd31 = New System.Windows.Forms.RadioButton()
        Me.rd30 = New System.Windows.Forms.RadioButton()
        Me.rd29 = New System.Windows.Forms.RadioButton()
        Me.rd28 = New System.Windows.Forms.RadioButton()
        Me.rd27 = New System.Windows.Forms.RadioButton()
        Me.rd26 = New System.Windows.Forms.RadioButton()
        Me.rd25 = New System.Windows.Forms.RadioButton()
        Me.rd24 = New System.Windows.Forms.RadioButton()
        Me.rd23 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.rd21 = New System.Windows.Forms.RadioButton()
        Me.rd20 = New System.Windows.Forms.RadioButton()
        Me.rd19 = New System.Windows.Forms.RadioButton()
        Me.rd18 = New System.Windows.Forms.RadioButton()
        Me.rd17 = New System.Windows.Forms.RadioButton()
        Me.rd16 = New System.Windows.Forms.RadioButton()
        Me.rd15 = New System.Windows.Forms.RadioButton()
        Me.rd14 = New System.Windows.Forms.RadioButton()
        Me.rd13 = New System.Windows.Forms.RadioButton()
        Me.rd12 = New System.Windows.Forms.RadioButton()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd10 = New System.Windows.Forms.RadioButton()
        Me.rd09 = New System.Windows.Forms.RadioButton()
        Me.rd08 = New System.Windows.Forms.RadioButton()
        Me.rd07 = New System.Windows.Forms.RadioButton()
        Me.rd06 = New System.Windows.Forms.RadioButton()
        Me.rd05 = New System.Windows.Forms.RadioButton()
        Me.rd04 = New System.Windows.Forms.RadioButton()
        Me.rd03 = New System.Windows.Forms.RadioButton()
        Me.rd02 = New System.Windows.Forms.RadioButton()
        Me.rd01 = New System.Windows.Forms.RadioButton()
        Me.gpWeekly = New System.Windows.Forms.GroupBox()
        Me.ckSat = New System.Windows.Forms.CheckBox()
        Me.ckFri = New System.Windows.Forms.CheckBox()
        Me.ckThu = New System.Windows.Forms.CheckBox()
        Me.ckWed = New System.Windows.Forms.CheckBox()
        Me.ckTue = New System.Windows.Forms.CheckBox()
        Me.ckMon = New System.Windows.Forms.CheckBox()
        Me.ckSun = New System.Windows.Forms.CheckBox()
        Me.gpHourly = New System.Windows.Forms.GroupBox()
        Me.rd10m = New System.Windows.Forms.RadioButton()
        Me.rd30m = New System.Windows.Forms.RadioButton()
        Me.rd1h = New System.Windows.Forms.RadioButton()
        Me.rd2h = New System.Windows.Forms.RadioButton()
        Me.rd4h = New System.Windows.Forms.RadioButton()
        Me.rd6h = New System.Windows.Forms.RadioButton()
        Me.rd12h = New System.Windows.Forms.RadioButton()
        Me.rdMonthly = New System.Windows.Forms.RadioButton()
        Me.rdWeekly = New System.Windows.Forms.RadioButton()
        Me.rdHourly = New System.Windows.Forms.RadioButton()
        Me.btnPreodDest = New System.Windows.Forms.Button()
        Me.btnPreodSrc = New System.Windows.Forms.Button()
        Me.txtPeriodDest = New System.Windows.Forms.TextBox()
        Me.txtPeriodSrc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lvPd = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnPeriAdd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tpMirror = New System.Windows.Forms.TabPage()
        Me.lvMr = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnMirrAct = New System.Windows.Forms.Button()
        Me.btnMirrDel = New System.Windows.Forms.Button()
        Me.btnMirrMod = New System.Windows.Forms.Button()
        Me.btnMirrAdd = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnMirrDst = New System.Windows.Forms.Button()
        Me.btnMirrSrc = New System.Windows.Forms.Button()
        Me.txtMirrDst = New System.Windows.Forms.TextBox()
        Me.txtMirrSrc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.一般GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.定期バックアップの設定BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.リアルタイム同期の設定MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプの表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmartBackupについてToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fbdPreodSrc = New System.Windows.Forms.FolderBrowserDialog()
        Me.fbdPreodDest = New System.Windows.Forms.FolderBrowserDialog()
        Me.fbdMirrorSrc = New System.Windows.Forms.FolderBrowserDialog()
        Me.fbdMirrorDest = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabMain.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.tpPeriodical.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpMonthly.SuspendLayout()
        Me.gpWeekly.SuspendLayout()
        Me.gpHourly.SuspendLayout()
        Me.tpMirror.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tpGeneral)
        Me.tabMain.Controls.Add(Me.tpPeriodical)
        Me.tabMain.Controls.Add(Me.tpMirror)
        Me.tabMain.Location = New System.Drawing.Point(11, 28)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(495, 568)
        Me.tabMain.TabIndex = 0
        '
        'tpGeneral
        '
        Me.tpGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpGeneral.Controls.Add(Me.Label11)
        Me.tpGeneral.Controls.Add(Me.txtDetail)
        Me.tpGeneral.Controls.Add(Me.lvMrG)
        Me.tpGeneral.Controls.Add(Me.Label8)
        Me.tpGeneral.Controls.Add(Me.lvPdG)
        Me.tpGeneral.Controls.Add(Me.Label7)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(487, 542)
        Me.tpGeneral.TabIndex = 0
        Me.tpGeneral.Text = "一般"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 435)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "設定の詳細"
        '
        'txtDetail
        '
        Me.txtDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDetail.Location = New System.Drawing.Point(9, 450)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.Size = New System.Drawing.Size(469, 80)
        Me.txtDetail.TabIndex = 6
        '
        'lvMrG
        '
        Me.lvMrG.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvMrG.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader15, Me.ColumnHeader17, Me.ColumnHeader18})
        Me.lvMrG.FullRowSelect = True
        Me.lvMrG.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvMrG.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lvMrG.LabelEdit = True
        Me.lvMrG.Location = New System.Drawing.Point(8, 241)
        Me.lvMrG.MultiSelect = False
        Me.lvMrG.Name = "lvMrG"
        Me.lvMrG.Size = New System.Drawing.Size(470, 180)
        Me.lvMrG.TabIndex = 4
        Me.lvMrG.UseCompatibleStateImageBehavior = False
        Me.lvMrG.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = "ID"
        Me.ColumnHeader15.Width = 35
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = "コピー元"
        Me.ColumnHeader17.Width = 205
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Text = "コピー先"
        Me.ColumnHeader18.Width = 205
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 12)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "アクティブな同期"
        '
        'lvPdG
        '
        Me.lvPdG.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14})
        Me.lvPdG.FullRowSelect = True
        Me.lvPdG.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPdG.Location = New System.Drawing.Point(9, 21)
        Me.lvPdG.MultiSelect = False
        Me.lvPdG.Name = "lvPdG"
        Me.lvPdG.Size = New System.Drawing.Size(470, 194)
        Me.lvPdG.TabIndex = 2
        Me.lvPdG.UseCompatibleStateImageBehavior = False
        Me.lvPdG.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "ID"
        Me.ColumnHeader10.Width = 35
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "種別"
        Me.ColumnHeader12.Width = 40
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "コピー元"
        Me.ColumnHeader13.Width = 185
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "コピー先"
        Me.ColumnHeader14.Width = 185
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 12)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "アクティブな定期バックアップ"
        '
        'tpPeriodical
        '
        Me.tpPeriodical.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpPeriodical.Controls.Add(Me.btnPeriAct)
        Me.tpPeriodical.Controls.Add(Me.btnPeriDel)
        Me.tpPeriodical.Controls.Add(Me.btnPeriMod)
        Me.tpPeriodical.Controls.Add(Me.GroupBox1)
        Me.tpPeriodical.Controls.Add(Me.lvPd)
        Me.tpPeriodical.Controls.Add(Me.btnPeriAdd)
        Me.tpPeriodical.Controls.Add(Me.Label1)
        Me.tpPeriodical.Location = New System.Drawing.Point(4, 22)
        Me.tpPeriodical.Name = "tpPeriodical"
        Me.tpPeriodical.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPeriodical.Size = New System.Drawing.Size(487, 542)
        Me.tpPeriodical.TabIndex = 1
        Me.tpPeriodical.Text = "定期バックアップ設定"
        '
        'btnPeriAct
        '
        Me.btnPeriAct.Location = New System.Drawing.Point(351, 506)
        Me.btnPeriAct.Name = "btnPeriAct"
        Me.btnPeriAct.Size = New System.Drawing.Size(100, 26)
        Me.btnPeriAct.TabIndex = 54
        Me.btnPeriAct.Text = "停止/再開(&C)"
        Me.btnPeriAct.UseVisualStyleBackColor = True
        '
        'btnPeriDel
        '
        Me.btnPeriDel.Location = New System.Drawing.Point(245, 506)
        Me.btnPeriDel.Name = "btnPeriDel"
        Me.btnPeriDel.Size = New System.Drawing.Size(100, 26)
        Me.btnPeriDel.TabIndex = 53
        Me.btnPeriDel.Text = "削除(&D)"
        Me.btnPeriDel.UseVisualStyleBackColor = True
        '
        'btnPeriMod
        '
        Me.btnPeriMod.Location = New System.Drawing.Point(139, 506)
        Me.btnPeriMod.Name = "btnPeriMod"
        Me.btnPeriMod.Size = New System.Drawing.Size(100, 26)
        Me.btnPeriMod.TabIndex = 52
        Me.btnPeriMod.Text = "変更(&M)"
        Me.btnPeriMod.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtTime)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.gpMonthly)
        Me.GroupBox1.Controls.Add(Me.gpWeekly)
        Me.GroupBox1.Controls.Add(Me.gpHourly)
        Me.GroupBox1.Controls.Add(Me.rdMonthly)
        Me.GroupBox1.Controls.Add(Me.rdWeekly)
        Me.GroupBox1.Controls.Add(Me.rdHourly)
        Me.GroupBox1.Controls.Add(Me.btnPreodDest)
        Me.GroupBox1.Controls.Add(Me.btnPreodSrc)
        Me.GroupBox1.Controls.Add(Me.txtPeriodDest)
        Me.GroupBox1.Controls.Add(Me.txtPeriodSrc)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 206)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(470, 294)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "バックアップ設定"
        '
        'txtTime
        '
        Me.txtTime.Location = New System.Drawing.Point(389, 72)
        Me.txtTime.Name = "txtTime"
        Me.txtTime.Size = New System.Drawing.Size(44, 19)
        Me.txtTime.TabIndex = 9
        Me.txtTime.Text = "13:00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(289, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 12)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "実行時刻 (hh:mm)："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "バックアップ種別："
        '
        'gpMonthly
        '
        Me.gpMonthly.Controls.Add(Me.rd31)
        Me.gpMonthly.Controls.Add(Me.rd30)
        Me.gpMonthly.Controls.Add(Me.rd29)
        Me.gpMonthly.Controls.Add(Me.rd28)
        Me.gpMonthly.Controls.Add(Me.rd27)
        Me.gpMonthly.Controls.Add(Me.rd26)
        Me.gpMonthly.Controls.Add(Me.rd25)
        Me.gpMonthly.Controls.Add(Me.rd24)
        Me.gpMonthly.Controls.Add(Me.rd23)
        Me.gpMonthly.Controls.Add(Me.rd22)
        Me.gpMonthly.Controls.Add(Me.rd21)
        Me.gpMonthly.Controls.Add(Me.rd20)
        Me.gpMonthly.Controls.Add(Me.rd19)
        Me.gpMonthly.Controls.Add(Me.rd18)
        Me.gpMonthly.Controls.Add(Me.rd17)
        Me.gpMonthly.Controls.Add(Me.rd16)
        Me.gpMonthly.Controls.Add(Me.rd15)
        Me.gpMonthly.Controls.Add(Me.rd14)
        Me.gpMonthly.Controls.Add(Me.rd13)
        Me.gpMonthly.Controls.Add(Me.rd12)
        Me.gpMonthly.Controls.Add(Me.rd11)
        Me.gpMonthly.Controls.Add(Me.rd10)
        Me.gpMonthly.Controls.Add(Me.rd09)
        Me.gpMonthly.Controls.Add(Me.rd08)
        Me.gpMonthly.Controls.Add(Me.rd07)
        Me.gpMonthly.Controls.Add(Me.rd06)
        Me.gpMonthly.Controls.Add(Me.rd05)
        Me.gpMonthly.Controls.Add(Me.rd04)
        Me.gpMonthly.Controls.Add(Me.rd03)
        Me.gpMonthly.Controls.Add(Me.rd02)
        Me.gpMonthly.Controls.Add(Me.rd01)
        Me.gpMonthly.Enabled = False
        Me.gpMonthly.Location = New System.Drawing.Point(181, 104)
        Me.gpMonthly.Name = "gpMonthly"
        Me.gpMonthly.Size = New System.Drawing.Size(279, 179)
        Me.gpMonthly.TabIndex = 13
        Me.gpMonthly.TabStop = False
        Me.gpMonthly.Text = "毎月"
        '
        'rd31
        '
        Me.rd31.AutoSize = True
        Me.rd31.Location = New System.Drawing.Point(6, 151)
        Me.rd31.Name = "rd31"
        Me.rd31.Size = New System.Drawing.Size(47, 16)
        Me.rd31.TabIndex = 44
        Me.rd31.TabStop = True
        Me.rd31.Text = "31日"
        Me.rd31.UseVisualStyleBackColor = True
        '
        'rd30
        '
        Me.rd30.AutoSize = True
        Me.rd30.Location = New System.Drawing.Point(231, 130)
        Me.rd30.Name = "rd30"
        Me.rd30.Size = New System.Drawing.Size(47, 16)
        Me.rd30.TabIndex = 43
        Me.rd30.TabStop = True
        Me.rd30.Text = "30日"
        Me.rd30.UseVisualStyleBackColor = True
        '
        'rd29
        '
        Me.rd29.AutoSize = True
        Me.rd29.Location = New System.Drawing.Point(175, 130)
        Me.rd29.Name = "rd29"
        Me.rd29.Size = New System.Drawing.Size(47, 16)
        Me.rd29.TabIndex = 42
        Me.rd29.TabStop = True
        Me.rd29.Text = "29日"
        Me.rd29.UseVisualStyleBackColor = True
        '
        'rd28
        '
        Me.rd28.AutoSize = True
        Me.rd28.Location = New System.Drawing.Point(120, 130)
        Me.rd28.Name = "rd28"
        Me.rd28.Size = New System.Drawing.Size(47, 16)
        Me.rd28.TabIndex = 41
        Me.rd28.TabStop = True
        Me.rd28.Text = "28日"
        Me.rd28.UseVisualStyleBackColor = True
        '
        'rd27
        '
        Me.rd27.AutoSize = True
        Me.rd27.Location = New System.Drawing.Point(62, 130)
        Me.rd27.Name = "rd27"
        Me.rd27.Size = New System.Drawing.Size(47, 16)
        Me.rd27.TabIndex = 40
        Me.rd27.TabStop = True
        Me.rd27.Text = "27日"
        Me.rd27.UseVisualStyleBackColor = True
        '
        'rd26
        '
        Me.rd26.AutoSize = True
        Me.rd26.Location = New System.Drawing.Point(6, 129)
        Me.rd26.Name = "rd26"
        Me.rd26.Size = New System.Drawing.Size(47, 16)
        Me.rd26.TabIndex = 39
        Me.rd26.TabStop = True
        Me.rd26.Text = "26日"
        Me.rd26.UseVisualStyleBackColor = True
        '
        'rd25
        '
        Me.rd25.AutoSize = True
        Me.rd25.Location = New System.Drawing.Point(231, 107)
        Me.rd25.Name = "rd25"
        Me.rd25.Size = New System.Drawing.Size(47, 16)
        Me.rd25.TabIndex = 38
        Me.rd25.TabStop = True
        Me.rd25.Text = "25日"
        Me.rd25.UseVisualStyleBackColor = True
        '
        'rd24
        '
        Me.rd24.AutoSize = True
        Me.rd24.Location = New System.Drawing.Point(175, 107)
        Me.rd24.Name = "rd24"
        Me.rd24.Size = New System.Drawing.Size(47, 16)
        Me.rd24.TabIndex = 37
        Me.rd24.TabStop = True
        Me.rd24.Text = "24日"
        Me.rd24.UseVisualStyleBackColor = True
        '
        'rd23
        '
        Me.rd23.AutoSize = True
        Me.rd23.Location = New System.Drawing.Point(120, 107)
        Me.rd23.Name = "rd23"
        Me.rd23.Size = New System.Drawing.Size(47, 16)
        Me.rd23.TabIndex = 36
        Me.rd23.TabStop = True
        Me.rd23.Text = "23日"
        Me.rd23.UseVisualStyleBackColor = True
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Location = New System.Drawing.Point(62, 107)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(47, 16)
        Me.rd22.TabIndex = 35
        Me.rd22.TabStop = True
        Me.rd22.Text = "22日"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'rd21
        '
        Me.rd21.AutoSize = True
        Me.rd21.Location = New System.Drawing.Point(6, 107)
        Me.rd21.Name = "rd21"
        Me.rd21.Size = New System.Drawing.Size(47, 16)
        Me.rd21.TabIndex = 34
        Me.rd21.TabStop = True
        Me.rd21.Text = "21日"
        Me.rd21.UseVisualStyleBackColor = True
        '
        'rd20
        '
        Me.rd20.AutoSize = True
        Me.rd20.Location = New System.Drawing.Point(231, 85)
        Me.rd20.Name = "rd20"
        Me.rd20.Size = New System.Drawing.Size(47, 16)
        Me.rd20.TabIndex = 33
        Me.rd20.TabStop = True
        Me.rd20.Text = "20日"
        Me.rd20.UseVisualStyleBackColor = True
        '
        'rd19
        '
        Me.rd19.AutoSize = True
        Me.rd19.Location = New System.Drawing.Point(175, 85)
        Me.rd19.Name = "rd19"
        Me.rd19.Size = New System.Drawing.Size(47, 16)
        Me.rd19.TabIndex = 32
        Me.rd19.TabStop = True
        Me.rd19.Text = "19日"
        Me.rd19.UseVisualStyleBackColor = True
        '
        'rd18
        '
        Me.rd18.AutoSize = True
        Me.rd18.Location = New System.Drawing.Point(120, 85)
        Me.rd18.Name = "rd18"
        Me.rd18.Size = New System.Drawing.Size(47, 16)
        Me.rd18.TabIndex = 31
        Me.rd18.TabStop = True
        Me.rd18.Text = "18日"
        Me.rd18.UseVisualStyleBackColor = True
        '
        'rd17
        '
        Me.rd17.AutoSize = True
        Me.rd17.Location = New System.Drawing.Point(62, 85)
        Me.rd17.Name = "rd17"
        Me.rd17.Size = New System.Drawing.Size(47, 16)
        Me.rd17.TabIndex = 30
        Me.rd17.TabStop = True
        Me.rd17.Text = "17日"
        Me.rd17.UseVisualStyleBackColor = True
        '
        'rd16
        '
        Me.rd16.AutoSize = True
        Me.rd16.Location = New System.Drawing.Point(6, 85)
        Me.rd16.Name = "rd16"
        Me.rd16.Size = New System.Drawing.Size(47, 16)
        Me.rd16.TabIndex = 29
        Me.rd16.TabStop = True
        Me.rd16.Text = "16日"
        Me.rd16.UseVisualStyleBackColor = True
        '
        'rd15
        '
        Me.rd15.AutoSize = True
        Me.rd15.Location = New System.Drawing.Point(231, 63)
        Me.rd15.Name = "rd15"
        Me.rd15.Size = New System.Drawing.Size(47, 16)
        Me.rd15.TabIndex = 28
        Me.rd15.TabStop = True
        Me.rd15.Text = "15日"
        Me.rd15.UseVisualStyleBackColor = True
        '
        'rd14
        '
        Me.rd14.AutoSize = True
        Me.rd14.Location = New System.Drawing.Point(175, 62)
        Me.rd14.Name = "rd14"
        Me.rd14.Size = New System.Drawing.Size(47, 16)
        Me.rd14.TabIndex = 27
        Me.rd14.TabStop = True
        Me.rd14.Text = "14日"
        Me.rd14.UseVisualStyleBackColor = True
        '
        'rd13
        '
        Me.rd13.AutoSize = True
        Me.rd13.Location = New System.Drawing.Point(120, 63)
        Me.rd13.Name = "rd13"
        Me.rd13.Size = New System.Drawing.Size(47, 16)
        Me.rd13.TabIndex = 26
        Me.rd13.TabStop = True
        Me.rd13.Text = "13日"
        Me.rd13.UseVisualStyleBackColor = True
        '
        'rd12
        '
        Me.rd12.AutoSize = True
        Me.rd12.Location = New System.Drawing.Point(62, 63)
        Me.rd12.Name = "rd12"
        Me.rd12.Size = New System.Drawing.Size(47, 16)
        Me.rd12.TabIndex = 25
        Me.rd12.TabStop = True
        Me.rd12.Text = "12日"
        Me.rd12.UseVisualStyleBackColor = True
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Location = New System.Drawing.Point(6, 63)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(47, 16)
        Me.rd11.TabIndex = 2
        Me.rd11.TabStop = True
        Me.rd11.Text = "11日"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'rd10
        '
        Me.rd10.AutoSize = True
        Me.rd10.Location = New System.Drawing.Point(231, 40)
        Me.rd10.Name = "rd10"
        Me.rd10.Size = New System.Drawing.Size(47, 16)
        Me.rd10.TabIndex = 24
        Me.rd10.TabStop = True
        Me.rd10.Text = "10日"
        Me.rd10.UseVisualStyleBackColor = True
        '
        'rd09
        '
        Me.rd09.AutoSize = True
        Me.rd09.Location = New System.Drawing.Point(175, 40)
        Me.rd09.Name = "rd09"
        Me.rd09.Size = New System.Drawing.Size(41, 16)
        Me.rd09.TabIndex = 23
        Me.rd09.TabStop = True
        Me.rd09.Text = "9日"
        Me.rd09.UseVisualStyleBackColor = True
        '
        'rd08
        '
        Me.rd08.AutoSize = True
        Me.rd08.Location = New System.Drawing.Point(120, 40)
        Me.rd08.Name = "rd08"
        Me.rd08.Size = New System.Drawing.Size(41, 16)
        Me.rd08.TabIndex = 22
        Me.rd08.TabStop = True
        Me.rd08.Text = "8日"
        Me.rd08.UseVisualStyleBackColor = True
        '
        'rd07
        '
        Me.rd07.AutoSize = True
        Me.rd07.Location = New System.Drawing.Point(62, 40)
        Me.rd07.Name = "rd07"
        Me.rd07.Size = New System.Drawing.Size(41, 16)
        Me.rd07.TabIndex = 21
        Me.rd07.TabStop = True
        Me.rd07.Text = "7日"
        Me.rd07.UseVisualStyleBackColor = True
        '
        'rd06
        '
        Me.rd06.AutoSize = True
        Me.rd06.Location = New System.Drawing.Point(6, 40)
        Me.rd06.Name = "rd06"
        Me.rd06.Size = New System.Drawing.Size(41, 16)
        Me.rd06.TabIndex = 20
        Me.rd06.TabStop = True
        Me.rd06.Text = "6日"
        Me.rd06.UseVisualStyleBackColor = True
        '
        'rd05
        '
        Me.rd05.AutoSize = True
        Me.rd05.Location = New System.Drawing.Point(231, 17)
        Me.rd05.Name = "rd05"
        Me.rd05.Size = New System.Drawing.Size(41, 16)
        Me.rd05.TabIndex = 19
        Me.rd05.TabStop = True
        Me.rd05.Text = "5日"
        Me.rd05.UseVisualStyleBackColor = True
        '
        'rd04
        '
        Me.rd04.AutoSize = True
        Me.rd04.Location = New System.Drawing.Point(175, 17)
        Me.rd04.Name = "rd04"
        Me.rd04.Size = New System.Drawing.Size(41, 16)
        Me.rd04.TabIndex = 18
        Me.rd04.TabStop = True
        Me.rd04.Text = "4日"
        Me.rd04.UseVisualStyleBackColor = True
        '
        'rd03
        '
        Me.rd03.AutoSize = True
        Me.rd03.Location = New System.Drawing.Point(120, 17)
        Me.rd03.Name = "rd03"
        Me.rd03.Size = New System.Drawing.Size(41, 16)
        Me.rd03.TabIndex = 17
        Me.rd03.TabStop = True
        Me.rd03.Text = "3日"
        Me.rd03.UseVisualStyleBackColor = True
        '
        'rd02
        '
        Me.rd02.AutoSize = True
        Me.rd02.Location = New System.Drawing.Point(62, 18)
        Me.rd02.Name = "rd02"
        Me.rd02.Size = New System.Drawing.Size(41, 16)
        Me.rd02.TabIndex = 16
        Me.rd02.TabStop = True
        Me.rd02.Text = "2日"
        Me.rd02.UseVisualStyleBackColor = True
        '
        'rd01
        '
        Me.rd01.AutoSize = True
        Me.rd01.Location = New System.Drawing.Point(6, 18)
        Me.rd01.Name = "rd01"
        Me.rd01.Size = New System.Drawing.Size(41, 16)
        Me.rd01.TabIndex = 0
        Me.rd01.TabStop = True
        Me.rd01.Text = "1日"
        Me.rd01.UseVisualStyleBackColor = True
        '
        'gpWeekly
        '
        Me.gpWeekly.Controls.Add(Me.ckSat)
        Me.gpWeekly.Controls.Add(Me.ckFri)
        Me.gpWeekly.Controls.Add(Me.ckThu)
        Me.gpWeekly.Controls.Add(Me.ckWed)
        Me.gpWeekly.Controls.Add(Me.ckTue)
        Me.gpWeekly.Controls.Add(Me.ckMon)
        Me.gpWeekly.Controls.Add(Me.ckSun)
        Me.gpWeekly.Enabled = False
        Me.gpWeekly.Location = New System.Drawing.Point(108, 104)
        Me.gpWeekly.Name = "gpWeekly"
        Me.gpWeekly.Size = New System.Drawing.Size(67, 179)
        Me.gpWeekly.TabIndex = 12
        Me.gpWeekly.TabStop = False
        Me.gpWeekly.Text = "毎週"
        '
        'ckSat
        '
        Me.ckSat.AutoSize = True
        Me.ckSat.Location = New System.Drawing.Point(6, 151)
        Me.ckSat.Name = "ckSat"
        Me.ckSat.Size = New System.Drawing.Size(60, 16)
        Me.ckSat.TabIndex = 46
        Me.ckSat.Text = "土曜日"
        Me.ckSat.UseVisualStyleBackColor = True
        '
        'ckFri
        '
        Me.ckFri.AutoSize = True
        Me.ckFri.Location = New System.Drawing.Point(6, 129)
        Me.ckFri.Name = "ckFri"
        Me.ckFri.Size = New System.Drawing.Size(60, 16)
        Me.ckFri.TabIndex = 45
        Me.ckFri.Text = "金曜日"
        Me.ckFri.UseVisualStyleBackColor = True
        '
        'ckThu
        '
        Me.ckThu.AutoSize = True
        Me.ckThu.Location = New System.Drawing.Point(6, 106)
        Me.ckThu.Name = "ckThu"
        Me.ckThu.Size = New System.Drawing.Size(60, 16)
        Me.ckThu.TabIndex = 44
        Me.ckThu.Text = "木曜日"
        Me.ckThu.UseVisualStyleBackColor = True
        '
        'ckWed
        '
        Me.ckWed.AutoSize = True
        Me.ckWed.Location = New System.Drawing.Point(6, 85)
        Me.ckWed.Name = "ckWed"
        Me.ckWed.Size = New System.Drawing.Size(60, 16)
        Me.ckWed.TabIndex = 43
        Me.ckWed.Text = "水曜日"
        Me.ckWed.UseVisualStyleBackColor = True
        '
        'ckTue
        '
        Me.ckTue.AutoSize = True
        Me.ckTue.Location = New System.Drawing.Point(6, 63)
        Me.ckTue.Name = "ckTue"
        Me.ckTue.Size = New System.Drawing.Size(60, 16)
        Me.ckTue.TabIndex = 42
        Me.ckTue.Text = "火曜日"
        Me.ckTue.UseVisualStyleBackColor = True
        '
        'ckMon
        '
        Me.ckMon.AutoSize = True
        Me.ckMon.Location = New System.Drawing.Point(6, 41)
        Me.ckMon.Name = "ckMon"
        Me.ckMon.Size = New System.Drawing.Size(60, 16)
        Me.ckMon.TabIndex = 41
        Me.ckMon.Text = "月曜日"
        Me.ckMon.UseVisualStyleBackColor = True
        '
        'ckSun
        '
        Me.ckSun.AutoSize = True
        Me.ckSun.Location = New System.Drawing.Point(6, 18)
        Me.ckSun.Name = "ckSun"
        Me.ckSun.Size = New System.Drawing.Size(60, 16)
        Me.ckSun.TabIndex = 40
        Me.ckSun.Text = "日曜日"
        Me.ckSun.UseVisualStyleBackColor = True
        '
        'gpHourly
        '
        Me.gpHourly.Controls.Add(Me.rd10m)
        Me.gpHourly.Controls.Add(Me.rd30m)
        Me.gpHourly.Controls.Add(Me.rd1h)
        Me.gpHourly.Controls.Add(Me.rd2h)
        Me.gpHourly.Controls.Add(Me.rd4h)
        Me.gpHourly.Controls.Add(Me.rd6h)
        Me.gpHourly.Controls.Add(Me.rd12h)
        Me.gpHourly.Enabled = False
        Me.gpHourly.Location = New System.Drawing.Point(9, 104)
        Me.gpHourly.Name = "gpHourly"
        Me.gpHourly.Size = New System.Drawing.Size(93, 179)
        Me.gpHourly.TabIndex = 10
        Me.gpHourly.TabStop = False
        Me.gpHourly.Text = "実行間隔"
        '
        'rd10m
        '
        Me.rd10m.AutoSize = True
        Me.rd10m.Location = New System.Drawing.Point(6, 150)
        Me.rd10m.Name = "rd10m"
        Me.rd10m.Size = New System.Drawing.Size(59, 16)
        Me.rd10m.TabIndex = 23
        Me.rd10m.TabStop = True
        Me.rd10m.Text = "10分毎"
        Me.rd10m.UseVisualStyleBackColor = True
        '
        'rd30m
        '
        Me.rd30m.AutoSize = True
        Me.rd30m.Location = New System.Drawing.Point(6, 129)
        Me.rd30m.Name = "rd30m"
        Me.rd30m.Size = New System.Drawing.Size(59, 16)
        Me.rd30m.TabIndex = 22
        Me.rd30m.TabStop = True
        Me.rd30m.Text = "30分毎"
        Me.rd30m.UseVisualStyleBackColor = True
        '
        'rd1h
        '
        Me.rd1h.AutoSize = True
        Me.rd1h.Location = New System.Drawing.Point(6, 107)
        Me.rd1h.Name = "rd1h"
        Me.rd1h.Size = New System.Drawing.Size(65, 16)
        Me.rd1h.TabIndex = 21
        Me.rd1h.TabStop = True
        Me.rd1h.Text = "1時間毎"
        Me.rd1h.UseVisualStyleBackColor = True
        '
        'rd2h
        '
        Me.rd2h.AutoSize = True
        Me.rd2h.Location = New System.Drawing.Point(6, 85)
        Me.rd2h.Name = "rd2h"
        Me.rd2h.Size = New System.Drawing.Size(65, 16)
        Me.rd2h.TabIndex = 20
        Me.rd2h.TabStop = True
        Me.rd2h.Text = "2時間毎"
        Me.rd2h.UseVisualStyleBackColor = True
        '
        'rd4h
        '
        Me.rd4h.AutoSize = True
        Me.rd4h.Location = New System.Drawing.Point(6, 63)
        Me.rd4h.Name = "rd4h"
        Me.rd4h.Size = New System.Drawing.Size(65, 16)
        Me.rd4h.TabIndex = 18
        Me.rd4h.TabStop = True
        Me.rd4h.Text = "4時間毎"
        Me.rd4h.UseVisualStyleBackColor = True
        '
        'rd6h
        '
        Me.rd6h.AutoSize = True
        Me.rd6h.Location = New System.Drawing.Point(6, 40)
        Me.rd6h.Name = "rd6h"
        Me.rd6h.Size = New System.Drawing.Size(65, 16)
        Me.rd6h.TabIndex = 17
        Me.rd6h.TabStop = True
        Me.rd6h.Text = "6時間毎"
        Me.rd6h.UseVisualStyleBackColor = True
        '
        'rd12h
        '
        Me.rd12h.AutoSize = True
        Me.rd12h.Location = New System.Drawing.Point(6, 18)
        Me.rd12h.Name = "rd12h"
        Me.rd12h.Size = New System.Drawing.Size(71, 16)
        Me.rd12h.TabIndex = 16
        Me.rd12h.TabStop = True
        Me.rd12h.Text = "12時間毎"
        Me.rd12h.UseVisualStyleBackColor = True
        '
        'rdMonthly
        '
        Me.rdMonthly.AutoSize = True
        Me.rdMonthly.Location = New System.Drawing.Point(231, 74)
        Me.rdMonthly.Name = "rdMonthly"
        Me.rdMonthly.Size = New System.Drawing.Size(47, 16)
        Me.rdMonthly.TabIndex = 8
        Me.rdMonthly.TabStop = True
        Me.rdMonthly.Text = "毎月"
        Me.rdMonthly.UseVisualStyleBackColor = True
        '
        'rdWeekly
        '
        Me.rdWeekly.AutoSize = True
        Me.rdWeekly.Location = New System.Drawing.Point(178, 74)
        Me.rdWeekly.Name = "rdWeekly"
        Me.rdWeekly.Size = New System.Drawing.Size(47, 16)
        Me.rdWeekly.TabIndex = 7
        Me.rdWeekly.TabStop = True
        Me.rdWeekly.Text = "毎週"
        Me.rdWeekly.UseVisualStyleBackColor = True
        '
        'rdHourly
        '
        Me.rdHourly.AutoSize = True
        Me.rdHourly.Location = New System.Drawing.Point(101, 74)
        Me.rdHourly.Name = "rdHourly"
        Me.rdHourly.Size = New System.Drawing.Size(71, 16)
        Me.rdHourly.TabIndex = 6
        Me.rdHourly.TabStop = True
        Me.rdHourly.Text = "実行間隔"
        Me.rdHourly.UseVisualStyleBackColor = True
        '
        'btnPreodDest
        '
        Me.btnPreodDest.Location = New System.Drawing.Point(434, 44)
        Me.btnPreodDest.Name = "btnPreodDest"
        Me.btnPreodDest.Size = New System.Drawing.Size(20, 19)
        Me.btnPreodDest.TabIndex = 5
        Me.btnPreodDest.Text = "..."
        Me.btnPreodDest.UseVisualStyleBackColor = True
        '
        'btnPreodSrc
        '
        Me.btnPreodSrc.Location = New System.Drawing.Point(434, 19)
        Me.btnPreodSrc.Name = "btnPreodSrc"
        Me.btnPreodSrc.Size = New System.Drawing.Size(20, 19)
        Me.btnPreodSrc.TabIndex = 3
        Me.btnPreodSrc.Text = "..."
        Me.btnPreodSrc.UseVisualStyleBackColor = True
        '
        'txtPeriodDest
        '
        Me.txtPeriodDest.Location = New System.Drawing.Point(71, 43)
        Me.txtPeriodDest.Name = "txtPeriodDest"
        Me.txtPeriodDest.Size = New System.Drawing.Size(361, 19)
        Me.txtPeriodDest.TabIndex = 4
        '
        'txtPeriodSrc
        '
        Me.txtPeriodSrc.Location = New System.Drawing.Point(71, 18)
        Me.txtPeriodSrc.Name = "txtPeriodSrc"
        Me.txtPeriodSrc.Size = New System.Drawing.Size(361, 19)
        Me.txtPeriodSrc.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "コピー先："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "コピー元："
        '
        'lvPd
        '
        Me.lvPd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lvPd.FullRowSelect = True
        Me.lvPd.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvPd.HideSelection = False
        Me.lvPd.Location = New System.Drawing.Point(8, 22)
        Me.lvPd.MultiSelect = False
        Me.lvPd.Name = "lvPd"
        Me.lvPd.Size = New System.Drawing.Size(470, 178)
        Me.lvPd.TabIndex = 1
        Me.lvPd.UseCompatibleStateImageBehavior = False
        Me.lvPd.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "ID"
        Me.ColumnHeader5.Width = 35
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "実行"
        Me.ColumnHeader6.Width = 40
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "種別"
        Me.ColumnHeader7.Width = 40
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "コピー元"
        Me.ColumnHeader8.Width = 165
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "コピー先"
        Me.ColumnHeader9.Width = 165
        '
        'btnPeriAdd
        '
        Me.btnPeriAdd.Location = New System.Drawing.Point(33, 506)
        Me.btnPeriAdd.Name = "btnPeriAdd"
        Me.btnPeriAdd.Size = New System.Drawing.Size(100, 26)
        Me.btnPeriAdd.TabIndex = 51
        Me.btnPeriAdd.Text = "追加(&A)"
        Me.btnPeriAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "定期バックアップ設定リスト"
        '
        'tpMirror
        '
        Me.tpMirror.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tpMirror.Controls.Add(Me.lvMr)
        Me.tpMirror.Controls.Add(Me.btnMirrAct)
        Me.tpMirror.Controls.Add(Me.btnMirrDel)
        Me.tpMirror.Controls.Add(Me.btnMirrMod)
        Me.tpMirror.Controls.Add(Me.btnMirrAdd)
        Me.tpMirror.Controls.Add(Me.GroupBox2)
        Me.tpMirror.Controls.Add(Me.Label6)
        Me.tpMirror.Location = New System.Drawing.Point(4, 22)
        Me.tpMirror.Name = "tpMirror"
        Me.tpMirror.Size = New System.Drawing.Size(487, 542)
        Me.tpMirror.TabIndex = 2
        Me.tpMirror.Text = "リアルタイム同期設定"
        '
        'lvMr
        '
        Me.lvMr.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvMr.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvMr.FullRowSelect = True
        Me.lvMr.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvMr.HideSelection = False
        Me.lvMr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lvMr.LabelEdit = True
        Me.lvMr.Location = New System.Drawing.Point(8, 22)
        Me.lvMr.MultiSelect = False
        Me.lvMr.Name = "lvMr"
        Me.lvMr.Size = New System.Drawing.Size(470, 178)
        Me.lvMr.TabIndex = 2
        Me.lvMr.UseCompatibleStateImageBehavior = False
        Me.lvMr.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "ID"
        Me.ColumnHeader1.Width = 35
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "実行"
        Me.ColumnHeader2.Width = 40
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "コピー元"
        Me.ColumnHeader3.Width = 185
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "コピー先"
        Me.ColumnHeader4.Width = 185
        '
        'btnMirrAct
        '
        Me.btnMirrAct.Location = New System.Drawing.Point(351, 506)
        Me.btnMirrAct.Name = "btnMirrAct"
        Me.btnMirrAct.Size = New System.Drawing.Size(100, 26)
        Me.btnMirrAct.TabIndex = 11
        Me.btnMirrAct.Text = "停止/再開(&S)"
        Me.btnMirrAct.UseVisualStyleBackColor = True
        '
        'btnMirrDel
        '
        Me.btnMirrDel.Location = New System.Drawing.Point(245, 506)
        Me.btnMirrDel.Name = "btnMirrDel"
        Me.btnMirrDel.Size = New System.Drawing.Size(100, 26)
        Me.btnMirrDel.TabIndex = 10
        Me.btnMirrDel.Text = "削除(&D)"
        Me.btnMirrDel.UseVisualStyleBackColor = True
        '
        'btnMirrMod
        '
        Me.btnMirrMod.Location = New System.Drawing.Point(139, 506)
        Me.btnMirrMod.Name = "btnMirrMod"
        Me.btnMirrMod.Size = New System.Drawing.Size(100, 26)
        Me.btnMirrMod.TabIndex = 9
        Me.btnMirrMod.Text = "変更(&M)"
        Me.btnMirrMod.UseVisualStyleBackColor = True
        '
        'btnMirrAdd
        '
        Me.btnMirrAdd.Location = New System.Drawing.Point(33, 506)
        Me.btnMirrAdd.Name = "btnMirrAdd"
        Me.btnMirrAdd.Size = New System.Drawing.Size(100, 26)
        Me.btnMirrAdd.TabIndex = 8
        Me.btnMirrAdd.Text = "追加(&A)"
        Me.btnMirrAdd.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnMirrDst)
        Me.GroupBox2.Controls.Add(Me.btnMirrSrc)
        Me.GroupBox2.Controls.Add(Me.txtMirrDst)
        Me.GroupBox2.Controls.Add(Me.txtMirrSrc)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 207)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(470, 74)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "同期設定"
        '
        'btnMirrDst
        '
        Me.btnMirrDst.Location = New System.Drawing.Point(434, 44)
        Me.btnMirrDst.Name = "btnMirrDst"
        Me.btnMirrDst.Size = New System.Drawing.Size(20, 19)
        Me.btnMirrDst.TabIndex = 6
        Me.btnMirrDst.Text = "..."
        Me.btnMirrDst.UseVisualStyleBackColor = True
        '
        'btnMirrSrc
        '
        Me.btnMirrSrc.Location = New System.Drawing.Point(434, 19)
        Me.btnMirrSrc.Name = "btnMirrSrc"
        Me.btnMirrSrc.Size = New System.Drawing.Size(20, 19)
        Me.btnMirrSrc.TabIndex = 4
        Me.btnMirrSrc.Text = "..."
        Me.btnMirrSrc.UseVisualStyleBackColor = True
        '
        'txtMirrDst
        '
        Me.txtMirrDst.Location = New System.Drawing.Point(71, 43)
        Me.txtMirrDst.Name = "txtMirrDst"
        Me.txtMirrDst.Size = New System.Drawing.Size(361, 19)
        Me.txtMirrDst.TabIndex = 5
        '
        'txtMirrSrc
        '
        Me.txtMirrSrc.Location = New System.Drawing.Point(71, 18)
        Me.txtMirrSrc.Name = "txtMirrSrc"
        Me.txtMirrSrc.Size = New System.Drawing.Size(361, 19)
        Me.txtMirrSrc.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "コピー先："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "コピー元："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "リアルタイム同期設定リスト"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.表示ToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(516, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了QToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        '終了QToolStripMenuItem
        '
        Me.終了QToolStripMenuItem.Name = "終了QToolStripMenuItem"
        Me.終了QToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.終了QToolStripMenuItem.Text = "終了(&Q)"
        '
        '表示ToolStripMenuItem
        '
        Me.表示ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.一般GToolStripMenuItem, Me.定期バックアップの設定BToolStripMenuItem, Me.リアルタイム同期の設定MToolStripMenuItem})
        Me.表示ToolStripMenuItem.Name = "表示ToolStripMenuItem"
        Me.表示ToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.表示ToolStripMenuItem.Text = "表示(&V)"
        '
        '一般GToolStripMenuItem
        '
        Me.一般GToolStripMenuItem.Name = "一般GToolStripMenuItem"
        Me.一般GToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.一般GToolStripMenuItem.Text = "一般(&G)"
        '
        '定期バックアップの設定BToolStripMenuItem
        '
        Me.定期バックアップの設定BToolStripMenuItem.Name = "定期バックアップの設定BToolStripMenuItem"
        Me.定期バックアップの設定BToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.定期バックアップの設定BToolStripMenuItem.Text = "定期バックアップの設定(&B)"
        '
        'リアルタイム同期の設定MToolStripMenuItem
        '
        Me.リアルタイム同期の設定MToolStripMenuItem.Name = "リアルタイム同期の設定MToolStripMenuItem"
        Me.リアルタイム同期の設定MToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.リアルタイム同期の設定MToolStripMenuItem.Text = "リアルタイム同期の設定(&M)"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ヘルプの表示ToolStripMenuItem, Me.ライセンス登録ToolStripMenuItem, Me.SmartBackupについてToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'ヘルプの表示ToolStripMenuItem
        '
        Me.ヘルプの表示ToolStripMenuItem.Name = "ヘルプの表示ToolStripMenuItem"
        Me.ヘルプの表示ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ヘルプの表示ToolStripMenuItem.Text = "ヘルプの表示(&H)"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンス登録(&R)"
        '
        'SmartBackupについてToolStripMenuItem
        '
        Me.SmartBackupについてToolStripMenuItem.Name = "SmartBackupについてToolStripMenuItem"
        Me.SmartBackupについてToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.SmartBackupについてToolStripMenuItem.Text = "Smart Backupについて(&A)"
        '
        'fbdPreodSrc
        '
        Me.fbdPreodSrc.Description = "バックアップ元となるフォルダを選んでください。"
        '
        'fbdPreodDest
        '
        Me.fbdPreodDest.Description = "バックアップ先となるフォルダを選んでください。"
        '
        'fbdMirrorSrc
        '
        Me.fbdMirrorSrc.Description = "同期元のフォルダを選んでください。"
        '
        'fbdMirrorDest
        '
        Me.fbdMirrorDest.Description = "同期先のフォルダを選んでください。"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 606)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Smart Backup 1.2.2"
        Me.tabMain.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.tpGeneral.PerformLayout()
        Me.tpPeriodical.ResumeLayout(False)
        Me.tpPeriodical.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gpMonthly.ResumeLayout(False)
        Me.gpMonthly.PerformLayout()
        Me.gpWeekly.ResumeLayout(False)
        Me.gpWeekly.PerformLayout()
        Me.gpHourly.ResumeLayout(False)
        Me.gpHourly.PerformLayout()
        Me.tpMirror.ResumeLayout(False)
        Me.tpMirror.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
