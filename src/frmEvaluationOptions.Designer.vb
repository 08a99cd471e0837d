<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvaluationOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvaluationOptions))
        Me.btnAbbrechen = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.tabGrafikOpt = New System.Windows.Forms.TabControl()
        Me.tabGesUebers = New System.Windows.Forms.TabPage()
        Me.chkUebersSchatten = New System.Windows.Forms.CheckBox()
        Me.lblUebersUebersch = New System.Windows.Forms.Label()
        Me.cmdUebersSaeule4 = New System.Windows.Forms.Button()
        Me.lblUebersSaeule4 = New System.Windows.Forms.Label()
        Me.chkUebersWerte = New System.Windows.Forms.CheckBox()
        Me.lblBezUebersSaeulen = New System.Windows.Forms.Label()
        Me.lblUebersAusVar = New System.Windows.Forms.Label()
        Me.lblUebersAusFix = New System.Windows.Forms.Label()
        Me.lblUebersEin = New System.Windows.Forms.Label()
        Me.cmdUebersSaeule3 = New System.Windows.Forms.Button()
        Me.cmdUebersSaeule2 = New System.Windows.Forms.Button()
        Me.cmdUebersSaeule1 = New System.Windows.Forms.Button()
        Me.lblUebersSaeule3 = New System.Windows.Forms.Label()
        Me.lblUebersSaeule2 = New System.Windows.Forms.Label()
        Me.lblUebersSaeule1 = New System.Windows.Forms.Label()
        Me.cmdUebersHintergrund = New System.Windows.Forms.Button()
        Me.lblUebersHintergrund = New System.Windows.Forms.Label()
        Me.lblBezUebersHintergr = New System.Windows.Forms.Label()
        Me.tabAusgaben = New System.Windows.Forms.TabPage()
        Me.cmdAusgFarbenMon = New System.Windows.Forms.Button()
        Me.lblBezAusgFarbenMon = New System.Windows.Forms.Label()
        Me.cmdAusgHintergr = New System.Windows.Forms.Button()
        Me.lblAusgHintergr = New System.Windows.Forms.Label()
        Me.lblBezAusgHintergr = New System.Windows.Forms.Label()
        Me.grpAusgDiagrTyp = New System.Windows.Forms.GroupBox()
        Me.chkAusgSchatten = New System.Windows.Forms.CheckBox()
        Me.chkAusgWerte = New System.Windows.Forms.CheckBox()
        Me.rdbAusgSaeule = New System.Windows.Forms.RadioButton()
        Me.rdbAusgTorte = New System.Windows.Forms.RadioButton()
        Me.tabEntwicklung = New System.Windows.Forms.TabPage()
        Me.chkShowGrid = New System.Windows.Forms.CheckBox()
        Me.cmdEntwVerl = New System.Windows.Forms.Button()
        Me.lblBezEntwVerl = New System.Windows.Forms.Label()
        Me.cmdEntwHintergr = New System.Windows.Forms.Button()
        Me.lblEntwHintergr = New System.Windows.Forms.Label()
        Me.lblBezEntwHintergr = New System.Windows.Forms.Label()
        Me.cdlGraphicOptions = New System.Windows.Forms.ColorDialog()
        Me.tabGrafikOpt.SuspendLayout()
        Me.tabGesUebers.SuspendLayout()
        Me.tabAusgaben.SuspendLayout()
        Me.grpAusgDiagrTyp.SuspendLayout()
        Me.tabEntwicklung.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Location = New System.Drawing.Point(149, 269)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(88, 24)
        Me.btnAbbrechen.TabIndex = 4
        Me.btnAbbrechen.Text = "Abbrechen"
        Me.btnAbbrechen.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(243, 269)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'tabGrafikOpt
        '
        Me.tabGrafikOpt.Controls.Add(Me.tabGesUebers)
        Me.tabGrafikOpt.Controls.Add(Me.tabAusgaben)
        Me.tabGrafikOpt.Controls.Add(Me.tabEntwicklung)
        Me.tabGrafikOpt.Location = New System.Drawing.Point(3, 4)
        Me.tabGrafikOpt.Name = "tabGrafikOpt"
        Me.tabGrafikOpt.SelectedIndex = 0
        Me.tabGrafikOpt.Size = New System.Drawing.Size(328, 248)
        Me.tabGrafikOpt.TabIndex = 17
        '
        'tabGesUebers
        '
        Me.tabGesUebers.Controls.Add(Me.chkUebersSchatten)
        Me.tabGesUebers.Controls.Add(Me.lblUebersUebersch)
        Me.tabGesUebers.Controls.Add(Me.cmdUebersSaeule4)
        Me.tabGesUebers.Controls.Add(Me.lblUebersSaeule4)
        Me.tabGesUebers.Controls.Add(Me.chkUebersWerte)
        Me.tabGesUebers.Controls.Add(Me.lblBezUebersSaeulen)
        Me.tabGesUebers.Controls.Add(Me.lblUebersAusVar)
        Me.tabGesUebers.Controls.Add(Me.lblUebersAusFix)
        Me.tabGesUebers.Controls.Add(Me.lblUebersEin)
        Me.tabGesUebers.Controls.Add(Me.cmdUebersSaeule3)
        Me.tabGesUebers.Controls.Add(Me.cmdUebersSaeule2)
        Me.tabGesUebers.Controls.Add(Me.cmdUebersSaeule1)
        Me.tabGesUebers.Controls.Add(Me.lblUebersSaeule3)
        Me.tabGesUebers.Controls.Add(Me.lblUebersSaeule2)
        Me.tabGesUebers.Controls.Add(Me.lblUebersSaeule1)
        Me.tabGesUebers.Controls.Add(Me.cmdUebersHintergrund)
        Me.tabGesUebers.Controls.Add(Me.lblUebersHintergrund)
        Me.tabGesUebers.Controls.Add(Me.lblBezUebersHintergr)
        Me.tabGesUebers.Location = New System.Drawing.Point(4, 22)
        Me.tabGesUebers.Name = "tabGesUebers"
        Me.tabGesUebers.Size = New System.Drawing.Size(320, 222)
        Me.tabGesUebers.TabIndex = 1
        Me.tabGesUebers.Text = "Übersichten"
        Me.tabGesUebers.UseVisualStyleBackColor = True
        '
        'chkUebersSchatten
        '
        Me.chkUebersSchatten.AutoSize = True
        Me.chkUebersSchatten.Location = New System.Drawing.Point(130, 187)
        Me.chkUebersSchatten.Name = "chkUebersSchatten"
        Me.chkUebersSchatten.Size = New System.Drawing.Size(69, 17)
        Me.chkUebersSchatten.TabIndex = 32
        Me.chkUebersSchatten.Text = "Schatten"
        Me.chkUebersSchatten.UseVisualStyleBackColor = True
        '
        'lblUebersUebersch
        '
        Me.lblUebersUebersch.Location = New System.Drawing.Point(200, 153)
        Me.lblUebersUebersch.Name = "lblUebersUebersch"
        Me.lblUebersUebersch.Size = New System.Drawing.Size(112, 16)
        Me.lblUebersUebersch.TabIndex = 31
        Me.lblUebersUebersch.Text = "(Übersch. /Fehlbetr.)"
        '
        'cmdUebersSaeule4
        '
        Me.cmdUebersSaeule4.Location = New System.Drawing.Point(160, 149)
        Me.cmdUebersSaeule4.Name = "cmdUebersSaeule4"
        Me.cmdUebersSaeule4.Size = New System.Drawing.Size(28, 20)
        Me.cmdUebersSaeule4.TabIndex = 7
        Me.cmdUebersSaeule4.Text = "..."
        '
        'lblUebersSaeule4
        '
        Me.lblUebersSaeule4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUebersSaeule4.Location = New System.Drawing.Point(112, 152)
        Me.lblUebersSaeule4.Name = "lblUebersSaeule4"
        Me.lblUebersSaeule4.Size = New System.Drawing.Size(32, 16)
        Me.lblUebersSaeule4.TabIndex = 29
        '
        'chkUebersWerte
        '
        Me.chkUebersWerte.Location = New System.Drawing.Point(8, 184)
        Me.chkUebersWerte.Name = "chkUebersWerte"
        Me.chkUebersWerte.Size = New System.Drawing.Size(224, 22)
        Me.chkUebersWerte.TabIndex = 8
        Me.chkUebersWerte.Text = "Werte anzeigen"
        '
        'lblBezUebersSaeulen
        '
        Me.lblBezUebersSaeulen.Location = New System.Drawing.Point(8, 57)
        Me.lblBezUebersSaeulen.Name = "lblBezUebersSaeulen"
        Me.lblBezUebersSaeulen.Size = New System.Drawing.Size(80, 47)
        Me.lblBezUebersSaeulen.TabIndex = 27
        Me.lblBezUebersSaeulen.Text = "Säulenfarben"
        '
        'lblUebersAusVar
        '
        Me.lblUebersAusVar.Location = New System.Drawing.Point(200, 121)
        Me.lblUebersAusVar.Name = "lblUebersAusVar"
        Me.lblUebersAusVar.Size = New System.Drawing.Size(88, 16)
        Me.lblUebersAusVar.TabIndex = 26
        Me.lblUebersAusVar.Text = "(var. Ausgaben)"
        '
        'lblUebersAusFix
        '
        Me.lblUebersAusFix.Location = New System.Drawing.Point(200, 89)
        Me.lblUebersAusFix.Name = "lblUebersAusFix"
        Me.lblUebersAusFix.Size = New System.Drawing.Size(88, 16)
        Me.lblUebersAusFix.TabIndex = 25
        Me.lblUebersAusFix.Text = "(fixe Ausgaben)"
        '
        'lblUebersEin
        '
        Me.lblUebersEin.Location = New System.Drawing.Point(200, 57)
        Me.lblUebersEin.Name = "lblUebersEin"
        Me.lblUebersEin.Size = New System.Drawing.Size(80, 16)
        Me.lblUebersEin.TabIndex = 24
        Me.lblUebersEin.Text = "(Einnahmen)"
        '
        'cmdUebersSaeule3
        '
        Me.cmdUebersSaeule3.Location = New System.Drawing.Point(160, 117)
        Me.cmdUebersSaeule3.Name = "cmdUebersSaeule3"
        Me.cmdUebersSaeule3.Size = New System.Drawing.Size(28, 20)
        Me.cmdUebersSaeule3.TabIndex = 6
        Me.cmdUebersSaeule3.Text = "..."
        '
        'cmdUebersSaeule2
        '
        Me.cmdUebersSaeule2.Location = New System.Drawing.Point(160, 85)
        Me.cmdUebersSaeule2.Name = "cmdUebersSaeule2"
        Me.cmdUebersSaeule2.Size = New System.Drawing.Size(28, 20)
        Me.cmdUebersSaeule2.TabIndex = 5
        Me.cmdUebersSaeule2.Text = "..."
        '
        'cmdUebersSaeule1
        '
        Me.cmdUebersSaeule1.Location = New System.Drawing.Point(160, 53)
        Me.cmdUebersSaeule1.Name = "cmdUebersSaeule1"
        Me.cmdUebersSaeule1.Size = New System.Drawing.Size(28, 20)
        Me.cmdUebersSaeule1.TabIndex = 4
        Me.cmdUebersSaeule1.Text = "..."
        '
        'lblUebersSaeule3
        '
        Me.lblUebersSaeule3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUebersSaeule3.Location = New System.Drawing.Point(112, 120)
        Me.lblUebersSaeule3.Name = "lblUebersSaeule3"
        Me.lblUebersSaeule3.Size = New System.Drawing.Size(32, 16)
        Me.lblUebersSaeule3.TabIndex = 20
        '
        'lblUebersSaeule2
        '
        Me.lblUebersSaeule2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUebersSaeule2.Location = New System.Drawing.Point(112, 88)
        Me.lblUebersSaeule2.Name = "lblUebersSaeule2"
        Me.lblUebersSaeule2.Size = New System.Drawing.Size(32, 16)
        Me.lblUebersSaeule2.TabIndex = 19
        '
        'lblUebersSaeule1
        '
        Me.lblUebersSaeule1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUebersSaeule1.Location = New System.Drawing.Point(112, 56)
        Me.lblUebersSaeule1.Name = "lblUebersSaeule1"
        Me.lblUebersSaeule1.Size = New System.Drawing.Size(32, 16)
        Me.lblUebersSaeule1.TabIndex = 18
        '
        'cmdUebersHintergrund
        '
        Me.cmdUebersHintergrund.Location = New System.Drawing.Point(160, 13)
        Me.cmdUebersHintergrund.Name = "cmdUebersHintergrund"
        Me.cmdUebersHintergrund.Size = New System.Drawing.Size(28, 20)
        Me.cmdUebersHintergrund.TabIndex = 3
        Me.cmdUebersHintergrund.Text = "..."
        '
        'lblUebersHintergrund
        '
        Me.lblUebersHintergrund.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUebersHintergrund.Location = New System.Drawing.Point(112, 16)
        Me.lblUebersHintergrund.Name = "lblUebersHintergrund"
        Me.lblUebersHintergrund.Size = New System.Drawing.Size(32, 16)
        Me.lblUebersHintergrund.TabIndex = 16
        '
        'lblBezUebersHintergr
        '
        Me.lblBezUebersHintergr.Location = New System.Drawing.Point(8, 17)
        Me.lblBezUebersHintergr.Name = "lblBezUebersHintergr"
        Me.lblBezUebersHintergr.Size = New System.Drawing.Size(96, 16)
        Me.lblBezUebersHintergr.TabIndex = 1
        Me.lblBezUebersHintergr.Text = "Hintergrundfarbe"
        '
        'tabAusgaben
        '
        Me.tabAusgaben.Controls.Add(Me.cmdAusgFarbenMon)
        Me.tabAusgaben.Controls.Add(Me.lblBezAusgFarbenMon)
        Me.tabAusgaben.Controls.Add(Me.cmdAusgHintergr)
        Me.tabAusgaben.Controls.Add(Me.lblAusgHintergr)
        Me.tabAusgaben.Controls.Add(Me.lblBezAusgHintergr)
        Me.tabAusgaben.Controls.Add(Me.grpAusgDiagrTyp)
        Me.tabAusgaben.Location = New System.Drawing.Point(4, 22)
        Me.tabAusgaben.Name = "tabAusgaben"
        Me.tabAusgaben.Size = New System.Drawing.Size(320, 222)
        Me.tabAusgaben.TabIndex = 2
        Me.tabAusgaben.Text = "Einnahmen/Ausgaben"
        Me.tabAusgaben.UseVisualStyleBackColor = True
        '
        'cmdAusgFarbenMon
        '
        Me.cmdAusgFarbenMon.Location = New System.Drawing.Point(256, 168)
        Me.cmdAusgFarbenMon.Name = "cmdAusgFarbenMon"
        Me.cmdAusgFarbenMon.Size = New System.Drawing.Size(28, 20)
        Me.cmdAusgFarbenMon.TabIndex = 4
        Me.cmdAusgFarbenMon.Text = "..."
        '
        'lblBezAusgFarbenMon
        '
        Me.lblBezAusgFarbenMon.Location = New System.Drawing.Point(16, 172)
        Me.lblBezAusgFarbenMon.Name = "lblBezAusgFarbenMon"
        Me.lblBezAusgFarbenMon.Size = New System.Drawing.Size(176, 16)
        Me.lblBezAusgFarbenMon.TabIndex = 18
        Me.lblBezAusgFarbenMon.Text = "Farben für monatl. Übersicht"
        '
        'cmdAusgHintergr
        '
        Me.cmdAusgHintergr.Location = New System.Drawing.Point(256, 139)
        Me.cmdAusgHintergr.Name = "cmdAusgHintergr"
        Me.cmdAusgHintergr.Size = New System.Drawing.Size(28, 20)
        Me.cmdAusgHintergr.TabIndex = 3
        Me.cmdAusgHintergr.Text = "..."
        '
        'lblAusgHintergr
        '
        Me.lblAusgHintergr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAusgHintergr.Location = New System.Drawing.Point(198, 142)
        Me.lblAusgHintergr.Name = "lblAusgHintergr"
        Me.lblAusgHintergr.Size = New System.Drawing.Size(32, 16)
        Me.lblAusgHintergr.TabIndex = 17
        '
        'lblBezAusgHintergr
        '
        Me.lblBezAusgHintergr.Location = New System.Drawing.Point(16, 140)
        Me.lblBezAusgHintergr.Name = "lblBezAusgHintergr"
        Me.lblBezAusgHintergr.Size = New System.Drawing.Size(96, 16)
        Me.lblBezAusgHintergr.TabIndex = 1
        Me.lblBezAusgHintergr.Text = "Hintergrundfarbe"
        '
        'grpAusgDiagrTyp
        '
        Me.grpAusgDiagrTyp.Controls.Add(Me.chkAusgSchatten)
        Me.grpAusgDiagrTyp.Controls.Add(Me.chkAusgWerte)
        Me.grpAusgDiagrTyp.Controls.Add(Me.rdbAusgSaeule)
        Me.grpAusgDiagrTyp.Controls.Add(Me.rdbAusgTorte)
        Me.grpAusgDiagrTyp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpAusgDiagrTyp.Location = New System.Drawing.Point(8, 16)
        Me.grpAusgDiagrTyp.Name = "grpAusgDiagrTyp"
        Me.grpAusgDiagrTyp.Size = New System.Drawing.Size(296, 112)
        Me.grpAusgDiagrTyp.TabIndex = 0
        Me.grpAusgDiagrTyp.TabStop = False
        Me.grpAusgDiagrTyp.Text = "Diagrammtyp"
        '
        'chkAusgSchatten
        '
        Me.chkAusgSchatten.AutoSize = True
        Me.chkAusgSchatten.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAusgSchatten.Location = New System.Drawing.Point(190, 83)
        Me.chkAusgSchatten.Name = "chkAusgSchatten"
        Me.chkAusgSchatten.Size = New System.Drawing.Size(69, 17)
        Me.chkAusgSchatten.TabIndex = 20
        Me.chkAusgSchatten.Text = "Schatten"
        Me.chkAusgSchatten.UseVisualStyleBackColor = True
        '
        'chkAusgWerte
        '
        Me.chkAusgWerte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAusgWerte.Location = New System.Drawing.Point(16, 78)
        Me.chkAusgWerte.Name = "chkAusgWerte"
        Me.chkAusgWerte.Size = New System.Drawing.Size(176, 26)
        Me.chkAusgWerte.TabIndex = 19
        Me.chkAusgWerte.Text = "Werte anzeigen"
        '
        'rdbAusgSaeule
        '
        Me.rdbAusgSaeule.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusgSaeule.Location = New System.Drawing.Point(16, 48)
        Me.rdbAusgSaeule.Name = "rdbAusgSaeule"
        Me.rdbAusgSaeule.Size = New System.Drawing.Size(160, 24)
        Me.rdbAusgSaeule.TabIndex = 2
        Me.rdbAusgSaeule.Text = "Säulendiagramm"
        '
        'rdbAusgTorte
        '
        Me.rdbAusgTorte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbAusgTorte.Location = New System.Drawing.Point(16, 24)
        Me.rdbAusgTorte.Name = "rdbAusgTorte"
        Me.rdbAusgTorte.Size = New System.Drawing.Size(160, 16)
        Me.rdbAusgTorte.TabIndex = 1
        Me.rdbAusgTorte.Text = "Tortendiagramm"
        '
        'tabEntwicklung
        '
        Me.tabEntwicklung.Controls.Add(Me.chkShowGrid)
        Me.tabEntwicklung.Controls.Add(Me.cmdEntwVerl)
        Me.tabEntwicklung.Controls.Add(Me.lblBezEntwVerl)
        Me.tabEntwicklung.Controls.Add(Me.cmdEntwHintergr)
        Me.tabEntwicklung.Controls.Add(Me.lblEntwHintergr)
        Me.tabEntwicklung.Controls.Add(Me.lblBezEntwHintergr)
        Me.tabEntwicklung.Location = New System.Drawing.Point(4, 22)
        Me.tabEntwicklung.Name = "tabEntwicklung"
        Me.tabEntwicklung.Size = New System.Drawing.Size(320, 222)
        Me.tabEntwicklung.TabIndex = 3
        Me.tabEntwicklung.Text = "Entwicklung"
        Me.tabEntwicklung.UseVisualStyleBackColor = True
        '
        'chkShowGrid
        '
        Me.chkShowGrid.AutoSize = True
        Me.chkShowGrid.Location = New System.Drawing.Point(11, 94)
        Me.chkShowGrid.Name = "chkShowGrid"
        Me.chkShowGrid.Size = New System.Drawing.Size(141, 17)
        Me.chkShowGrid.TabIndex = 4
        Me.chkShowGrid.Text = "Gitternetzlinien anzeigen"
        Me.chkShowGrid.UseVisualStyleBackColor = True
        '
        'cmdEntwVerl
        '
        Me.cmdEntwVerl.Location = New System.Drawing.Point(160, 56)
        Me.cmdEntwVerl.Name = "cmdEntwVerl"
        Me.cmdEntwVerl.Size = New System.Drawing.Size(28, 20)
        Me.cmdEntwVerl.TabIndex = 1
        Me.cmdEntwVerl.Text = "..."
        '
        'lblBezEntwVerl
        '
        Me.lblBezEntwVerl.Location = New System.Drawing.Point(8, 60)
        Me.lblBezEntwVerl.Name = "lblBezEntwVerl"
        Me.lblBezEntwVerl.Size = New System.Drawing.Size(96, 16)
        Me.lblBezEntwVerl.TabIndex = 3
        Me.lblBezEntwVerl.Text = "Verlaufsfarben"
        '
        'cmdEntwHintergr
        '
        Me.cmdEntwHintergr.Location = New System.Drawing.Point(160, 13)
        Me.cmdEntwHintergr.Name = "cmdEntwHintergr"
        Me.cmdEntwHintergr.Size = New System.Drawing.Size(28, 20)
        Me.cmdEntwHintergr.TabIndex = 0
        Me.cmdEntwHintergr.Text = "..."
        '
        'lblEntwHintergr
        '
        Me.lblEntwHintergr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEntwHintergr.Location = New System.Drawing.Point(112, 16)
        Me.lblEntwHintergr.Name = "lblEntwHintergr"
        Me.lblEntwHintergr.Size = New System.Drawing.Size(32, 16)
        Me.lblEntwHintergr.TabIndex = 1
        '
        'lblBezEntwHintergr
        '
        Me.lblBezEntwHintergr.Location = New System.Drawing.Point(8, 17)
        Me.lblBezEntwHintergr.Name = "lblBezEntwHintergr"
        Me.lblBezEntwHintergr.Size = New System.Drawing.Size(96, 16)
        Me.lblBezEntwHintergr.TabIndex = 0
        Me.lblBezEntwHintergr.Text = "Hintergrundfarbe"
        '
        'frmEvaluationOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 300)
        Me.Controls.Add(Me.tabGrafikOpt)
        Me.Controls.Add(Me.btnAbbrechen)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEvaluationOptions"
        Me.Text = "Optionen"
        Me.tabGrafikOpt.ResumeLayout(False)
        Me.tabGesUebers.ResumeLayout(False)
        Me.tabGesUebers.PerformLayout()
        Me.tabAusgaben.ResumeLayout(False)
        Me.grpAusgDiagrTyp.ResumeLayout(False)
        Me.grpAusgDiagrTyp.PerformLayout()
        Me.tabEntwicklung.ResumeLayout(False)
        Me.tabEntwicklung.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents tabGrafikOpt As System.Windows.Forms.TabControl
    Friend WithEvents tabGesUebers As System.Windows.Forms.TabPage
    Friend WithEvents lblUebersUebersch As System.Windows.Forms.Label
    Friend WithEvents cmdUebersSaeule4 As System.Windows.Forms.Button
    Friend WithEvents lblUebersSaeule4 As System.Windows.Forms.Label
    Friend WithEvents chkUebersWerte As System.Windows.Forms.CheckBox
    Friend WithEvents lblBezUebersSaeulen As System.Windows.Forms.Label
    Friend WithEvents lblUebersAusVar As System.Windows.Forms.Label
    Friend WithEvents lblUebersAusFix As System.Windows.Forms.Label
    Friend WithEvents lblUebersEin As System.Windows.Forms.Label
    Friend WithEvents cmdUebersSaeule3 As System.Windows.Forms.Button
    Friend WithEvents cmdUebersSaeule2 As System.Windows.Forms.Button
    Friend WithEvents cmdUebersSaeule1 As System.Windows.Forms.Button
    Friend WithEvents lblUebersSaeule3 As System.Windows.Forms.Label
    Friend WithEvents lblUebersSaeule2 As System.Windows.Forms.Label
    Friend WithEvents lblUebersSaeule1 As System.Windows.Forms.Label
    Friend WithEvents cmdUebersHintergrund As System.Windows.Forms.Button
    Friend WithEvents lblUebersHintergrund As System.Windows.Forms.Label
    Friend WithEvents lblBezUebersHintergr As System.Windows.Forms.Label
    Friend WithEvents tabAusgaben As System.Windows.Forms.TabPage
    Friend WithEvents cmdAusgFarbenMon As System.Windows.Forms.Button
    Friend WithEvents lblBezAusgFarbenMon As System.Windows.Forms.Label
    Friend WithEvents cmdAusgHintergr As System.Windows.Forms.Button
    Friend WithEvents lblAusgHintergr As System.Windows.Forms.Label
    Friend WithEvents lblBezAusgHintergr As System.Windows.Forms.Label
    Friend WithEvents grpAusgDiagrTyp As System.Windows.Forms.GroupBox
    Friend WithEvents chkAusgWerte As System.Windows.Forms.CheckBox
    Friend WithEvents rdbAusgSaeule As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAusgTorte As System.Windows.Forms.RadioButton
    Friend WithEvents tabEntwicklung As System.Windows.Forms.TabPage
    Friend WithEvents cmdEntwVerl As System.Windows.Forms.Button
    Friend WithEvents lblBezEntwVerl As System.Windows.Forms.Label
    Friend WithEvents cmdEntwHintergr As System.Windows.Forms.Button
    Friend WithEvents lblEntwHintergr As System.Windows.Forms.Label
    Friend WithEvents lblBezEntwHintergr As System.Windows.Forms.Label
    Friend WithEvents cdlGraphicOptions As System.Windows.Forms.ColorDialog
    Friend WithEvents chkUebersSchatten As System.Windows.Forms.CheckBox
    Friend WithEvents chkAusgSchatten As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowGrid As System.Windows.Forms.CheckBox
End Class
