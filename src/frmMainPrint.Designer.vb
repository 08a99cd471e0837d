Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainPrint))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.prdMainPrint = New System.Drawing.Printing.PrintDocument
        Me.pdlMainPrint = New System.Windows.Forms.PrintDialog
        Me.cmbPeriod = New System.Windows.Forms.ComboBox
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.grpTables = New System.Windows.Forms.GroupBox
        Me.chkTabAll = New System.Windows.Forms.CheckBox
        Me.chkTabOverview = New System.Windows.Forms.CheckBox
        Me.grpGraphic = New System.Windows.Forms.GroupBox
        Me.rdbGraphDistrColumn = New System.Windows.Forms.RadioButton
        Me.rdbGraphDistrPie = New System.Windows.Forms.RadioButton
        Me.chkGraphDevelopment = New System.Windows.Forms.CheckBox
        Me.chkGraphDistribution = New System.Windows.Forms.CheckBox
        Me.chkGraphOverview = New System.Windows.Forms.CheckBox
        Me.pnlLogo = New System.Windows.Forms.Panel
        Me.grpTables.SuspendLayout()
        Me.grpGraphic.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(51, 319)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(151, 319)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(88, 24)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Drucken"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'prdMainPrint
        '
        '
        'pdlMainPrint
        '
        Me.pdlMainPrint.UseEXDialog = True
        '
        'cmbPeriod
        '
        Me.cmbPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(100, 24)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(139, 21)
        Me.cmbPeriod.TabIndex = 5
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Location = New System.Drawing.Point(4, 27)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(51, 13)
        Me.lblPeriod.TabIndex = 6
        Me.lblPeriod.Text = "Zeitraum:"
        '
        'grpTables
        '
        Me.grpTables.Controls.Add(Me.chkTabAll)
        Me.grpTables.Controls.Add(Me.chkTabOverview)
        Me.grpTables.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTables.Location = New System.Drawing.Point(7, 62)
        Me.grpTables.Name = "grpTables"
        Me.grpTables.Size = New System.Drawing.Size(146, 87)
        Me.grpTables.TabIndex = 7
        Me.grpTables.TabStop = False
        Me.grpTables.Text = "Tabellen"
        '
        'chkTabAll
        '
        Me.chkTabAll.AutoSize = True
        Me.chkTabAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTabAll.Location = New System.Drawing.Point(18, 51)
        Me.chkTabAll.Name = "chkTabAll"
        Me.chkTabAll.Size = New System.Drawing.Size(113, 17)
        Me.chkTabAll.TabIndex = 1
        Me.chkTabAll.Text = "Gesamtaufstellung"
        Me.chkTabAll.UseVisualStyleBackColor = True
        '
        'chkTabOverview
        '
        Me.chkTabOverview.AutoSize = True
        Me.chkTabOverview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTabOverview.Location = New System.Drawing.Point(18, 28)
        Me.chkTabOverview.Name = "chkTabOverview"
        Me.chkTabOverview.Size = New System.Drawing.Size(115, 17)
        Me.chkTabOverview.TabIndex = 0
        Me.chkTabOverview.Text = "Zusammenfassung"
        Me.chkTabOverview.UseVisualStyleBackColor = True
        '
        'grpGraphic
        '
        Me.grpGraphic.Controls.Add(Me.rdbGraphDistrColumn)
        Me.grpGraphic.Controls.Add(Me.rdbGraphDistrPie)
        Me.grpGraphic.Controls.Add(Me.chkGraphDevelopment)
        Me.grpGraphic.Controls.Add(Me.chkGraphDistribution)
        Me.grpGraphic.Controls.Add(Me.chkGraphOverview)
        Me.grpGraphic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGraphic.Location = New System.Drawing.Point(7, 167)
        Me.grpGraphic.Name = "grpGraphic"
        Me.grpGraphic.Size = New System.Drawing.Size(232, 146)
        Me.grpGraphic.TabIndex = 8
        Me.grpGraphic.TabStop = False
        Me.grpGraphic.Text = "Grafiken"
        '
        'rdbGraphDistrColumn
        '
        Me.rdbGraphDistrColumn.AutoSize = True
        Me.rdbGraphDistrColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbGraphDistrColumn.Location = New System.Drawing.Point(110, 73)
        Me.rdbGraphDistrColumn.Name = "rdbGraphDistrColumn"
        Me.rdbGraphDistrColumn.Size = New System.Drawing.Size(52, 17)
        Me.rdbGraphDistrColumn.TabIndex = 4
        Me.rdbGraphDistrColumn.TabStop = True
        Me.rdbGraphDistrColumn.Text = "Sӓule"
        Me.rdbGraphDistrColumn.UseVisualStyleBackColor = True
        '
        'rdbGraphDistrPie
        '
        Me.rdbGraphDistrPie.AutoSize = True
        Me.rdbGraphDistrPie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbGraphDistrPie.Location = New System.Drawing.Point(44, 73)
        Me.rdbGraphDistrPie.Name = "rdbGraphDistrPie"
        Me.rdbGraphDistrPie.Size = New System.Drawing.Size(50, 17)
        Me.rdbGraphDistrPie.TabIndex = 3
        Me.rdbGraphDistrPie.TabStop = True
        Me.rdbGraphDistrPie.Text = "Torte"
        Me.rdbGraphDistrPie.UseVisualStyleBackColor = True
        '
        'chkGraphDevelopment
        '
        Me.chkGraphDevelopment.AutoSize = True
        Me.chkGraphDevelopment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGraphDevelopment.Location = New System.Drawing.Point(18, 110)
        Me.chkGraphDevelopment.Name = "chkGraphDevelopment"
        Me.chkGraphDevelopment.Size = New System.Drawing.Size(84, 17)
        Me.chkGraphDevelopment.TabIndex = 2
        Me.chkGraphDevelopment.Text = "Entwicklung"
        Me.chkGraphDevelopment.UseVisualStyleBackColor = True
        '
        'chkGraphDistribution
        '
        Me.chkGraphDistribution.AutoSize = True
        Me.chkGraphDistribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGraphDistribution.Location = New System.Drawing.Point(18, 51)
        Me.chkGraphDistribution.Name = "chkGraphDistribution"
        Me.chkGraphDistribution.Size = New System.Drawing.Size(182, 17)
        Me.chkGraphDistribution.TabIndex = 1
        Me.chkGraphDistribution.Text = "Verteilung Einnahmen/Ausgaben"
        Me.chkGraphDistribution.UseVisualStyleBackColor = True
        '
        'chkGraphOverview
        '
        Me.chkGraphOverview.AutoSize = True
        Me.chkGraphOverview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGraphOverview.Location = New System.Drawing.Point(18, 28)
        Me.chkGraphOverview.Name = "chkGraphOverview"
        Me.chkGraphOverview.Size = New System.Drawing.Size(71, 17)
        Me.chkGraphOverview.TabIndex = 0
        Me.chkGraphOverview.Text = "Übersicht"
        Me.chkGraphOverview.UseVisualStyleBackColor = True
        '
        'pnlLogo
        '
        Me.pnlLogo.BackgroundImage = CType(resources.GetObject("pnlLogo.BackgroundImage"), System.Drawing.Image)
        Me.pnlLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlLogo.Location = New System.Drawing.Point(166, 73)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(70, 70)
        Me.pnlLogo.TabIndex = 9
        '
        'frmMainPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(248, 352)
        Me.Controls.Add(Me.pnlLogo)
        Me.Controls.Add(Me.grpGraphic)
        Me.Controls.Add(Me.grpTables)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMainPrint"
        Me.Text = "Drucken..."
        Me.grpTables.ResumeLayout(False)
        Me.grpTables.PerformLayout()
        Me.grpGraphic.ResumeLayout(False)
        Me.grpGraphic.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents prdMainPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents pdlMainPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents cmbPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents grpTables As System.Windows.Forms.GroupBox
    Friend WithEvents grpGraphic As System.Windows.Forms.GroupBox
    Friend WithEvents chkTabAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkTabOverview As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphDevelopment As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphDistribution As System.Windows.Forms.CheckBox
    Friend WithEvents chkGraphOverview As System.Windows.Forms.CheckBox
    Friend WithEvents rdbGraphDistrColumn As System.Windows.Forms.RadioButton
    Friend WithEvents rdbGraphDistrPie As System.Windows.Forms.RadioButton
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
End Class
