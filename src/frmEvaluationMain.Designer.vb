Partial Class frmEvaluationMain
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvaluationMain))
        Me.tabMenu = New System.Windows.Forms.TabControl
        Me.tabHome = New System.Windows.Forms.TabPage
        Me.spcPrint = New System.Windows.Forms.SplitContainer
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.tabView = New System.Windows.Forms.TabPage
        Me.spcDevelopment = New System.Windows.Forms.SplitContainer
        Me.spcExpenses = New System.Windows.Forms.SplitContainer
        Me.lblEvalPeriod = New System.Windows.Forms.Label
        Me.cmbEvalPeriod = New System.Windows.Forms.ComboBox
        Me.btnDevelop = New System.Windows.Forms.Button
        Me.btnExpenses = New System.Windows.Forms.Button
        Me.btnOverview = New System.Windows.Forms.Button
        Me.tabTools = New System.Windows.Forms.TabPage
        Me.btnOptions = New System.Windows.Forms.Button
        Me.tabInfo = New System.Windows.Forms.TabPage
        Me.btnContact = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.picEval = New System.Windows.Forms.PictureBox
        Me.grpEval = New System.Windows.Forms.GroupBox
        Me.rdbOverviewMonthly = New System.Windows.Forms.RadioButton
        Me.rdbOverviewTotal = New System.Windows.Forms.RadioButton
        Me.lblProfitCurr = New System.Windows.Forms.Label
        Me.lblProfitValue = New System.Windows.Forms.Label
        Me.lblProfit = New System.Windows.Forms.Label
        Me.lblExpVarCurr = New System.Windows.Forms.Label
        Me.lblExpVarValue = New System.Windows.Forms.Label
        Me.lblExpVar = New System.Windows.Forms.Label
        Me.lblExpFixCurr = New System.Windows.Forms.Label
        Me.lblExpFixValue = New System.Windows.Forms.Label
        Me.lblExpFix = New System.Windows.Forms.Label
        Me.lblIncCurr = New System.Windows.Forms.Label
        Me.lblIncValue = New System.Windows.Forms.Label
        Me.lblInc = New System.Windows.Forms.Label
        Me.grpExp = New System.Windows.Forms.GroupBox
        Me.btnSelect = New System.Windows.Forms.Button
        Me.lblLegend = New System.Windows.Forms.Label
        Me.dgvLegend = New System.Windows.Forms.DataGridView
        Me.rdbExpVar = New System.Windows.Forms.RadioButton
        Me.rdbExpFix = New System.Windows.Forms.RadioButton
        Me.rdbIncome = New System.Windows.Forms.RadioButton
        Me.cdlEvalMain = New System.Windows.Forms.ColorDialog
        Me.pdlEvalMain = New System.Windows.Forms.PrintDialog
        Me.prdEvalMain = New System.Drawing.Printing.PrintDocument
        Me.tabMenu.SuspendLayout()
        Me.tabHome.SuspendLayout()
        CType(Me.spcPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcPrint.SuspendLayout()
        Me.tabView.SuspendLayout()
        CType(Me.spcDevelopment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDevelopment.SuspendLayout()
        CType(Me.spcExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcExpenses.SuspendLayout()
        Me.tabTools.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        CType(Me.picEval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEval.SuspendLayout()
        Me.grpExp.SuspendLayout()
        CType(Me.dgvLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMenu
        '
        Me.tabMenu.Controls.Add(Me.tabHome)
        Me.tabMenu.Controls.Add(Me.tabView)
        Me.tabMenu.Controls.Add(Me.tabTools)
        Me.tabMenu.Controls.Add(Me.tabInfo)
        Me.tabMenu.Font = New System.Drawing.Font("Corbel", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMenu.Location = New System.Drawing.Point(7, 8)
        Me.tabMenu.Margin = New System.Windows.Forms.Padding(1)
        Me.tabMenu.Name = "tabMenu"
        Me.tabMenu.Padding = New System.Drawing.Point(8, 5)
        Me.tabMenu.SelectedIndex = 0
        Me.tabMenu.Size = New System.Drawing.Size(858, 69)
        Me.tabMenu.TabIndex = 1
        '
        'tabHome
        '
        Me.tabHome.Controls.Add(Me.spcPrint)
        Me.tabHome.Controls.Add(Me.btnExit)
        Me.tabHome.Controls.Add(Me.btnPrint)
        Me.tabHome.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tabHome.Location = New System.Drawing.Point(4, 28)
        Me.tabHome.Name = "tabHome"
        Me.tabHome.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHome.Size = New System.Drawing.Size(850, 37)
        Me.tabHome.TabIndex = 0
        Me.tabHome.Text = "Home"
        Me.tabHome.UseVisualStyleBackColor = True
        '
        'spcPrint
        '
        Me.spcPrint.Location = New System.Drawing.Point(93, 8)
        Me.spcPrint.Name = "spcPrint"
        '
        'spcPrint.Panel1
        '
        Me.spcPrint.Panel1.BackgroundImage = CType(resources.GetObject("spcPrint.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.spcPrint.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        '
        'spcPrint.Panel2
        '
        Me.spcPrint.Panel2.BackgroundImage = CType(resources.GetObject("spcPrint.Panel2.BackgroundImage"), System.Drawing.Image)
        Me.spcPrint.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spcPrint.Size = New System.Drawing.Size(55, 23)
        Me.spcPrint.SplitterDistance = 25
        Me.spcPrint.TabIndex = 11
        Me.spcPrint.Visible = False
        '
        'btnExit
        '
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.Location = New System.Drawing.Point(39, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(30, 30)
        Me.btnExit.TabIndex = 3
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImage = CType(resources.GetObject("btnPrint.BackgroundImage"), System.Drawing.Image)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.Location = New System.Drawing.Point(3, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(30, 30)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'tabView
        '
        Me.tabView.Controls.Add(Me.spcDevelopment)
        Me.tabView.Controls.Add(Me.spcExpenses)
        Me.tabView.Controls.Add(Me.lblEvalPeriod)
        Me.tabView.Controls.Add(Me.cmbEvalPeriod)
        Me.tabView.Controls.Add(Me.btnDevelop)
        Me.tabView.Controls.Add(Me.btnExpenses)
        Me.tabView.Controls.Add(Me.btnOverview)
        Me.tabView.Location = New System.Drawing.Point(4, 28)
        Me.tabView.Name = "tabView"
        Me.tabView.Size = New System.Drawing.Size(850, 37)
        Me.tabView.TabIndex = 2
        Me.tabView.Text = "Ansicht"
        Me.tabView.UseVisualStyleBackColor = True
        '
        'spcDevelopment
        '
        Me.spcDevelopment.Location = New System.Drawing.Point(434, 7)
        Me.spcDevelopment.Name = "spcDevelopment"
        '
        'spcDevelopment.Panel1
        '
        Me.spcDevelopment.Panel1.BackgroundImage = CType(resources.GetObject("spcDevelopment.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.spcDevelopment.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        '
        'spcDevelopment.Panel2
        '
        Me.spcDevelopment.Panel2.BackgroundImage = CType(resources.GetObject("spcDevelopment.Panel2.BackgroundImage"), System.Drawing.Image)
        Me.spcDevelopment.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spcDevelopment.Size = New System.Drawing.Size(55, 23)
        Me.spcDevelopment.SplitterDistance = 25
        Me.spcDevelopment.TabIndex = 10
        Me.spcDevelopment.Visible = False
        '
        'spcExpenses
        '
        Me.spcExpenses.Location = New System.Drawing.Point(361, 7)
        Me.spcExpenses.Name = "spcExpenses"
        '
        'spcExpenses.Panel1
        '
        Me.spcExpenses.Panel1.BackgroundImage = CType(resources.GetObject("spcExpenses.Panel1.BackgroundImage"), System.Drawing.Image)
        Me.spcExpenses.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        '
        'spcExpenses.Panel2
        '
        Me.spcExpenses.Panel2.BackgroundImage = CType(resources.GetObject("spcExpenses.Panel2.BackgroundImage"), System.Drawing.Image)
        Me.spcExpenses.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.spcExpenses.Size = New System.Drawing.Size(54, 23)
        Me.spcExpenses.SplitterDistance = 25
        Me.spcExpenses.TabIndex = 9
        Me.spcExpenses.Visible = False
        '
        'lblEvalPeriod
        '
        Me.lblEvalPeriod.AutoSize = True
        Me.lblEvalPeriod.Location = New System.Drawing.Point(651, 7)
        Me.lblEvalPeriod.Name = "lblEvalPeriod"
        Me.lblEvalPeriod.Size = New System.Drawing.Size(60, 15)
        Me.lblEvalPeriod.TabIndex = 7
        Me.lblEvalPeriod.Text = "Zeitraum:"
        '
        'cmbEvalPeriod
        '
        Me.cmbEvalPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEvalPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEvalPeriod.FormattingEnabled = True
        Me.cmbEvalPeriod.Location = New System.Drawing.Point(717, 5)
        Me.cmbEvalPeriod.Name = "cmbEvalPeriod"
        Me.cmbEvalPeriod.Size = New System.Drawing.Size(119, 21)
        Me.cmbEvalPeriod.TabIndex = 6
        '
        'btnDevelop
        '
        Me.btnDevelop.BackgroundImage = CType(resources.GetObject("btnDevelop.BackgroundImage"), System.Drawing.Image)
        Me.btnDevelop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDevelop.Location = New System.Drawing.Point(75, 4)
        Me.btnDevelop.Name = "btnDevelop"
        Me.btnDevelop.Size = New System.Drawing.Size(30, 30)
        Me.btnDevelop.TabIndex = 5
        Me.btnDevelop.UseVisualStyleBackColor = True
        '
        'btnExpenses
        '
        Me.btnExpenses.BackgroundImage = CType(resources.GetObject("btnExpenses.BackgroundImage"), System.Drawing.Image)
        Me.btnExpenses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpenses.Location = New System.Drawing.Point(39, 4)
        Me.btnExpenses.Name = "btnExpenses"
        Me.btnExpenses.Size = New System.Drawing.Size(30, 30)
        Me.btnExpenses.TabIndex = 4
        Me.btnExpenses.UseVisualStyleBackColor = True
        '
        'btnOverview
        '
        Me.btnOverview.BackgroundImage = CType(resources.GetObject("btnOverview.BackgroundImage"), System.Drawing.Image)
        Me.btnOverview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOverview.Location = New System.Drawing.Point(3, 4)
        Me.btnOverview.Name = "btnOverview"
        Me.btnOverview.Size = New System.Drawing.Size(30, 30)
        Me.btnOverview.TabIndex = 3
        Me.btnOverview.UseVisualStyleBackColor = True
        '
        'tabTools
        '
        Me.tabTools.Controls.Add(Me.btnOptions)
        Me.tabTools.Location = New System.Drawing.Point(4, 28)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTools.Size = New System.Drawing.Size(850, 37)
        Me.tabTools.TabIndex = 1
        Me.tabTools.Text = "Extras"
        Me.tabTools.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.BackgroundImage = CType(resources.GetObject("btnOptions.BackgroundImage"), System.Drawing.Image)
        Me.btnOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOptions.Location = New System.Drawing.Point(3, 4)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(30, 30)
        Me.btnOptions.TabIndex = 0
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'tabInfo
        '
        Me.tabInfo.Controls.Add(Me.btnContact)
        Me.tabInfo.Controls.Add(Me.btnHelp)
        Me.tabInfo.Location = New System.Drawing.Point(4, 28)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(850, 37)
        Me.tabInfo.TabIndex = 3
        Me.tabInfo.Text = "?"
        Me.tabInfo.UseVisualStyleBackColor = True
        '
        'btnContact
        '
        Me.btnContact.BackgroundImage = CType(resources.GetObject("btnContact.BackgroundImage"), System.Drawing.Image)
        Me.btnContact.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnContact.Location = New System.Drawing.Point(39, 4)
        Me.btnContact.Name = "btnContact"
        Me.btnContact.Size = New System.Drawing.Size(30, 30)
        Me.btnContact.TabIndex = 2
        Me.btnContact.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackgroundImage = CType(resources.GetObject("btnHelp.BackgroundImage"), System.Drawing.Image)
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.Location = New System.Drawing.Point(3, 4)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(30, 30)
        Me.btnHelp.TabIndex = 0
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'picEval
        '
        Me.picEval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEval.Location = New System.Drawing.Point(299, 81)
        Me.picEval.Name = "picEval"
        Me.picEval.Size = New System.Drawing.Size(564, 370)
        Me.picEval.TabIndex = 2
        Me.picEval.TabStop = False
        '
        'grpEval
        '
        Me.grpEval.Controls.Add(Me.rdbOverviewMonthly)
        Me.grpEval.Controls.Add(Me.rdbOverviewTotal)
        Me.grpEval.Controls.Add(Me.lblProfitCurr)
        Me.grpEval.Controls.Add(Me.lblProfitValue)
        Me.grpEval.Controls.Add(Me.lblProfit)
        Me.grpEval.Controls.Add(Me.lblExpVarCurr)
        Me.grpEval.Controls.Add(Me.lblExpVarValue)
        Me.grpEval.Controls.Add(Me.lblExpVar)
        Me.grpEval.Controls.Add(Me.lblExpFixCurr)
        Me.grpEval.Controls.Add(Me.lblExpFixValue)
        Me.grpEval.Controls.Add(Me.lblExpFix)
        Me.grpEval.Controls.Add(Me.lblIncCurr)
        Me.grpEval.Controls.Add(Me.lblIncValue)
        Me.grpEval.Controls.Add(Me.lblInc)
        Me.grpEval.Location = New System.Drawing.Point(7, 76)
        Me.grpEval.Name = "grpEval"
        Me.grpEval.Size = New System.Drawing.Size(285, 255)
        Me.grpEval.TabIndex = 3
        Me.grpEval.TabStop = False
        '
        'rdbOverviewMonthly
        '
        Me.rdbOverviewMonthly.AutoSize = True
        Me.rdbOverviewMonthly.Location = New System.Drawing.Point(9, 224)
        Me.rdbOverviewMonthly.Name = "rdbOverviewMonthly"
        Me.rdbOverviewMonthly.Size = New System.Drawing.Size(127, 17)
        Me.rdbOverviewMonthly.TabIndex = 13
        Me.rdbOverviewMonthly.TabStop = True
        Me.rdbOverviewMonthly.Text = "Monatliche Aufteilung"
        Me.rdbOverviewMonthly.UseVisualStyleBackColor = True
        '
        'rdbOverviewTotal
        '
        Me.rdbOverviewTotal.AutoSize = True
        Me.rdbOverviewTotal.Location = New System.Drawing.Point(9, 201)
        Me.rdbOverviewTotal.Name = "rdbOverviewTotal"
        Me.rdbOverviewTotal.Size = New System.Drawing.Size(143, 17)
        Me.rdbOverviewTotal.TabIndex = 12
        Me.rdbOverviewTotal.TabStop = True
        Me.rdbOverviewTotal.Text = "Gesamtsummenübersicht"
        Me.rdbOverviewTotal.UseVisualStyleBackColor = True
        '
        'lblProfitCurr
        '
        Me.lblProfitCurr.AutoSize = True
        Me.lblProfitCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitCurr.Location = New System.Drawing.Point(236, 152)
        Me.lblProfitCurr.Name = "lblProfitCurr"
        Me.lblProfitCurr.Size = New System.Drawing.Size(33, 13)
        Me.lblProfitCurr.TabIndex = 11
        Me.lblProfitCurr.Text = "EUR"
        '
        'lblProfitValue
        '
        Me.lblProfitValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProfitValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitValue.Location = New System.Drawing.Point(157, 147)
        Me.lblProfitValue.Name = "lblProfitValue"
        Me.lblProfitValue.Size = New System.Drawing.Size(73, 23)
        Me.lblProfitValue.TabIndex = 10
        Me.lblProfitValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProfit
        '
        Me.lblProfit.AutoSize = True
        Me.lblProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfit.Location = New System.Drawing.Point(6, 152)
        Me.lblProfit.Name = "lblProfit"
        Me.lblProfit.Size = New System.Drawing.Size(147, 13)
        Me.lblProfit.TabIndex = 9
        Me.lblProfit.Text = "Überschuss / Fehlbetrag"
        '
        'lblExpVarCurr
        '
        Me.lblExpVarCurr.AutoSize = True
        Me.lblExpVarCurr.Location = New System.Drawing.Point(236, 103)
        Me.lblExpVarCurr.Name = "lblExpVarCurr"
        Me.lblExpVarCurr.Size = New System.Drawing.Size(30, 13)
        Me.lblExpVarCurr.TabIndex = 8
        Me.lblExpVarCurr.Text = "EUR"
        '
        'lblExpVarValue
        '
        Me.lblExpVarValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpVarValue.Location = New System.Drawing.Point(157, 98)
        Me.lblExpVarValue.Name = "lblExpVarValue"
        Me.lblExpVarValue.Size = New System.Drawing.Size(73, 23)
        Me.lblExpVarValue.TabIndex = 7
        Me.lblExpVarValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExpVar
        '
        Me.lblExpVar.AutoSize = True
        Me.lblExpVar.Location = New System.Drawing.Point(6, 103)
        Me.lblExpVar.Name = "lblExpVar"
        Me.lblExpVar.Size = New System.Drawing.Size(96, 13)
        Me.lblExpVar.TabIndex = 6
        Me.lblExpVar.Text = "Variable Ausgaben"
        '
        'lblExpFixCurr
        '
        Me.lblExpFixCurr.AutoSize = True
        Me.lblExpFixCurr.Location = New System.Drawing.Point(236, 62)
        Me.lblExpFixCurr.Name = "lblExpFixCurr"
        Me.lblExpFixCurr.Size = New System.Drawing.Size(30, 13)
        Me.lblExpFixCurr.TabIndex = 5
        Me.lblExpFixCurr.Text = "EUR"
        '
        'lblExpFixValue
        '
        Me.lblExpFixValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpFixValue.Location = New System.Drawing.Point(157, 57)
        Me.lblExpFixValue.Name = "lblExpFixValue"
        Me.lblExpFixValue.Size = New System.Drawing.Size(73, 23)
        Me.lblExpFixValue.TabIndex = 4
        Me.lblExpFixValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExpFix
        '
        Me.lblExpFix.AutoSize = True
        Me.lblExpFix.Location = New System.Drawing.Point(6, 62)
        Me.lblExpFix.Name = "lblExpFix"
        Me.lblExpFix.Size = New System.Drawing.Size(77, 13)
        Me.lblExpFix.TabIndex = 3
        Me.lblExpFix.Text = "Fixe Ausgaben"
        '
        'lblIncCurr
        '
        Me.lblIncCurr.AutoSize = True
        Me.lblIncCurr.Location = New System.Drawing.Point(236, 21)
        Me.lblIncCurr.Name = "lblIncCurr"
        Me.lblIncCurr.Size = New System.Drawing.Size(30, 13)
        Me.lblIncCurr.TabIndex = 2
        Me.lblIncCurr.Text = "EUR"
        '
        'lblIncValue
        '
        Me.lblIncValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIncValue.Location = New System.Drawing.Point(157, 16)
        Me.lblIncValue.Name = "lblIncValue"
        Me.lblIncValue.Size = New System.Drawing.Size(73, 23)
        Me.lblIncValue.TabIndex = 1
        Me.lblIncValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInc
        '
        Me.lblInc.AutoSize = True
        Me.lblInc.Location = New System.Drawing.Point(6, 21)
        Me.lblInc.Name = "lblInc"
        Me.lblInc.Size = New System.Drawing.Size(60, 13)
        Me.lblInc.TabIndex = 0
        Me.lblInc.Text = "Einnahmen"
        '
        'grpExp
        '
        Me.grpExp.Controls.Add(Me.btnSelect)
        Me.grpExp.Controls.Add(Me.lblLegend)
        Me.grpExp.Controls.Add(Me.dgvLegend)
        Me.grpExp.Controls.Add(Me.rdbExpVar)
        Me.grpExp.Controls.Add(Me.rdbExpFix)
        Me.grpExp.Controls.Add(Me.rdbIncome)
        Me.grpExp.Location = New System.Drawing.Point(7, 337)
        Me.grpExp.Name = "grpExp"
        Me.grpExp.Size = New System.Drawing.Size(285, 370)
        Me.grpExp.TabIndex = 4
        Me.grpExp.TabStop = False
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(189, 102)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(90, 24)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "Alle auswӓhlen"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'lblLegend
        '
        Me.lblLegend.AutoSize = True
        Me.lblLegend.Location = New System.Drawing.Point(6, 112)
        Me.lblLegend.Name = "lblLegend"
        Me.lblLegend.Size = New System.Drawing.Size(49, 13)
        Me.lblLegend.TabIndex = 4
        Me.lblLegend.Text = "Legende"
        '
        'dgvLegend
        '
        Me.dgvLegend.AllowUserToAddRows = False
        Me.dgvLegend.AllowUserToDeleteRows = False
        Me.dgvLegend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegend.Location = New System.Drawing.Point(9, 132)
        Me.dgvLegend.Name = "dgvLegend"
        Me.dgvLegend.RowHeadersVisible = False
        Me.dgvLegend.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLegend.Size = New System.Drawing.Size(270, 232)
        Me.dgvLegend.TabIndex = 3
        '
        'rdbExpVar
        '
        Me.rdbExpVar.AutoSize = True
        Me.rdbExpVar.Location = New System.Drawing.Point(9, 65)
        Me.rdbExpVar.Name = "rdbExpVar"
        Me.rdbExpVar.Size = New System.Drawing.Size(114, 17)
        Me.rdbExpVar.TabIndex = 2
        Me.rdbExpVar.TabStop = True
        Me.rdbExpVar.Text = "Variable Ausgaben"
        Me.rdbExpVar.UseVisualStyleBackColor = True
        '
        'rdbExpFix
        '
        Me.rdbExpFix.AutoSize = True
        Me.rdbExpFix.Location = New System.Drawing.Point(9, 42)
        Me.rdbExpFix.Name = "rdbExpFix"
        Me.rdbExpFix.Size = New System.Drawing.Size(95, 17)
        Me.rdbExpFix.TabIndex = 1
        Me.rdbExpFix.TabStop = True
        Me.rdbExpFix.Text = "Fixe Ausgaben"
        Me.rdbExpFix.UseVisualStyleBackColor = True
        '
        'rdbIncome
        '
        Me.rdbIncome.AutoSize = True
        Me.rdbIncome.Location = New System.Drawing.Point(9, 19)
        Me.rdbIncome.Name = "rdbIncome"
        Me.rdbIncome.Size = New System.Drawing.Size(78, 17)
        Me.rdbIncome.TabIndex = 0
        Me.rdbIncome.TabStop = True
        Me.rdbIncome.Text = "Einnahmen"
        Me.rdbIncome.UseVisualStyleBackColor = True
        '
        'cdlEvalMain
        '
        '
        'pdlEvalMain
        '
        Me.pdlEvalMain.UseEXDialog = True
        '
        'prdEvalMain
        '
        '
        'frmEvaluationMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 463)
        Me.Controls.Add(Me.grpExp)
        Me.Controls.Add(Me.grpEval)
        Me.Controls.Add(Me.picEval)
        Me.Controls.Add(Me.tabMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEvaluationMain"
        Me.Text = "Auswertung"
        Me.tabMenu.ResumeLayout(False)
        Me.tabHome.ResumeLayout(False)
        CType(Me.spcPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcPrint.ResumeLayout(False)
        Me.tabView.ResumeLayout(False)
        Me.tabView.PerformLayout()
        CType(Me.spcDevelopment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDevelopment.ResumeLayout(False)
        CType(Me.spcExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcExpenses.ResumeLayout(False)
        Me.tabTools.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        CType(Me.picEval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEval.ResumeLayout(False)
        Me.grpEval.PerformLayout()
        Me.grpExp.ResumeLayout(False)
        Me.grpExp.PerformLayout()
        CType(Me.dgvLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
