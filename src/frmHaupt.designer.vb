Partial Class frmHaupt
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHaupt))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tabMenu = New System.Windows.Forms.TabControl
        Me.tabHome = New System.Windows.Forms.TabPage
        Me.btnFullVersion = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.tabEvaluation = New System.Windows.Forms.TabPage
        Me.spcDevelopment = New System.Windows.Forms.SplitContainer
        Me.spcExpenses = New System.Windows.Forms.SplitContainer
        Me.lblEvalPeriod = New System.Windows.Forms.Label
        Me.cmbEvalPeriod = New System.Windows.Forms.ComboBox
        Me.btnDevelop = New System.Windows.Forms.Button
        Me.btnExpenses = New System.Windows.Forms.Button
        Me.btnOverview = New System.Windows.Forms.Button
        Me.tabTools = New System.Windows.Forms.TabPage
        Me.btnShoppingList = New System.Windows.Forms.Button
        Me.btnCurrCalc = New System.Windows.Forms.Button
        Me.btnCalc = New System.Windows.Forms.Button
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnOptions = New System.Windows.Forms.Button
        Me.tabInfo = New System.Windows.Forms.TabPage
        Me.btnContact = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.tabContentTable = New System.Windows.Forms.TabControl
        Me.tabInc = New System.Windows.Forms.TabPage
        Me.lblIncSumWaehr = New System.Windows.Forms.Label
        Me.lblIncSum = New System.Windows.Forms.Label
        Me.lblIncSumVal = New System.Windows.Forms.Label
        Me.btnIncDelete = New System.Windows.Forms.Button
        Me.btnIncChange = New System.Windows.Forms.Button
        Me.lblIncRem = New System.Windows.Forms.Label
        Me.dgvIncome = New System.Windows.Forms.DataGridView
        Me.tabExpFix = New System.Windows.Forms.TabPage
        Me.lblExpFixSumWaehr = New System.Windows.Forms.Label
        Me.lblExpFixSum = New System.Windows.Forms.Label
        Me.lblExpFixSumVal = New System.Windows.Forms.Label
        Me.btnExpFixDelete = New System.Windows.Forms.Button
        Me.btnExpFixChange = New System.Windows.Forms.Button
        Me.lblExpFixRem = New System.Windows.Forms.Label
        Me.dgvExpFix = New System.Windows.Forms.DataGridView
        Me.tabExpVar = New System.Windows.Forms.TabPage
        Me.lblExpVarSumWaehr = New System.Windows.Forms.Label
        Me.lblExpVarSum = New System.Windows.Forms.Label
        Me.lblExpVarSumVal = New System.Windows.Forms.Label
        Me.btnExpVarDelete = New System.Windows.Forms.Button
        Me.btnExpVarChange = New System.Windows.Forms.Button
        Me.lblExpVarRem = New System.Windows.Forms.Label
        Me.dgvExpVar = New System.Windows.Forms.DataGridView
        Me.tabReward = New System.Windows.Forms.TabPage
        Me.txtRewardPointsValue = New System.Windows.Forms.TextBox
        Me.lblRewardPoints = New System.Windows.Forms.Label
        Me.lblRewardRem = New System.Windows.Forms.Label
        Me.btnRewardMangage = New System.Windows.Forms.Button
        Me.dgvRewardPoints = New System.Windows.Forms.DataGridView
        Me.pnlLogo = New System.Windows.Forms.Panel
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.grpOverview = New System.Windows.Forms.GroupBox
        Me.lblOvervProfitWaehr = New System.Windows.Forms.Label
        Me.lblOvervExpWaehr = New System.Windows.Forms.Label
        Me.lblOvervIncWaehr = New System.Windows.Forms.Label
        Me.lblValOvervProfit = New System.Windows.Forms.Label
        Me.lblOvervProfit = New System.Windows.Forms.Label
        Me.lblValOvervExp = New System.Windows.Forms.Label
        Me.lblValOvervInc = New System.Windows.Forms.Label
        Me.lblOvervExp = New System.Windows.Forms.Label
        Me.lblOvervInc = New System.Windows.Forms.Label
        Me.grpExpenses = New System.Windows.Forms.GroupBox
        Me.lblExpWaehr = New System.Windows.Forms.Label
        Me.txtExpAmount = New System.Windows.Forms.TextBox
        Me.cmbExpSubCateg = New System.Windows.Forms.ComboBox
        Me.cmbExpCateg = New System.Windows.Forms.ComboBox
        Me.rdbVarExp = New System.Windows.Forms.RadioButton
        Me.rdbFixExp = New System.Windows.Forms.RadioButton
        Me.grpIncome = New System.Windows.Forms.GroupBox
        Me.lblIncWaehr = New System.Windows.Forms.Label
        Me.txtIncAmount = New System.Windows.Forms.TextBox
        Me.cmbIncSubCateg = New System.Windows.Forms.ComboBox
        Me.cmbIncCateg = New System.Windows.Forms.ComboBox
        Me.cmnContextHeader = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnResetColWidth = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnContextIncExpFix = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnWeekly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnBiWeekly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnMonthly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnQuarterly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnYearly = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnUserDefined = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.imlMain = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlLogoEn = New System.Windows.Forms.Panel
        Me.tabMenu.SuspendLayout()
        Me.tabHome.SuspendLayout()
        Me.tabEvaluation.SuspendLayout()
        CType(Me.spcDevelopment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDevelopment.SuspendLayout()
        CType(Me.spcExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcExpenses.SuspendLayout()
        Me.tabTools.SuspendLayout()
        Me.tabInfo.SuspendLayout()
        Me.tabContentTable.SuspendLayout()
        Me.tabInc.SuspendLayout()
        CType(Me.dgvIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExpFix.SuspendLayout()
        CType(Me.dgvExpFix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExpVar.SuspendLayout()
        CType(Me.dgvExpVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReward.SuspendLayout()
        CType(Me.dgvRewardPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOverview.SuspendLayout()
        Me.grpExpenses.SuspendLayout()
        Me.grpIncome.SuspendLayout()
        Me.cmnContextHeader.SuspendLayout()
        Me.cmnContextIncExpFix.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMenu
        '
        Me.tabMenu.Controls.Add(Me.tabHome)
        Me.tabMenu.Controls.Add(Me.tabEvaluation)
        Me.tabMenu.Controls.Add(Me.tabTools)
        Me.tabMenu.Controls.Add(Me.tabInfo)
        Me.tabMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMenu.Location = New System.Drawing.Point(7, 8)
        Me.tabMenu.Margin = New System.Windows.Forms.Padding(1)
        Me.tabMenu.Name = "tabMenu"
        Me.tabMenu.Padding = New System.Drawing.Point(8, 5)
        Me.tabMenu.SelectedIndex = 0
        Me.tabMenu.Size = New System.Drawing.Size(791, 69)
        Me.tabMenu.TabIndex = 0
        '
        'tabHome
        '
        Me.tabHome.Controls.Add(Me.btnFullVersion)
        Me.tabHome.Controls.Add(Me.btnExit)
        Me.tabHome.Controls.Add(Me.btnImport)
        Me.tabHome.Controls.Add(Me.btnExport)
        Me.tabHome.Controls.Add(Me.btnPrint)
        Me.tabHome.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tabHome.Location = New System.Drawing.Point(4, 26)
        Me.tabHome.Name = "tabHome"
        Me.tabHome.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHome.Size = New System.Drawing.Size(783, 39)
        Me.tabHome.TabIndex = 0
        Me.tabHome.Text = "Home"
        Me.tabHome.UseVisualStyleBackColor = True
        '
        'btnFullVersion
        '
        Me.btnFullVersion.BackColor = System.Drawing.Color.Orange
        Me.btnFullVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFullVersion.Location = New System.Drawing.Point(534, 4)
        Me.btnFullVersion.Margin = New System.Windows.Forms.Padding(0)
        Me.btnFullVersion.Name = "btnFullVersion"
        Me.btnFullVersion.Size = New System.Drawing.Size(246, 30)
        Me.btnFullVersion.TabIndex = 9
        Me.btnFullVersion.Text = "Vollversion anmelden / kaufen für 3.99 € ..."
        Me.btnFullVersion.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackgroundImage = CType(resources.GetObject("btnExit.BackgroundImage"), System.Drawing.Image)
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.Location = New System.Drawing.Point(111, 4)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(30, 30)
        Me.btnExit.TabIndex = 3
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.BackgroundImage = CType(resources.GetObject("btnImport.BackgroundImage"), System.Drawing.Image)
        Me.btnImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnImport.Location = New System.Drawing.Point(75, 4)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(30, 30)
        Me.btnImport.TabIndex = 2
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.BackgroundImage = CType(resources.GetObject("btnExport.BackgroundImage"), System.Drawing.Image)
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport.Location = New System.Drawing.Point(39, 4)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(30, 30)
        Me.btnExport.TabIndex = 1
        Me.btnExport.UseVisualStyleBackColor = True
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
        'tabEvaluation
        '
        Me.tabEvaluation.Controls.Add(Me.spcDevelopment)
        Me.tabEvaluation.Controls.Add(Me.spcExpenses)
        Me.tabEvaluation.Controls.Add(Me.lblEvalPeriod)
        Me.tabEvaluation.Controls.Add(Me.cmbEvalPeriod)
        Me.tabEvaluation.Controls.Add(Me.btnDevelop)
        Me.tabEvaluation.Controls.Add(Me.btnExpenses)
        Me.tabEvaluation.Controls.Add(Me.btnOverview)
        Me.tabEvaluation.Location = New System.Drawing.Point(4, 26)
        Me.tabEvaluation.Name = "tabEvaluation"
        Me.tabEvaluation.Size = New System.Drawing.Size(783, 39)
        Me.tabEvaluation.TabIndex = 2
        Me.tabEvaluation.Text = "Auswertung"
        Me.tabEvaluation.UseVisualStyleBackColor = True
        '
        'spcDevelopment
        '
        Me.spcDevelopment.Location = New System.Drawing.Point(226, 7)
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
        Me.spcDevelopment.TabIndex = 8
        Me.spcDevelopment.Visible = False
        '
        'spcExpenses
        '
        Me.spcExpenses.Location = New System.Drawing.Point(153, 7)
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
        Me.spcExpenses.TabIndex = 7
        Me.spcExpenses.Visible = False
        '
        'lblEvalPeriod
        '
        Me.lblEvalPeriod.AutoSize = True
        Me.lblEvalPeriod.Location = New System.Drawing.Point(586, 7)
        Me.lblEvalPeriod.Name = "lblEvalPeriod"
        Me.lblEvalPeriod.Size = New System.Drawing.Size(51, 13)
        Me.lblEvalPeriod.TabIndex = 7
        Me.lblEvalPeriod.Text = "Zeitraum:"
        '
        'cmbEvalPeriod
        '
        Me.cmbEvalPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEvalPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEvalPeriod.FormattingEnabled = True
        Me.cmbEvalPeriod.Location = New System.Drawing.Point(652, 5)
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
        Me.tabTools.Controls.Add(Me.btnShoppingList)
        Me.tabTools.Controls.Add(Me.btnCurrCalc)
        Me.tabTools.Controls.Add(Me.btnCalc)
        Me.tabTools.Controls.Add(Me.btnRegister)
        Me.tabTools.Controls.Add(Me.btnOptions)
        Me.tabTools.Location = New System.Drawing.Point(4, 26)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTools.Size = New System.Drawing.Size(783, 39)
        Me.tabTools.TabIndex = 1
        Me.tabTools.Text = "Extras"
        Me.tabTools.UseVisualStyleBackColor = True
        '
        'btnShoppingList
        '
        Me.btnShoppingList.BackgroundImage = CType(resources.GetObject("btnShoppingList.BackgroundImage"), System.Drawing.Image)
        Me.btnShoppingList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShoppingList.Location = New System.Drawing.Point(111, 4)
        Me.btnShoppingList.Name = "btnShoppingList"
        Me.btnShoppingList.Size = New System.Drawing.Size(30, 30)
        Me.btnShoppingList.TabIndex = 3
        Me.btnShoppingList.UseVisualStyleBackColor = True
        '
        'btnCurrCalc
        '
        Me.btnCurrCalc.BackgroundImage = CType(resources.GetObject("btnCurrCalc.BackgroundImage"), System.Drawing.Image)
        Me.btnCurrCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCurrCalc.Location = New System.Drawing.Point(75, 4)
        Me.btnCurrCalc.Name = "btnCurrCalc"
        Me.btnCurrCalc.Size = New System.Drawing.Size(30, 30)
        Me.btnCurrCalc.TabIndex = 2
        Me.btnCurrCalc.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.BackgroundImage = CType(resources.GetObject("btnCalc.BackgroundImage"), System.Drawing.Image)
        Me.btnCalc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCalc.Location = New System.Drawing.Point(39, 4)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(30, 30)
        Me.btnCalc.TabIndex = 1
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnRegister
        '
        Me.btnRegister.BackgroundImage = CType(resources.GetObject("btnRegister.BackgroundImage"), System.Drawing.Image)
        Me.btnRegister.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRegister.Location = New System.Drawing.Point(147, 4)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(30, 30)
        Me.btnRegister.TabIndex = 4
        Me.btnRegister.UseVisualStyleBackColor = True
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
        Me.tabInfo.Controls.Add(Me.btnAbout)
        Me.tabInfo.Controls.Add(Me.btnHelp)
        Me.tabInfo.Location = New System.Drawing.Point(4, 26)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.Size = New System.Drawing.Size(783, 39)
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
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(720, 4)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(60, 30)
        Me.btnAbout.TabIndex = 1
        Me.btnAbout.Text = "Info..."
        Me.btnAbout.UseVisualStyleBackColor = True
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
        'tabContentTable
        '
        Me.tabContentTable.Controls.Add(Me.tabInc)
        Me.tabContentTable.Controls.Add(Me.tabExpFix)
        Me.tabContentTable.Controls.Add(Me.tabExpVar)
        Me.tabContentTable.Controls.Add(Me.tabReward)
        Me.tabContentTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabContentTable.Location = New System.Drawing.Point(326, 81)
        Me.tabContentTable.Name = "tabContentTable"
        Me.tabContentTable.SelectedIndex = 0
        Me.tabContentTable.Size = New System.Drawing.Size(472, 387)
        Me.tabContentTable.TabIndex = 1
        '
        'tabInc
        '
        Me.tabInc.Controls.Add(Me.lblIncSumWaehr)
        Me.tabInc.Controls.Add(Me.lblIncSum)
        Me.tabInc.Controls.Add(Me.lblIncSumVal)
        Me.tabInc.Controls.Add(Me.btnIncDelete)
        Me.tabInc.Controls.Add(Me.btnIncChange)
        Me.tabInc.Controls.Add(Me.lblIncRem)
        Me.tabInc.Controls.Add(Me.dgvIncome)
        Me.tabInc.Location = New System.Drawing.Point(4, 22)
        Me.tabInc.Name = "tabInc"
        Me.tabInc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabInc.Size = New System.Drawing.Size(464, 361)
        Me.tabInc.TabIndex = 0
        Me.tabInc.Text = "Einnahmen"
        Me.tabInc.UseVisualStyleBackColor = True
        '
        'lblIncSumWaehr
        '
        Me.lblIncSumWaehr.AutoSize = True
        Me.lblIncSumWaehr.Location = New System.Drawing.Point(427, 334)
        Me.lblIncSumWaehr.Name = "lblIncSumWaehr"
        Me.lblIncSumWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblIncSumWaehr.TabIndex = 6
        Me.lblIncSumWaehr.Text = "EUR"
        '
        'lblIncSum
        '
        Me.lblIncSum.AutoSize = True
        Me.lblIncSum.Location = New System.Drawing.Point(283, 334)
        Me.lblIncSum.Name = "lblIncSum"
        Me.lblIncSum.Size = New System.Drawing.Size(45, 13)
        Me.lblIncSum.TabIndex = 5
        Me.lblIncSum.Text = "Summe:"
        '
        'lblIncSumVal
        '
        Me.lblIncSumVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIncSumVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncSumVal.Location = New System.Drawing.Point(343, 333)
        Me.lblIncSumVal.Name = "lblIncSumVal"
        Me.lblIncSumVal.Size = New System.Drawing.Size(76, 19)
        Me.lblIncSumVal.TabIndex = 4
        Me.lblIncSumVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnIncDelete
        '
        Me.btnIncDelete.BackgroundImage = CType(resources.GetObject("btnIncDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnIncDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIncDelete.Location = New System.Drawing.Point(100, 329)
        Me.btnIncDelete.Name = "btnIncDelete"
        Me.btnIncDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnIncDelete.TabIndex = 3
        Me.btnIncDelete.UseVisualStyleBackColor = True
        '
        'btnIncChange
        '
        Me.btnIncChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIncChange.Location = New System.Drawing.Point(6, 329)
        Me.btnIncChange.Name = "btnIncChange"
        Me.btnIncChange.Size = New System.Drawing.Size(88, 24)
        Me.btnIncChange.TabIndex = 2
        Me.btnIncChange.Text = "Ӓndern..."
        Me.btnIncChange.UseVisualStyleBackColor = True
        '
        'lblIncRem
        '
        Me.lblIncRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIncRem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncRem.Location = New System.Drawing.Point(6, 296)
        Me.lblIncRem.Name = "lblIncRem"
        Me.lblIncRem.Size = New System.Drawing.Size(452, 20)
        Me.lblIncRem.TabIndex = 1
        Me.lblIncRem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvIncome
        '
        Me.dgvIncome.AllowUserToAddRows = False
        Me.dgvIncome.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvIncome.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvIncome.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIncome.Location = New System.Drawing.Point(6, 7)
        Me.dgvIncome.Name = "dgvIncome"
        Me.dgvIncome.ReadOnly = True
        Me.dgvIncome.RowHeadersVisible = False
        Me.dgvIncome.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIncome.Size = New System.Drawing.Size(452, 284)
        Me.dgvIncome.TabIndex = 0
        Me.dgvIncome.TabStop = False
        '
        'tabExpFix
        '
        Me.tabExpFix.Controls.Add(Me.lblExpFixSumWaehr)
        Me.tabExpFix.Controls.Add(Me.lblExpFixSum)
        Me.tabExpFix.Controls.Add(Me.lblExpFixSumVal)
        Me.tabExpFix.Controls.Add(Me.btnExpFixDelete)
        Me.tabExpFix.Controls.Add(Me.btnExpFixChange)
        Me.tabExpFix.Controls.Add(Me.lblExpFixRem)
        Me.tabExpFix.Controls.Add(Me.dgvExpFix)
        Me.tabExpFix.Location = New System.Drawing.Point(4, 22)
        Me.tabExpFix.Name = "tabExpFix"
        Me.tabExpFix.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExpFix.Size = New System.Drawing.Size(464, 361)
        Me.tabExpFix.TabIndex = 1
        Me.tabExpFix.Text = "Fixe Ausgaben"
        Me.tabExpFix.UseVisualStyleBackColor = True
        '
        'lblExpFixSumWaehr
        '
        Me.lblExpFixSumWaehr.AutoSize = True
        Me.lblExpFixSumWaehr.Location = New System.Drawing.Point(427, 334)
        Me.lblExpFixSumWaehr.Name = "lblExpFixSumWaehr"
        Me.lblExpFixSumWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblExpFixSumWaehr.TabIndex = 13
        Me.lblExpFixSumWaehr.Text = "EUR"
        '
        'lblExpFixSum
        '
        Me.lblExpFixSum.AutoSize = True
        Me.lblExpFixSum.Location = New System.Drawing.Point(283, 334)
        Me.lblExpFixSum.Name = "lblExpFixSum"
        Me.lblExpFixSum.Size = New System.Drawing.Size(45, 13)
        Me.lblExpFixSum.TabIndex = 12
        Me.lblExpFixSum.Text = "Summe:"
        '
        'lblExpFixSumVal
        '
        Me.lblExpFixSumVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpFixSumVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpFixSumVal.Location = New System.Drawing.Point(343, 333)
        Me.lblExpFixSumVal.Name = "lblExpFixSumVal"
        Me.lblExpFixSumVal.Size = New System.Drawing.Size(76, 19)
        Me.lblExpFixSumVal.TabIndex = 11
        Me.lblExpFixSumVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnExpFixDelete
        '
        Me.btnExpFixDelete.BackgroundImage = CType(resources.GetObject("btnExpFixDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnExpFixDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpFixDelete.Location = New System.Drawing.Point(100, 329)
        Me.btnExpFixDelete.Name = "btnExpFixDelete"
        Me.btnExpFixDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnExpFixDelete.TabIndex = 10
        Me.btnExpFixDelete.UseVisualStyleBackColor = True
        '
        'btnExpFixChange
        '
        Me.btnExpFixChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExpFixChange.Location = New System.Drawing.Point(6, 329)
        Me.btnExpFixChange.Name = "btnExpFixChange"
        Me.btnExpFixChange.Size = New System.Drawing.Size(88, 24)
        Me.btnExpFixChange.TabIndex = 9
        Me.btnExpFixChange.Text = "Ӓndern..."
        Me.btnExpFixChange.UseVisualStyleBackColor = True
        '
        'lblExpFixRem
        '
        Me.lblExpFixRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpFixRem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpFixRem.Location = New System.Drawing.Point(6, 296)
        Me.lblExpFixRem.Name = "lblExpFixRem"
        Me.lblExpFixRem.Size = New System.Drawing.Size(452, 20)
        Me.lblExpFixRem.TabIndex = 8
        Me.lblExpFixRem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvExpFix
        '
        Me.dgvExpFix.AllowUserToAddRows = False
        Me.dgvExpFix.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvExpFix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvExpFix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpFix.Location = New System.Drawing.Point(6, 7)
        Me.dgvExpFix.Name = "dgvExpFix"
        Me.dgvExpFix.ReadOnly = True
        Me.dgvExpFix.RowHeadersVisible = False
        Me.dgvExpFix.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExpFix.Size = New System.Drawing.Size(452, 284)
        Me.dgvExpFix.TabIndex = 7
        Me.dgvExpFix.TabStop = False
        '
        'tabExpVar
        '
        Me.tabExpVar.Controls.Add(Me.lblExpVarSumWaehr)
        Me.tabExpVar.Controls.Add(Me.lblExpVarSum)
        Me.tabExpVar.Controls.Add(Me.lblExpVarSumVal)
        Me.tabExpVar.Controls.Add(Me.btnExpVarDelete)
        Me.tabExpVar.Controls.Add(Me.btnExpVarChange)
        Me.tabExpVar.Controls.Add(Me.lblExpVarRem)
        Me.tabExpVar.Controls.Add(Me.dgvExpVar)
        Me.tabExpVar.Location = New System.Drawing.Point(4, 22)
        Me.tabExpVar.Name = "tabExpVar"
        Me.tabExpVar.Size = New System.Drawing.Size(464, 361)
        Me.tabExpVar.TabIndex = 2
        Me.tabExpVar.Text = "Variable Ausgaben"
        Me.tabExpVar.UseVisualStyleBackColor = True
        '
        'lblExpVarSumWaehr
        '
        Me.lblExpVarSumWaehr.AutoSize = True
        Me.lblExpVarSumWaehr.Location = New System.Drawing.Point(427, 334)
        Me.lblExpVarSumWaehr.Name = "lblExpVarSumWaehr"
        Me.lblExpVarSumWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblExpVarSumWaehr.TabIndex = 20
        Me.lblExpVarSumWaehr.Text = "EUR"
        '
        'lblExpVarSum
        '
        Me.lblExpVarSum.AutoSize = True
        Me.lblExpVarSum.Location = New System.Drawing.Point(283, 334)
        Me.lblExpVarSum.Name = "lblExpVarSum"
        Me.lblExpVarSum.Size = New System.Drawing.Size(45, 13)
        Me.lblExpVarSum.TabIndex = 19
        Me.lblExpVarSum.Text = "Summe:"
        '
        'lblExpVarSumVal
        '
        Me.lblExpVarSumVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpVarSumVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpVarSumVal.Location = New System.Drawing.Point(343, 333)
        Me.lblExpVarSumVal.Name = "lblExpVarSumVal"
        Me.lblExpVarSumVal.Size = New System.Drawing.Size(76, 19)
        Me.lblExpVarSumVal.TabIndex = 18
        Me.lblExpVarSumVal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnExpVarDelete
        '
        Me.btnExpVarDelete.BackgroundImage = CType(resources.GetObject("btnExpVarDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnExpVarDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpVarDelete.Location = New System.Drawing.Point(100, 329)
        Me.btnExpVarDelete.Name = "btnExpVarDelete"
        Me.btnExpVarDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnExpVarDelete.TabIndex = 17
        Me.btnExpVarDelete.UseVisualStyleBackColor = True
        '
        'btnExpVarChange
        '
        Me.btnExpVarChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExpVarChange.Location = New System.Drawing.Point(6, 329)
        Me.btnExpVarChange.Name = "btnExpVarChange"
        Me.btnExpVarChange.Size = New System.Drawing.Size(88, 24)
        Me.btnExpVarChange.TabIndex = 16
        Me.btnExpVarChange.Text = "Ӓndern..."
        Me.btnExpVarChange.UseVisualStyleBackColor = True
        '
        'lblExpVarRem
        '
        Me.lblExpVarRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblExpVarRem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpVarRem.Location = New System.Drawing.Point(6, 296)
        Me.lblExpVarRem.Name = "lblExpVarRem"
        Me.lblExpVarRem.Size = New System.Drawing.Size(452, 20)
        Me.lblExpVarRem.TabIndex = 15
        Me.lblExpVarRem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dgvExpVar
        '
        Me.dgvExpVar.AllowUserToAddRows = False
        Me.dgvExpVar.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvExpVar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvExpVar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpVar.Location = New System.Drawing.Point(6, 7)
        Me.dgvExpVar.Name = "dgvExpVar"
        Me.dgvExpVar.ReadOnly = True
        Me.dgvExpVar.RowHeadersVisible = False
        Me.dgvExpVar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExpVar.Size = New System.Drawing.Size(452, 284)
        Me.dgvExpVar.TabIndex = 14
        Me.dgvExpVar.TabStop = False
        '
        'tabReward
        '
        Me.tabReward.Controls.Add(Me.txtRewardPointsValue)
        Me.tabReward.Controls.Add(Me.lblRewardPoints)
        Me.tabReward.Controls.Add(Me.lblRewardRem)
        Me.tabReward.Controls.Add(Me.btnRewardMangage)
        Me.tabReward.Controls.Add(Me.dgvRewardPoints)
        Me.tabReward.Location = New System.Drawing.Point(4, 22)
        Me.tabReward.Name = "tabReward"
        Me.tabReward.Size = New System.Drawing.Size(464, 361)
        Me.tabReward.TabIndex = 3
        Me.tabReward.Text = "Punktekonten"
        Me.tabReward.UseVisualStyleBackColor = True
        '
        'txtRewardPointsValue
        '
        Me.txtRewardPointsValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRewardPointsValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRewardPointsValue.Location = New System.Drawing.Point(382, 330)
        Me.txtRewardPointsValue.Name = "txtRewardPointsValue"
        Me.txtRewardPointsValue.Size = New System.Drawing.Size(76, 20)
        Me.txtRewardPointsValue.TabIndex = 18
        Me.txtRewardPointsValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRewardPoints
        '
        Me.lblRewardPoints.AutoSize = True
        Me.lblRewardPoints.Location = New System.Drawing.Point(290, 334)
        Me.lblRewardPoints.Name = "lblRewardPoints"
        Me.lblRewardPoints.Size = New System.Drawing.Size(70, 13)
        Me.lblRewardPoints.TabIndex = 17
        Me.lblRewardPoints.Text = "Punktestand:"
        '
        'lblRewardRem
        '
        Me.lblRewardRem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRewardRem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRewardRem.Location = New System.Drawing.Point(6, 273)
        Me.lblRewardRem.Name = "lblRewardRem"
        Me.lblRewardRem.Size = New System.Drawing.Size(452, 43)
        Me.lblRewardRem.TabIndex = 16
        Me.lblRewardRem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnRewardMangage
        '
        Me.btnRewardMangage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewardMangage.Location = New System.Drawing.Point(6, 329)
        Me.btnRewardMangage.Name = "btnRewardMangage"
        Me.btnRewardMangage.Size = New System.Drawing.Size(88, 24)
        Me.btnRewardMangage.TabIndex = 2
        Me.btnRewardMangage.Text = "Verwalten"
        Me.btnRewardMangage.UseVisualStyleBackColor = True
        '
        'dgvRewardPoints
        '
        Me.dgvRewardPoints.AllowUserToAddRows = False
        Me.dgvRewardPoints.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvRewardPoints.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvRewardPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRewardPoints.Location = New System.Drawing.Point(6, 7)
        Me.dgvRewardPoints.MultiSelect = False
        Me.dgvRewardPoints.Name = "dgvRewardPoints"
        Me.dgvRewardPoints.ReadOnly = True
        Me.dgvRewardPoints.RowHeadersVisible = False
        Me.dgvRewardPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRewardPoints.Size = New System.Drawing.Size(452, 259)
        Me.dgvRewardPoints.TabIndex = 1
        Me.dgvRewardPoints.TabStop = False
        '
        'pnlLogo
        '
        Me.pnlLogo.BackgroundImage = CType(resources.GetObject("pnlLogo.BackgroundImage"), System.Drawing.Image)
        Me.pnlLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo.Location = New System.Drawing.Point(164, 81)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(156, 83)
        Me.pnlLogo.TabIndex = 2
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(7, 94)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(146, 20)
        Me.dtpDate.TabIndex = 0
        Me.dtpDate.TabStop = False
        Me.dtpDate.Value = New Date(2012, 7, 9, 20, 50, 10, 0)
        '
        'grpOverview
        '
        Me.grpOverview.Controls.Add(Me.lblOvervProfitWaehr)
        Me.grpOverview.Controls.Add(Me.lblOvervExpWaehr)
        Me.grpOverview.Controls.Add(Me.lblOvervIncWaehr)
        Me.grpOverview.Controls.Add(Me.lblValOvervProfit)
        Me.grpOverview.Controls.Add(Me.lblOvervProfit)
        Me.grpOverview.Controls.Add(Me.lblValOvervExp)
        Me.grpOverview.Controls.Add(Me.lblValOvervInc)
        Me.grpOverview.Controls.Add(Me.lblOvervExp)
        Me.grpOverview.Controls.Add(Me.lblOvervInc)
        Me.grpOverview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOverview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOverview.Location = New System.Drawing.Point(7, 360)
        Me.grpOverview.Name = "grpOverview"
        Me.grpOverview.Size = New System.Drawing.Size(313, 105)
        Me.grpOverview.TabIndex = 4
        Me.grpOverview.TabStop = False
        '
        'lblOvervProfitWaehr
        '
        Me.lblOvervProfitWaehr.AutoSize = True
        Me.lblOvervProfitWaehr.Font = New System.Drawing.Font("Corbel", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervProfitWaehr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervProfitWaehr.Location = New System.Drawing.Point(269, 79)
        Me.lblOvervProfitWaehr.Name = "lblOvervProfitWaehr"
        Me.lblOvervProfitWaehr.Size = New System.Drawing.Size(31, 15)
        Me.lblOvervProfitWaehr.TabIndex = 8
        Me.lblOvervProfitWaehr.Text = "EUR"
        '
        'lblOvervExpWaehr
        '
        Me.lblOvervExpWaehr.AutoSize = True
        Me.lblOvervExpWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervExpWaehr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervExpWaehr.Location = New System.Drawing.Point(269, 45)
        Me.lblOvervExpWaehr.Name = "lblOvervExpWaehr"
        Me.lblOvervExpWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblOvervExpWaehr.TabIndex = 7
        Me.lblOvervExpWaehr.Text = "EUR"
        '
        'lblOvervIncWaehr
        '
        Me.lblOvervIncWaehr.AutoSize = True
        Me.lblOvervIncWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervIncWaehr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervIncWaehr.Location = New System.Drawing.Point(269, 20)
        Me.lblOvervIncWaehr.Name = "lblOvervIncWaehr"
        Me.lblOvervIncWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblOvervIncWaehr.TabIndex = 6
        Me.lblOvervIncWaehr.Text = "EUR"
        '
        'lblValOvervProfit
        '
        Me.lblValOvervProfit.BackColor = System.Drawing.Color.Transparent
        Me.lblValOvervProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblValOvervProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValOvervProfit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValOvervProfit.Location = New System.Drawing.Point(193, 77)
        Me.lblValOvervProfit.Name = "lblValOvervProfit"
        Me.lblValOvervProfit.Size = New System.Drawing.Size(70, 18)
        Me.lblValOvervProfit.TabIndex = 5
        Me.lblValOvervProfit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOvervProfit
        '
        Me.lblOvervProfit.AutoSize = True
        Me.lblOvervProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervProfit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervProfit.Location = New System.Drawing.Point(6, 79)
        Me.lblOvervProfit.Name = "lblOvervProfit"
        Me.lblOvervProfit.Size = New System.Drawing.Size(151, 13)
        Me.lblOvervProfit.TabIndex = 4
        Me.lblOvervProfit.Text = "Überschuss / Fehlbetrag:"
        '
        'lblValOvervExp
        '
        Me.lblValOvervExp.BackColor = System.Drawing.Color.Transparent
        Me.lblValOvervExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblValOvervExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValOvervExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValOvervExp.Location = New System.Drawing.Point(193, 43)
        Me.lblValOvervExp.Name = "lblValOvervExp"
        Me.lblValOvervExp.Size = New System.Drawing.Size(70, 18)
        Me.lblValOvervExp.TabIndex = 3
        Me.lblValOvervExp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblValOvervInc
        '
        Me.lblValOvervInc.BackColor = System.Drawing.Color.Transparent
        Me.lblValOvervInc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblValOvervInc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValOvervInc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValOvervInc.Location = New System.Drawing.Point(193, 18)
        Me.lblValOvervInc.Name = "lblValOvervInc"
        Me.lblValOvervInc.Size = New System.Drawing.Size(70, 18)
        Me.lblValOvervInc.TabIndex = 2
        Me.lblValOvervInc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOvervExp
        '
        Me.lblOvervExp.AutoSize = True
        Me.lblOvervExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervExp.Location = New System.Drawing.Point(6, 45)
        Me.lblOvervExp.Name = "lblOvervExp"
        Me.lblOvervExp.Size = New System.Drawing.Size(96, 13)
        Me.lblOvervExp.TabIndex = 1
        Me.lblOvervExp.Text = "Summe Ausgaben:"
        '
        'lblOvervInc
        '
        Me.lblOvervInc.AutoSize = True
        Me.lblOvervInc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOvervInc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOvervInc.Location = New System.Drawing.Point(6, 20)
        Me.lblOvervInc.Name = "lblOvervInc"
        Me.lblOvervInc.Size = New System.Drawing.Size(101, 13)
        Me.lblOvervInc.TabIndex = 0
        Me.lblOvervInc.Text = "Summe Einnahmen:"
        '
        'grpExpenses
        '
        Me.grpExpenses.Controls.Add(Me.lblExpWaehr)
        Me.grpExpenses.Controls.Add(Me.txtExpAmount)
        Me.grpExpenses.Controls.Add(Me.cmbExpSubCateg)
        Me.grpExpenses.Controls.Add(Me.cmbExpCateg)
        Me.grpExpenses.Controls.Add(Me.rdbVarExp)
        Me.grpExpenses.Controls.Add(Me.rdbFixExp)
        Me.grpExpenses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpExpenses.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpExpenses.Location = New System.Drawing.Point(7, 250)
        Me.grpExpenses.Name = "grpExpenses"
        Me.grpExpenses.Size = New System.Drawing.Size(313, 107)
        Me.grpExpenses.TabIndex = 5
        Me.grpExpenses.TabStop = False
        Me.grpExpenses.Text = "Ausgaben"
        '
        'lblExpWaehr
        '
        Me.lblExpWaehr.AutoSize = True
        Me.lblExpWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpWaehr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpWaehr.Location = New System.Drawing.Point(269, 81)
        Me.lblExpWaehr.Name = "lblExpWaehr"
        Me.lblExpWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblExpWaehr.TabIndex = 5
        Me.lblExpWaehr.Text = "EUR"
        '
        'txtExpAmount
        '
        Me.txtExpAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExpAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExpAmount.Location = New System.Drawing.Point(193, 78)
        Me.txtExpAmount.Name = "txtExpAmount"
        Me.txtExpAmount.Size = New System.Drawing.Size(70, 20)
        Me.txtExpAmount.TabIndex = 6
        Me.txtExpAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbExpSubCateg
        '
        Me.cmbExpSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpSubCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbExpSubCateg.FormattingEnabled = True
        Me.cmbExpSubCateg.Location = New System.Drawing.Point(9, 78)
        Me.cmbExpSubCateg.Name = "cmbExpSubCateg"
        Me.cmbExpSubCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbExpSubCateg.TabIndex = 5
        Me.cmbExpSubCateg.Text = "Unterkategorie..."
        '
        'cmbExpCateg
        '
        Me.cmbExpCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbExpCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbExpCateg.FormattingEnabled = True
        Me.cmbExpCateg.Location = New System.Drawing.Point(9, 47)
        Me.cmbExpCateg.Name = "cmbExpCateg"
        Me.cmbExpCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbExpCateg.TabIndex = 4
        Me.cmbExpCateg.Text = "Kategorie..."
        '
        'rdbVarExp
        '
        Me.rdbVarExp.AutoSize = True
        Me.rdbVarExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbVarExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbVarExp.Location = New System.Drawing.Point(70, 22)
        Me.rdbVarExp.Name = "rdbVarExp"
        Me.rdbVarExp.Size = New System.Drawing.Size(62, 17)
        Me.rdbVarExp.TabIndex = 1
        Me.rdbVarExp.Text = "variabel"
        Me.rdbVarExp.UseVisualStyleBackColor = True
        '
        'rdbFixExp
        '
        Me.rdbFixExp.AutoSize = True
        Me.rdbFixExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbFixExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbFixExp.Location = New System.Drawing.Point(9, 22)
        Me.rdbFixExp.Name = "rdbFixExp"
        Me.rdbFixExp.Size = New System.Drawing.Size(35, 17)
        Me.rdbFixExp.TabIndex = 0
        Me.rdbFixExp.Text = "fix"
        Me.rdbFixExp.UseVisualStyleBackColor = True
        '
        'grpIncome
        '
        Me.grpIncome.Controls.Add(Me.lblIncWaehr)
        Me.grpIncome.Controls.Add(Me.txtIncAmount)
        Me.grpIncome.Controls.Add(Me.cmbIncSubCateg)
        Me.grpIncome.Controls.Add(Me.cmbIncCateg)
        Me.grpIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIncome.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpIncome.Location = New System.Drawing.Point(7, 162)
        Me.grpIncome.Name = "grpIncome"
        Me.grpIncome.Size = New System.Drawing.Size(313, 82)
        Me.grpIncome.TabIndex = 6
        Me.grpIncome.TabStop = False
        Me.grpIncome.Text = "Einnahmen"
        '
        'lblIncWaehr
        '
        Me.lblIncWaehr.AutoSize = True
        Me.lblIncWaehr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncWaehr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncWaehr.Location = New System.Drawing.Point(269, 56)
        Me.lblIncWaehr.Name = "lblIncWaehr"
        Me.lblIncWaehr.Size = New System.Drawing.Size(30, 13)
        Me.lblIncWaehr.TabIndex = 3
        Me.lblIncWaehr.Text = "EUR"
        '
        'txtIncAmount
        '
        Me.txtIncAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIncAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIncAmount.Location = New System.Drawing.Point(193, 53)
        Me.txtIncAmount.Name = "txtIncAmount"
        Me.txtIncAmount.Size = New System.Drawing.Size(70, 20)
        Me.txtIncAmount.TabIndex = 3
        Me.txtIncAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbIncSubCateg
        '
        Me.cmbIncSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIncSubCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbIncSubCateg.FormattingEnabled = True
        Me.cmbIncSubCateg.Location = New System.Drawing.Point(9, 53)
        Me.cmbIncSubCateg.Name = "cmbIncSubCateg"
        Me.cmbIncSubCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbIncSubCateg.TabIndex = 2
        Me.cmbIncSubCateg.Text = "Unterkategorie..."
        '
        'cmbIncCateg
        '
        Me.cmbIncCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIncCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbIncCateg.FormattingEnabled = True
        Me.cmbIncCateg.Location = New System.Drawing.Point(9, 22)
        Me.cmbIncCateg.Name = "cmbIncCateg"
        Me.cmbIncCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbIncCateg.TabIndex = 1
        Me.cmbIncCateg.Text = "Kategorie..."
        '
        'cmnContextHeader
        '
        Me.cmnContextHeader.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnResetColWidth})
        Me.cmnContextHeader.Name = "cmnContextHeader"
        Me.cmnContextHeader.ShowImageMargin = False
        Me.cmnContextHeader.Size = New System.Drawing.Size(164, 48)
        '
        'cmnResetColWidth
        '
        Me.cmnResetColWidth.Name = "cmnResetColWidth"
        Me.cmnResetColWidth.Size = New System.Drawing.Size(163, 22)
        Me.cmnResetColWidth.Text = "Reset column width..."
        '
        'cmnContextIncExpFix
        '
        Me.cmnContextIncExpFix.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnWeekly, Me.cmnBiWeekly, Me.cmnMonthly, Me.cmnQuarterly, Me.cmnYearly, Me.cmnUserDefined, Me.cmnRemove})
        Me.cmnContextIncExpFix.Name = "cmnContextIncExpFix"
        Me.cmnContextIncExpFix.Size = New System.Drawing.Size(165, 158)
        '
        'cmnWeekly
        '
        Me.cmnWeekly.Name = "cmnWeekly"
        Me.cmnWeekly.Size = New System.Drawing.Size(164, 22)
        Me.cmnWeekly.Text = "wӧchentlich"
        '
        'cmnBiWeekly
        '
        Me.cmnBiWeekly.Name = "cmnBiWeekly"
        Me.cmnBiWeekly.Size = New System.Drawing.Size(164, 22)
        Me.cmnBiWeekly.Text = "zweiwӧchentlich"
        '
        'cmnMonthly
        '
        Me.cmnMonthly.Name = "cmnMonthly"
        Me.cmnMonthly.Size = New System.Drawing.Size(164, 22)
        Me.cmnMonthly.Text = "monatlich"
        '
        'cmnQuarterly
        '
        Me.cmnQuarterly.Name = "cmnQuarterly"
        Me.cmnQuarterly.Size = New System.Drawing.Size(164, 22)
        Me.cmnQuarterly.Text = "quartalsweise"
        '
        'cmnYearly
        '
        Me.cmnYearly.Name = "cmnYearly"
        Me.cmnYearly.Size = New System.Drawing.Size(164, 22)
        Me.cmnYearly.Text = "jӓhrlich"
        '
        'cmnUserDefined
        '
        Me.cmnUserDefined.Name = "cmnUserDefined"
        Me.cmnUserDefined.Size = New System.Drawing.Size(164, 22)
        Me.cmnUserDefined.Text = "benutzerdefiniert"
        '
        'cmnRemove
        '
        Me.cmnRemove.Name = "cmnRemove"
        Me.cmnRemove.Size = New System.Drawing.Size(164, 22)
        Me.cmnRemove.Text = "remove"
        '
        'imlMain
        '
        Me.imlMain.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imlMain.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlLogoEn
        '
        Me.pnlLogoEn.BackgroundImage = CType(resources.GetObject("pnlLogoEn.BackgroundImage"), System.Drawing.Image)
        Me.pnlLogoEn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogoEn.Location = New System.Drawing.Point(164, 81)
        Me.pnlLogoEn.Name = "pnlLogoEn"
        Me.pnlLogoEn.Size = New System.Drawing.Size(156, 83)
        Me.pnlLogoEn.TabIndex = 7
        '
        'frmHaupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 473)
        Me.Controls.Add(Me.pnlLogoEn)
        Me.Controls.Add(Me.grpIncome)
        Me.Controls.Add(Me.grpExpenses)
        Me.Controls.Add(Me.grpOverview)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.pnlLogo)
        Me.Controls.Add(Me.tabMenu)
        Me.Controls.Add(Me.tabContentTable)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmHaupt"
        Me.Text = "Haushaltsbuch 6.0"
        Me.tabMenu.ResumeLayout(False)
        Me.tabHome.ResumeLayout(False)
        Me.tabEvaluation.ResumeLayout(False)
        Me.tabEvaluation.PerformLayout()
        CType(Me.spcDevelopment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDevelopment.ResumeLayout(False)
        CType(Me.spcExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcExpenses.ResumeLayout(False)
        Me.tabTools.ResumeLayout(False)
        Me.tabInfo.ResumeLayout(False)
        Me.tabContentTable.ResumeLayout(False)
        Me.tabInc.ResumeLayout(False)
        Me.tabInc.PerformLayout()
        CType(Me.dgvIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExpFix.ResumeLayout(False)
        Me.tabExpFix.PerformLayout()
        CType(Me.dgvExpFix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExpVar.ResumeLayout(False)
        Me.tabExpVar.PerformLayout()
        CType(Me.dgvExpVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReward.ResumeLayout(False)
        Me.tabReward.PerformLayout()
        CType(Me.dgvRewardPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOverview.ResumeLayout(False)
        Me.grpOverview.PerformLayout()
        Me.grpExpenses.ResumeLayout(False)
        Me.grpExpenses.PerformLayout()
        Me.grpIncome.ResumeLayout(False)
        Me.grpIncome.PerformLayout()
        Me.cmnContextHeader.ResumeLayout(False)
        Me.cmnContextIncExpFix.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
