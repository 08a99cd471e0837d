Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabOptions = New System.Windows.Forms.TabControl()
        Me.tabCategories = New System.Windows.Forms.TabPage()
        Me.grpCateg = New System.Windows.Forms.GroupBox()
        Me.btnCategChange = New System.Windows.Forms.Button()
        Me.btnCategSort = New System.Windows.Forms.Button()
        Me.btnCategDown = New System.Windows.Forms.Button()
        Me.btnCategUp = New System.Windows.Forms.Button()
        Me.btnCategDel = New System.Windows.Forms.Button()
        Me.btnCategAdd = New System.Windows.Forms.Button()
        Me.lblNewCateg = New System.Windows.Forms.Label()
        Me.txtSubCateg = New System.Windows.Forms.TextBox()
        Me.txtCateg = New System.Windows.Forms.TextBox()
        Me.lblSubCateg = New System.Windows.Forms.Label()
        Me.lblCateg = New System.Windows.Forms.Label()
        Me.lstSubCateg = New System.Windows.Forms.ListBox()
        Me.lstCateg = New System.Windows.Forms.ListBox()
        Me.rdbExpFix = New System.Windows.Forms.RadioButton()
        Me.rdbExpVar = New System.Windows.Forms.RadioButton()
        Me.rdbInc = New System.Windows.Forms.RadioButton()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.lblGenPWConf = New System.Windows.Forms.Label()
        Me.txtGenPWConf = New System.Windows.Forms.TextBox()
        Me.txtGenPW = New System.Windows.Forms.TextBox()
        Me.chkGenPWActive = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnGenCarryOver = New System.Windows.Forms.Button()
        Me.chkGenAutoExpFix = New System.Windows.Forms.CheckBox()
        Me.chkGenAutoInc = New System.Windows.Forms.CheckBox()
        Me.chkGenDefValues = New System.Windows.Forms.CheckBox()
        Me.btnGenColWidthRes = New System.Windows.Forms.Button()
        Me.chkGenColWidth = New System.Windows.Forms.CheckBox()
        Me.cmbGenLang = New System.Windows.Forms.ComboBox()
        Me.lblGenLang = New System.Windows.Forms.Label()
        Me.tabCurr = New System.Windows.Forms.TabPage()
        Me.lblCurrDefCurr = New System.Windows.Forms.Label()
        Me.grpCurr = New System.Windows.Forms.GroupBox()
        Me.btnCurrChange = New System.Windows.Forms.Button()
        Me.lnkExchange = New System.Windows.Forms.LinkLabel()
        Me.lstCurr = New System.Windows.Forms.ListBox()
        Me.lblCurrOverview = New System.Windows.Forms.Label()
        Me.btnCurrRemove = New System.Windows.Forms.Button()
        Me.btnCurrAdd = New System.Windows.Forms.Button()
        Me.lblEur = New System.Windows.Forms.Label()
        Me.txtCurrFact = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCurrFact = New System.Windows.Forms.Label()
        Me.txtCurrName = New System.Windows.Forms.TextBox()
        Me.lblCurrName = New System.Windows.Forms.Label()
        Me.cmbCurrDefCurr = New System.Windows.Forms.ComboBox()
        Me.tabRewardPoints = New System.Windows.Forms.TabPage()
        Me.grpRewardPoints = New System.Windows.Forms.GroupBox()
        Me.btnRewChange = New System.Windows.Forms.Button()
        Me.btnRewRemove = New System.Windows.Forms.Button()
        Me.btnRewAdd = New System.Windows.Forms.Button()
        Me.txtRewNotes = New System.Windows.Forms.TextBox()
        Me.lblRewNotes = New System.Windows.Forms.Label()
        Me.txtRewLink = New System.Windows.Forms.TextBox()
        Me.lblRewLink = New System.Windows.Forms.Label()
        Me.txtRewName = New System.Windows.Forms.TextBox()
        Me.lblRewName = New System.Windows.Forms.Label()
        Me.dgvRewardPoints = New System.Windows.Forms.DataGridView()
        Me.chkKeepRewardPoints = New System.Windows.Forms.CheckBox()
        Me.tabShoppingList = New System.Windows.Forms.TabPage()
        Me.btnShoppingListItemsRes = New System.Windows.Forms.Button()
        Me.chkShoppingListItems = New System.Windows.Forms.CheckBox()
        Me.btnShoppingListSortRes = New System.Windows.Forms.Button()
        Me.chkShoppingListSort = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.imgOptions = New System.Windows.Forms.ImageList(Me.components)
        Me.tabOptions.SuspendLayout()
        Me.tabCategories.SuspendLayout()
        Me.grpCateg.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabCurr.SuspendLayout()
        Me.grpCurr.SuspendLayout()
        Me.tabRewardPoints.SuspendLayout()
        Me.grpRewardPoints.SuspendLayout()
        CType(Me.dgvRewardPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabShoppingList.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tabCategories)
        Me.tabOptions.Controls.Add(Me.tabGeneral)
        Me.tabOptions.Controls.Add(Me.tabCurr)
        Me.tabOptions.Controls.Add(Me.tabRewardPoints)
        Me.tabOptions.Controls.Add(Me.tabShoppingList)
        Me.tabOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabOptions.Location = New System.Drawing.Point(3, 6)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(581, 327)
        Me.tabOptions.TabIndex = 0
        '
        'tabCategories
        '
        Me.tabCategories.Controls.Add(Me.grpCateg)
        Me.tabCategories.Location = New System.Drawing.Point(4, 22)
        Me.tabCategories.Name = "tabCategories"
        Me.tabCategories.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCategories.Size = New System.Drawing.Size(573, 301)
        Me.tabCategories.TabIndex = 0
        Me.tabCategories.Text = "Kategorien..."
        Me.tabCategories.UseVisualStyleBackColor = True
        '
        'grpCateg
        '
        Me.grpCateg.Controls.Add(Me.btnCategChange)
        Me.grpCateg.Controls.Add(Me.btnCategSort)
        Me.grpCateg.Controls.Add(Me.btnCategDown)
        Me.grpCateg.Controls.Add(Me.btnCategUp)
        Me.grpCateg.Controls.Add(Me.btnCategDel)
        Me.grpCateg.Controls.Add(Me.btnCategAdd)
        Me.grpCateg.Controls.Add(Me.lblNewCateg)
        Me.grpCateg.Controls.Add(Me.txtSubCateg)
        Me.grpCateg.Controls.Add(Me.txtCateg)
        Me.grpCateg.Controls.Add(Me.lblSubCateg)
        Me.grpCateg.Controls.Add(Me.lblCateg)
        Me.grpCateg.Controls.Add(Me.lstSubCateg)
        Me.grpCateg.Controls.Add(Me.lstCateg)
        Me.grpCateg.Controls.Add(Me.rdbExpFix)
        Me.grpCateg.Controls.Add(Me.rdbExpVar)
        Me.grpCateg.Controls.Add(Me.rdbInc)
        Me.grpCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCateg.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpCateg.Location = New System.Drawing.Point(6, 6)
        Me.grpCateg.Name = "grpCateg"
        Me.grpCateg.Size = New System.Drawing.Size(561, 288)
        Me.grpCateg.TabIndex = 1
        Me.grpCateg.TabStop = False
        Me.grpCateg.Text = "Kategorien hinzufügen / entfernen"
        '
        'btnCategChange
        '
        Me.btnCategChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCategChange.Location = New System.Drawing.Point(467, 224)
        Me.btnCategChange.Name = "btnCategChange"
        Me.btnCategChange.Size = New System.Drawing.Size(88, 24)
        Me.btnCategChange.TabIndex = 8
        Me.btnCategChange.Text = "Ändern"
        '
        'btnCategSort
        '
        Me.btnCategSort.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCategSort.Location = New System.Drawing.Point(467, 55)
        Me.btnCategSort.Name = "btnCategSort"
        Me.btnCategSort.Size = New System.Drawing.Size(32, 24)
        Me.btnCategSort.TabIndex = 12
        Me.btnCategSort.TabStop = False
        '
        'btnCategDown
        '
        Me.btnCategDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCategDown.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCategDown.Image = CType(resources.GetObject("btnCategDown.Image"), System.Drawing.Image)
        Me.btnCategDown.Location = New System.Drawing.Point(467, 151)
        Me.btnCategDown.Name = "btnCategDown"
        Me.btnCategDown.Size = New System.Drawing.Size(32, 29)
        Me.btnCategDown.TabIndex = 14
        Me.btnCategDown.TabStop = False
        '
        'btnCategUp
        '
        Me.btnCategUp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCategUp.Image = CType(resources.GetObject("btnCategUp.Image"), System.Drawing.Image)
        Me.btnCategUp.Location = New System.Drawing.Point(467, 116)
        Me.btnCategUp.Name = "btnCategUp"
        Me.btnCategUp.Size = New System.Drawing.Size(32, 29)
        Me.btnCategUp.TabIndex = 13
        Me.btnCategUp.TabStop = False
        '
        'btnCategDel
        '
        Me.btnCategDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategDel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCategDel.Location = New System.Drawing.Point(467, 254)
        Me.btnCategDel.Name = "btnCategDel"
        Me.btnCategDel.Size = New System.Drawing.Size(88, 24)
        Me.btnCategDel.TabIndex = 9
        Me.btnCategDel.Text = "Entfernen"
        '
        'btnCategAdd
        '
        Me.btnCategAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCategAdd.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCategAdd.Location = New System.Drawing.Point(467, 194)
        Me.btnCategAdd.Name = "btnCategAdd"
        Me.btnCategAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnCategAdd.TabIndex = 7
        Me.btnCategAdd.Text = "Hinzufügen"
        '
        'lblNewCateg
        '
        Me.lblNewCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewCateg.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblNewCateg.Location = New System.Drawing.Point(91, 199)
        Me.lblNewCateg.Name = "lblNewCateg"
        Me.lblNewCateg.Size = New System.Drawing.Size(50, 18)
        Me.lblNewCateg.TabIndex = 9
        Me.lblNewCateg.Text = "Neu..."
        '
        'txtSubCateg
        '
        Me.txtSubCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubCateg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSubCateg.Location = New System.Drawing.Point(307, 194)
        Me.txtSubCateg.Name = "txtSubCateg"
        Me.txtSubCateg.Size = New System.Drawing.Size(148, 20)
        Me.txtSubCateg.TabIndex = 6
        '
        'txtCateg
        '
        Me.txtCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCateg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCateg.Location = New System.Drawing.Point(144, 194)
        Me.txtCateg.Name = "txtCateg"
        Me.txtCateg.Size = New System.Drawing.Size(148, 20)
        Me.txtCateg.TabIndex = 5
        '
        'lblSubCateg
        '
        Me.lblSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubCateg.Location = New System.Drawing.Point(304, 28)
        Me.lblSubCateg.Name = "lblSubCateg"
        Me.lblSubCateg.Size = New System.Drawing.Size(128, 24)
        Me.lblSubCateg.TabIndex = 6
        Me.lblSubCateg.Text = "Unterkategorien"
        '
        'lblCateg
        '
        Me.lblCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCateg.Location = New System.Drawing.Point(144, 29)
        Me.lblCateg.Name = "lblCateg"
        Me.lblCateg.Size = New System.Drawing.Size(128, 24)
        Me.lblCateg.TabIndex = 5
        Me.lblCateg.Text = "Kategorien"
        '
        'lstSubCateg
        '
        Me.lstSubCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSubCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstSubCateg.Location = New System.Drawing.Point(307, 55)
        Me.lstSubCateg.Name = "lstSubCateg"
        Me.lstSubCateg.Size = New System.Drawing.Size(148, 119)
        Me.lstSubCateg.TabIndex = 4
        '
        'lstCateg
        '
        Me.lstCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstCateg.Location = New System.Drawing.Point(144, 55)
        Me.lstCateg.Name = "lstCateg"
        Me.lstCateg.Size = New System.Drawing.Size(148, 119)
        Me.lstCateg.TabIndex = 3
        '
        'rdbExpFix
        '
        Me.rdbExpFix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExpFix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbExpFix.Location = New System.Drawing.Point(8, 56)
        Me.rdbExpFix.Name = "rdbExpFix"
        Me.rdbExpFix.Size = New System.Drawing.Size(112, 24)
        Me.rdbExpFix.TabIndex = 1
        Me.rdbExpFix.Text = "Fixe Ausgaben"
        '
        'rdbExpVar
        '
        Me.rdbExpVar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExpVar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbExpVar.Location = New System.Drawing.Point(8, 88)
        Me.rdbExpVar.Name = "rdbExpVar"
        Me.rdbExpVar.Size = New System.Drawing.Size(128, 24)
        Me.rdbExpVar.TabIndex = 2
        Me.rdbExpVar.Text = "Variable Ausgaben"
        '
        'rdbInc
        '
        Me.rdbInc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbInc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbInc.Location = New System.Drawing.Point(8, 24)
        Me.rdbInc.Name = "rdbInc"
        Me.rdbInc.Size = New System.Drawing.Size(112, 24)
        Me.rdbInc.TabIndex = 0
        Me.rdbInc.Text = "Einnahmen"
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblGenPWConf)
        Me.tabGeneral.Controls.Add(Me.txtGenPWConf)
        Me.tabGeneral.Controls.Add(Me.txtGenPW)
        Me.tabGeneral.Controls.Add(Me.chkGenPWActive)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Controls.Add(Me.btnGenColWidthRes)
        Me.tabGeneral.Controls.Add(Me.chkGenColWidth)
        Me.tabGeneral.Controls.Add(Me.cmbGenLang)
        Me.tabGeneral.Controls.Add(Me.lblGenLang)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(573, 301)
        Me.tabGeneral.TabIndex = 1
        Me.tabGeneral.Text = "Allgemein..."
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'lblGenPWConf
        '
        Me.lblGenPWConf.AutoSize = True
        Me.lblGenPWConf.Location = New System.Drawing.Point(200, 252)
        Me.lblGenPWConf.Name = "lblGenPWConf"
        Me.lblGenPWConf.Size = New System.Drawing.Size(82, 13)
        Me.lblGenPWConf.TabIndex = 10
        Me.lblGenPWConf.Text = "bitte bestӓtigen:"
        Me.lblGenPWConf.Visible = False
        '
        'txtGenPWConf
        '
        Me.txtGenPWConf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGenPWConf.Location = New System.Drawing.Point(301, 250)
        Me.txtGenPWConf.Name = "txtGenPWConf"
        Me.txtGenPWConf.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtGenPWConf.Size = New System.Drawing.Size(133, 20)
        Me.txtGenPWConf.TabIndex = 9
        Me.txtGenPWConf.Visible = False
        '
        'txtGenPW
        '
        Me.txtGenPW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGenPW.Enabled = False
        Me.txtGenPW.Location = New System.Drawing.Point(301, 221)
        Me.txtGenPW.Name = "txtGenPW"
        Me.txtGenPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtGenPW.Size = New System.Drawing.Size(133, 20)
        Me.txtGenPW.TabIndex = 8
        '
        'chkGenPWActive
        '
        Me.chkGenPWActive.AutoSize = True
        Me.chkGenPWActive.Location = New System.Drawing.Point(9, 222)
        Me.chkGenPWActive.Name = "chkGenPWActive"
        Me.chkGenPWActive.Size = New System.Drawing.Size(158, 17)
        Me.chkGenPWActive.TabIndex = 5
        Me.chkGenPWActive.Text = "Passwortschutz aktivieren..."
        Me.chkGenPWActive.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGenCarryOver)
        Me.GroupBox1.Controls.Add(Me.chkGenAutoExpFix)
        Me.GroupBox1.Controls.Add(Me.chkGenAutoInc)
        Me.GroupBox1.Controls.Add(Me.chkGenDefValues)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 114)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btnGenCarryOver
        '
        Me.btnGenCarryOver.Location = New System.Drawing.Point(458, 80)
        Me.btnGenCarryOver.Name = "btnGenCarryOver"
        Me.btnGenCarryOver.Size = New System.Drawing.Size(88, 24)
        Me.btnGenCarryOver.TabIndex = 3
        Me.btnGenCarryOver.Text = "Verwalten..."
        Me.btnGenCarryOver.UseVisualStyleBackColor = True
        '
        'chkGenAutoExpFix
        '
        Me.chkGenAutoExpFix.AutoSize = True
        Me.chkGenAutoExpFix.Location = New System.Drawing.Point(6, 84)
        Me.chkGenAutoExpFix.Name = "chkGenAutoExpFix"
        Me.chkGenAutoExpFix.Size = New System.Drawing.Size(218, 17)
        Me.chkGenAutoExpFix.TabIndex = 2
        Me.chkGenAutoExpFix.Text = "Fixe Ausgaben automatisch übernehmen"
        Me.chkGenAutoExpFix.UseVisualStyleBackColor = True
        '
        'chkGenAutoInc
        '
        Me.chkGenAutoInc.AutoSize = True
        Me.chkGenAutoInc.Location = New System.Drawing.Point(6, 53)
        Me.chkGenAutoInc.Name = "chkGenAutoInc"
        Me.chkGenAutoInc.Size = New System.Drawing.Size(201, 17)
        Me.chkGenAutoInc.TabIndex = 1
        Me.chkGenAutoInc.Text = "Einnahmen automatisch übernehmen"
        Me.chkGenAutoInc.UseVisualStyleBackColor = True
        '
        'chkGenDefValues
        '
        Me.chkGenDefValues.AutoSize = True
        Me.chkGenDefValues.Location = New System.Drawing.Point(6, 22)
        Me.chkGenDefValues.Name = "chkGenDefValues"
        Me.chkGenDefValues.Size = New System.Drawing.Size(385, 17)
        Me.chkGenDefValues.TabIndex = 0
        Me.chkGenDefValues.Text = "Default Werte für Einnahmen und fixe Ausgaben speichern und vorschlagen"
        Me.chkGenDefValues.UseVisualStyleBackColor = True
        '
        'btnGenColWidthRes
        '
        Me.btnGenColWidthRes.Location = New System.Drawing.Point(301, 46)
        Me.btnGenColWidthRes.Name = "btnGenColWidthRes"
        Me.btnGenColWidthRes.Size = New System.Drawing.Size(88, 24)
        Me.btnGenColWidthRes.TabIndex = 3
        Me.btnGenColWidthRes.Text = "Zurücksetzen"
        Me.btnGenColWidthRes.UseVisualStyleBackColor = True
        '
        'chkGenColWidth
        '
        Me.chkGenColWidth.AutoSize = True
        Me.chkGenColWidth.Location = New System.Drawing.Point(9, 50)
        Me.chkGenColWidth.Name = "chkGenColWidth"
        Me.chkGenColWidth.Size = New System.Drawing.Size(197, 17)
        Me.chkGenColWidth.TabIndex = 2
        Me.chkGenColWidth.Text = "Spaltenbreite automatisch speichern"
        Me.chkGenColWidth.UseVisualStyleBackColor = True
        '
        'cmbGenLang
        '
        Me.cmbGenLang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGenLang.FormattingEnabled = True
        Me.cmbGenLang.Location = New System.Drawing.Point(79, 10)
        Me.cmbGenLang.Name = "cmbGenLang"
        Me.cmbGenLang.Size = New System.Drawing.Size(124, 21)
        Me.cmbGenLang.TabIndex = 1
        '
        'lblGenLang
        '
        Me.lblGenLang.AutoSize = True
        Me.lblGenLang.Location = New System.Drawing.Point(6, 13)
        Me.lblGenLang.Name = "lblGenLang"
        Me.lblGenLang.Size = New System.Drawing.Size(47, 13)
        Me.lblGenLang.TabIndex = 0
        Me.lblGenLang.Text = "Sprache"
        '
        'tabCurr
        '
        Me.tabCurr.Controls.Add(Me.lblCurrDefCurr)
        Me.tabCurr.Controls.Add(Me.grpCurr)
        Me.tabCurr.Controls.Add(Me.cmbCurrDefCurr)
        Me.tabCurr.Location = New System.Drawing.Point(4, 22)
        Me.tabCurr.Name = "tabCurr"
        Me.tabCurr.Size = New System.Drawing.Size(573, 301)
        Me.tabCurr.TabIndex = 2
        Me.tabCurr.Text = "Wӓhrungen"
        Me.tabCurr.UseVisualStyleBackColor = True
        '
        'lblCurrDefCurr
        '
        Me.lblCurrDefCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrDefCurr.Location = New System.Drawing.Point(6, 13)
        Me.lblCurrDefCurr.Name = "lblCurrDefCurr"
        Me.lblCurrDefCurr.Size = New System.Drawing.Size(120, 20)
        Me.lblCurrDefCurr.TabIndex = 4
        Me.lblCurrDefCurr.Text = "Standardwährung"
        '
        'grpCurr
        '
        Me.grpCurr.Controls.Add(Me.btnCurrChange)
        Me.grpCurr.Controls.Add(Me.lnkExchange)
        Me.grpCurr.Controls.Add(Me.lstCurr)
        Me.grpCurr.Controls.Add(Me.lblCurrOverview)
        Me.grpCurr.Controls.Add(Me.btnCurrRemove)
        Me.grpCurr.Controls.Add(Me.btnCurrAdd)
        Me.grpCurr.Controls.Add(Me.lblEur)
        Me.grpCurr.Controls.Add(Me.txtCurrFact)
        Me.grpCurr.Controls.Add(Me.Label7)
        Me.grpCurr.Controls.Add(Me.lblCurrFact)
        Me.grpCurr.Controls.Add(Me.txtCurrName)
        Me.grpCurr.Controls.Add(Me.lblCurrName)
        Me.grpCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCurr.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpCurr.Location = New System.Drawing.Point(5, 54)
        Me.grpCurr.Name = "grpCurr"
        Me.grpCurr.Size = New System.Drawing.Size(556, 232)
        Me.grpCurr.TabIndex = 5
        Me.grpCurr.TabStop = False
        Me.grpCurr.Text = "Währung hinzufügen / entfernen"
        '
        'btnCurrChange
        '
        Me.btnCurrChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCurrChange.Location = New System.Drawing.Point(136, 122)
        Me.btnCurrChange.Name = "btnCurrChange"
        Me.btnCurrChange.Size = New System.Drawing.Size(88, 24)
        Me.btnCurrChange.TabIndex = 12
        Me.btnCurrChange.Text = "Ӓndern"
        '
        'lnkExchange
        '
        Me.lnkExchange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkExchange.Location = New System.Drawing.Point(133, 199)
        Me.lnkExchange.Name = "lnkExchange"
        Me.lnkExchange.Size = New System.Drawing.Size(417, 17)
        Me.lnkExchange.TabIndex = 11
        Me.lnkExchange.TabStop = True
        Me.lnkExchange.Text = "aktuelle Umrechnungskurse aus dem Internet (www.google.de)"
        '
        'lstCurr
        '
        Me.lstCurr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCurr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstCurr.Location = New System.Drawing.Point(283, 32)
        Me.lstCurr.Name = "lstCurr"
        Me.lstCurr.Size = New System.Drawing.Size(160, 106)
        Me.lstCurr.TabIndex = 4
        '
        'lblCurrOverview
        '
        Me.lblCurrOverview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrOverview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrOverview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrOverview.Location = New System.Drawing.Point(283, 152)
        Me.lblCurrOverview.Name = "lblCurrOverview"
        Me.lblCurrOverview.Size = New System.Drawing.Size(160, 24)
        Me.lblCurrOverview.TabIndex = 9
        '
        'btnCurrRemove
        '
        Me.btnCurrRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCurrRemove.Location = New System.Drawing.Point(136, 152)
        Me.btnCurrRemove.Name = "btnCurrRemove"
        Me.btnCurrRemove.Size = New System.Drawing.Size(88, 24)
        Me.btnCurrRemove.TabIndex = 5
        Me.btnCurrRemove.TabStop = False
        Me.btnCurrRemove.Text = "Entfernen"
        '
        'btnCurrAdd
        '
        Me.btnCurrAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrAdd.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCurrAdd.Location = New System.Drawing.Point(136, 90)
        Me.btnCurrAdd.Name = "btnCurrAdd"
        Me.btnCurrAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnCurrAdd.TabIndex = 3
        Me.btnCurrAdd.Text = "Hinzufügen"
        '
        'lblEur
        '
        Me.lblEur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEur.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblEur.Location = New System.Drawing.Point(224, 63)
        Me.lblEur.Name = "lblEur"
        Me.lblEur.Size = New System.Drawing.Size(32, 24)
        Me.lblEur.TabIndex = 5
        Me.lblEur.Text = "EUR)"
        '
        'txtCurrFact
        '
        Me.txtCurrFact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrFact.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrFact.Location = New System.Drawing.Point(160, 60)
        Me.txtCurrFact.Name = "txtCurrFact"
        Me.txtCurrFact.Size = New System.Drawing.Size(64, 20)
        Me.txtCurrFact.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(144, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 24)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "(="
        '
        'lblCurrFact
        '
        Me.lblCurrFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrFact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrFact.Location = New System.Drawing.Point(8, 62)
        Me.lblCurrFact.Name = "lblCurrFact"
        Me.lblCurrFact.Size = New System.Drawing.Size(120, 24)
        Me.lblCurrFact.TabIndex = 2
        Me.lblCurrFact.Text = "Umrechnungsfaktor"
        '
        'txtCurrName
        '
        Me.txtCurrName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrName.Location = New System.Drawing.Point(160, 32)
        Me.txtCurrName.Name = "txtCurrName"
        Me.txtCurrName.Size = New System.Drawing.Size(64, 20)
        Me.txtCurrName.TabIndex = 1
        '
        'lblCurrName
        '
        Me.lblCurrName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrName.Location = New System.Drawing.Point(8, 33)
        Me.lblCurrName.Name = "lblCurrName"
        Me.lblCurrName.Size = New System.Drawing.Size(120, 24)
        Me.lblCurrName.TabIndex = 0
        Me.lblCurrName.Text = "Name (Kurzzeichen)"
        '
        'cmbCurrDefCurr
        '
        Me.cmbCurrDefCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrDefCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCurrDefCurr.Location = New System.Drawing.Point(149, 10)
        Me.cmbCurrDefCurr.Name = "cmbCurrDefCurr"
        Me.cmbCurrDefCurr.Size = New System.Drawing.Size(80, 21)
        Me.cmbCurrDefCurr.TabIndex = 0
        '
        'tabRewardPoints
        '
        Me.tabRewardPoints.Controls.Add(Me.grpRewardPoints)
        Me.tabRewardPoints.Controls.Add(Me.dgvRewardPoints)
        Me.tabRewardPoints.Controls.Add(Me.chkKeepRewardPoints)
        Me.tabRewardPoints.Location = New System.Drawing.Point(4, 22)
        Me.tabRewardPoints.Name = "tabRewardPoints"
        Me.tabRewardPoints.Size = New System.Drawing.Size(573, 301)
        Me.tabRewardPoints.TabIndex = 3
        Me.tabRewardPoints.Text = "Punktekonten"
        Me.tabRewardPoints.UseVisualStyleBackColor = True
        '
        'grpRewardPoints
        '
        Me.grpRewardPoints.Controls.Add(Me.btnRewChange)
        Me.grpRewardPoints.Controls.Add(Me.btnRewRemove)
        Me.grpRewardPoints.Controls.Add(Me.btnRewAdd)
        Me.grpRewardPoints.Controls.Add(Me.txtRewNotes)
        Me.grpRewardPoints.Controls.Add(Me.lblRewNotes)
        Me.grpRewardPoints.Controls.Add(Me.txtRewLink)
        Me.grpRewardPoints.Controls.Add(Me.lblRewLink)
        Me.grpRewardPoints.Controls.Add(Me.txtRewName)
        Me.grpRewardPoints.Controls.Add(Me.lblRewName)
        Me.grpRewardPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRewardPoints.ForeColor = System.Drawing.Color.MidnightBlue
        Me.grpRewardPoints.Location = New System.Drawing.Point(8, 38)
        Me.grpRewardPoints.Name = "grpRewardPoints"
        Me.grpRewardPoints.Size = New System.Drawing.Size(250, 244)
        Me.grpRewardPoints.TabIndex = 7
        Me.grpRewardPoints.TabStop = False
        Me.grpRewardPoints.Text = "Punktekonto hinzufügen"
        '
        'btnRewChange
        '
        Me.btnRewChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRewChange.Location = New System.Drawing.Point(56, 207)
        Me.btnRewChange.Name = "btnRewChange"
        Me.btnRewChange.Size = New System.Drawing.Size(88, 24)
        Me.btnRewChange.TabIndex = 13
        Me.btnRewChange.Text = "Ӓndern"
        '
        'btnRewRemove
        '
        Me.btnRewRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRewRemove.Location = New System.Drawing.Point(150, 207)
        Me.btnRewRemove.Name = "btnRewRemove"
        Me.btnRewRemove.Size = New System.Drawing.Size(88, 24)
        Me.btnRewRemove.TabIndex = 15
        Me.btnRewRemove.TabStop = False
        Me.btnRewRemove.Text = "Entfernen"
        '
        'btnRewAdd
        '
        Me.btnRewAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRewAdd.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRewAdd.Location = New System.Drawing.Point(150, 174)
        Me.btnRewAdd.Name = "btnRewAdd"
        Me.btnRewAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnRewAdd.TabIndex = 11
        Me.btnRewAdd.Text = "Hinzufügen"
        '
        'txtRewNotes
        '
        Me.txtRewNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRewNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRewNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRewNotes.Location = New System.Drawing.Point(21, 105)
        Me.txtRewNotes.Multiline = True
        Me.txtRewNotes.Name = "txtRewNotes"
        Me.txtRewNotes.Size = New System.Drawing.Size(217, 63)
        Me.txtRewNotes.TabIndex = 10
        '
        'lblRewNotes
        '
        Me.lblRewNotes.AutoSize = True
        Me.lblRewNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRewNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRewNotes.Location = New System.Drawing.Point(18, 87)
        Me.lblRewNotes.Name = "lblRewNotes"
        Me.lblRewNotes.Size = New System.Drawing.Size(73, 13)
        Me.lblRewNotes.TabIndex = 14
        Me.lblRewNotes.Text = "Bemerkungen"
        '
        'txtRewLink
        '
        Me.txtRewLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRewLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRewLink.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRewLink.Location = New System.Drawing.Point(96, 61)
        Me.txtRewLink.Name = "txtRewLink"
        Me.txtRewLink.Size = New System.Drawing.Size(142, 20)
        Me.txtRewLink.TabIndex = 8
        '
        'lblRewLink
        '
        Me.lblRewLink.AutoSize = True
        Me.lblRewLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRewLink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRewLink.Location = New System.Drawing.Point(18, 63)
        Me.lblRewLink.Name = "lblRewLink"
        Me.lblRewLink.Size = New System.Drawing.Size(50, 13)
        Me.lblRewLink.TabIndex = 12
        Me.lblRewLink.Text = "www-link"
        '
        'txtRewName
        '
        Me.txtRewName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRewName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRewName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRewName.Location = New System.Drawing.Point(96, 28)
        Me.txtRewName.Name = "txtRewName"
        Me.txtRewName.Size = New System.Drawing.Size(142, 20)
        Me.txtRewName.TabIndex = 7
        '
        'lblRewName
        '
        Me.lblRewName.AutoSize = True
        Me.lblRewName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRewName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRewName.Location = New System.Drawing.Point(18, 30)
        Me.lblRewName.Name = "lblRewName"
        Me.lblRewName.Size = New System.Drawing.Size(35, 13)
        Me.lblRewName.TabIndex = 9
        Me.lblRewName.Text = "Name"
        '
        'dgvRewardPoints
        '
        Me.dgvRewardPoints.AllowUserToAddRows = False
        Me.dgvRewardPoints.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvRewardPoints.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRewardPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRewardPoints.Location = New System.Drawing.Point(271, 46)
        Me.dgvRewardPoints.Name = "dgvRewardPoints"
        Me.dgvRewardPoints.ReadOnly = True
        Me.dgvRewardPoints.RowHeadersVisible = False
        Me.dgvRewardPoints.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRewardPoints.Size = New System.Drawing.Size(290, 236)
        Me.dgvRewardPoints.TabIndex = 1
        Me.dgvRewardPoints.TabStop = False
        '
        'chkKeepRewardPoints
        '
        Me.chkKeepRewardPoints.AutoSize = True
        Me.chkKeepRewardPoints.Location = New System.Drawing.Point(15, 13)
        Me.chkKeepRewardPoints.Name = "chkKeepRewardPoints"
        Me.chkKeepRewardPoints.Size = New System.Drawing.Size(148, 17)
        Me.chkKeepRewardPoints.TabIndex = 0
        Me.chkKeepRewardPoints.Text = "Punktekonten anzeigen..."
        Me.chkKeepRewardPoints.UseVisualStyleBackColor = True
        '
        'tabShoppingList
        '
        Me.tabShoppingList.Controls.Add(Me.btnShoppingListItemsRes)
        Me.tabShoppingList.Controls.Add(Me.chkShoppingListItems)
        Me.tabShoppingList.Controls.Add(Me.btnShoppingListSortRes)
        Me.tabShoppingList.Controls.Add(Me.chkShoppingListSort)
        Me.tabShoppingList.Location = New System.Drawing.Point(4, 22)
        Me.tabShoppingList.Name = "tabShoppingList"
        Me.tabShoppingList.Size = New System.Drawing.Size(573, 301)
        Me.tabShoppingList.TabIndex = 4
        Me.tabShoppingList.Text = "Einkaufsliste"
        Me.tabShoppingList.UseVisualStyleBackColor = True
        '
        'btnShoppingListItemsRes
        '
        Me.btnShoppingListItemsRes.Location = New System.Drawing.Point(426, 60)
        Me.btnShoppingListItemsRes.Name = "btnShoppingListItemsRes"
        Me.btnShoppingListItemsRes.Size = New System.Drawing.Size(88, 24)
        Me.btnShoppingListItemsRes.TabIndex = 6
        Me.btnShoppingListItemsRes.Text = "Zurücksetzen"
        Me.btnShoppingListItemsRes.UseVisualStyleBackColor = True
        '
        'chkShoppingListItems
        '
        Me.chkShoppingListItems.AutoSize = True
        Me.chkShoppingListItems.Location = New System.Drawing.Point(15, 64)
        Me.chkShoppingListItems.Name = "chkShoppingListItems"
        Me.chkShoppingListItems.Size = New System.Drawing.Size(326, 17)
        Me.chkShoppingListItems.TabIndex = 5
        Me.chkShoppingListItems.Text = "Artikel der Einkaufsliste speichern und automatisch vorschlagen"
        Me.chkShoppingListItems.UseVisualStyleBackColor = True
        '
        'btnShoppingListSortRes
        '
        Me.btnShoppingListSortRes.Location = New System.Drawing.Point(426, 16)
        Me.btnShoppingListSortRes.Name = "btnShoppingListSortRes"
        Me.btnShoppingListSortRes.Size = New System.Drawing.Size(88, 24)
        Me.btnShoppingListSortRes.TabIndex = 4
        Me.btnShoppingListSortRes.Text = "Zurücksetzen"
        Me.btnShoppingListSortRes.UseVisualStyleBackColor = True
        '
        'chkShoppingListSort
        '
        Me.chkShoppingListSort.AutoSize = True
        Me.chkShoppingListSort.Location = New System.Drawing.Point(15, 20)
        Me.chkShoppingListSort.Name = "chkShoppingListSort"
        Me.chkShoppingListSort.Size = New System.Drawing.Size(272, 17)
        Me.chkShoppingListSort.TabIndex = 1
        Me.chkShoppingListSort.Text = "Reihenfolge der Einkaufsliste automatisch speichern"
        Me.chkShoppingListSort.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(480, 339)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(380, 339)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'imgOptions
        '
        Me.imgOptions.ImageStream = CType(resources.GetObject("imgOptions.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgOptions.TransparentColor = System.Drawing.Color.Transparent
        Me.imgOptions.Images.SetKeyName(0, "")
        Me.imgOptions.Images.SetKeyName(1, "")
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(588, 374)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tabOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.Text = "Optionen"
        Me.tabOptions.ResumeLayout(False)
        Me.tabCategories.ResumeLayout(False)
        Me.grpCateg.ResumeLayout(False)
        Me.grpCateg.PerformLayout()
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabCurr.ResumeLayout(False)
        Me.grpCurr.ResumeLayout(False)
        Me.grpCurr.PerformLayout()
        Me.tabRewardPoints.ResumeLayout(False)
        Me.tabRewardPoints.PerformLayout()
        Me.grpRewardPoints.ResumeLayout(False)
        Me.grpRewardPoints.PerformLayout()
        CType(Me.dgvRewardPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabShoppingList.ResumeLayout(False)
        Me.tabShoppingList.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
