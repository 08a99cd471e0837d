<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShoppingList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShoppingList))
        Me.cmdLoeschen = New System.Windows.Forms.Button()
        Me.grpEintrag = New System.Windows.Forms.GroupBox()
        Me.pnlHilfe = New System.Windows.Forms.Panel()
        Me.lblBemerkung = New System.Windows.Forms.Label()
        Me.txtBemerkung = New System.Windows.Forms.TextBox()
        Me.cmdHinzufuegen = New System.Windows.Forms.Button()
        Me.txtNeuerEintr = New System.Windows.Forms.TextBox()
        Me.cmdRunter = New System.Windows.Forms.Button()
        Me.cmdRauf = New System.Windows.Forms.Button()
        Me.cmdDrucken = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.grdEinkListe = New System.Windows.Forms.DataGridView()
        Me.ttpHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.prtDocEinkListe = New System.Drawing.Printing.PrintDocument()
        Me.dlgPrintEinkListe = New System.Windows.Forms.PrintDialog()
        Me.grpEintrag.SuspendLayout()
        CType(Me.grdEinkListe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdLoeschen
        '
        Me.cmdLoeschen.BackgroundImage = CType(resources.GetObject("cmdLoeschen.BackgroundImage"), System.Drawing.Image)
        Me.cmdLoeschen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoeschen.Location = New System.Drawing.Point(300, 234)
        Me.cmdLoeschen.Name = "cmdLoeschen"
        Me.cmdLoeschen.Size = New System.Drawing.Size(35, 35)
        Me.cmdLoeschen.TabIndex = 15
        Me.cmdLoeschen.TabStop = False
        Me.cmdLoeschen.UseVisualStyleBackColor = True
        '
        'grpEintrag
        '
        Me.grpEintrag.Controls.Add(Me.pnlHilfe)
        Me.grpEintrag.Controls.Add(Me.lblBemerkung)
        Me.grpEintrag.Controls.Add(Me.txtBemerkung)
        Me.grpEintrag.Controls.Add(Me.cmdHinzufuegen)
        Me.grpEintrag.Controls.Add(Me.txtNeuerEintr)
        Me.grpEintrag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEintrag.Location = New System.Drawing.Point(12, 280)
        Me.grpEintrag.Name = "grpEintrag"
        Me.grpEintrag.Size = New System.Drawing.Size(323, 87)
        Me.grpEintrag.TabIndex = 18
        Me.grpEintrag.TabStop = False
        Me.grpEintrag.Text = "Neuer Eintrag:"
        '
        'pnlHilfe
        '
        Me.pnlHilfe.BackgroundImage = CType(resources.GetObject("pnlHilfe.BackgroundImage"), System.Drawing.Image)
        Me.pnlHilfe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHilfe.Location = New System.Drawing.Point(280, 46)
        Me.pnlHilfe.Name = "pnlHilfe"
        Me.pnlHilfe.Size = New System.Drawing.Size(35, 35)
        Me.pnlHilfe.TabIndex = 12
        '
        'lblBemerkung
        '
        Me.lblBemerkung.AutoSize = True
        Me.lblBemerkung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBemerkung.Location = New System.Drawing.Point(6, 54)
        Me.lblBemerkung.Name = "lblBemerkung"
        Me.lblBemerkung.Size = New System.Drawing.Size(108, 13)
        Me.lblBemerkung.TabIndex = 11
        Me.lblBemerkung.Text = "Bemerkung / Menge:"
        '
        'txtBemerkung
        '
        Me.txtBemerkung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBemerkung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBemerkung.Location = New System.Drawing.Point(143, 51)
        Me.txtBemerkung.Name = "txtBemerkung"
        Me.txtBemerkung.Size = New System.Drawing.Size(78, 20)
        Me.txtBemerkung.TabIndex = 1
        '
        'cmdHinzufuegen
        '
        Me.cmdHinzufuegen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHinzufuegen.Location = New System.Drawing.Point(227, 17)
        Me.cmdHinzufuegen.Name = "cmdHinzufuegen"
        Me.cmdHinzufuegen.Size = New System.Drawing.Size(88, 24)
        Me.cmdHinzufuegen.TabIndex = 2
        Me.cmdHinzufuegen.Text = "Hinzufügen"
        Me.cmdHinzufuegen.UseVisualStyleBackColor = True
        '
        'txtNeuerEintr
        '
        Me.txtNeuerEintr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNeuerEintr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNeuerEintr.Location = New System.Drawing.Point(9, 19)
        Me.txtNeuerEintr.Name = "txtNeuerEintr"
        Me.txtNeuerEintr.Size = New System.Drawing.Size(212, 20)
        Me.txtNeuerEintr.TabIndex = 0
        '
        'cmdRunter
        '
        Me.cmdRunter.Image = CType(resources.GetObject("cmdRunter.Image"), System.Drawing.Image)
        Me.cmdRunter.Location = New System.Drawing.Point(60, 234)
        Me.cmdRunter.Name = "cmdRunter"
        Me.cmdRunter.Size = New System.Drawing.Size(40, 29)
        Me.cmdRunter.TabIndex = 17
        Me.cmdRunter.TabStop = False
        Me.cmdRunter.UseVisualStyleBackColor = True
        '
        'cmdRauf
        '
        Me.cmdRauf.Image = CType(resources.GetObject("cmdRauf.Image"), System.Drawing.Image)
        Me.cmdRauf.Location = New System.Drawing.Point(12, 234)
        Me.cmdRauf.Name = "cmdRauf"
        Me.cmdRauf.Size = New System.Drawing.Size(40, 29)
        Me.cmdRauf.TabIndex = 16
        Me.cmdRauf.TabStop = False
        Me.cmdRauf.UseVisualStyleBackColor = True
        '
        'cmdDrucken
        '
        Me.cmdDrucken.BackgroundImage = CType(resources.GetObject("cmdDrucken.BackgroundImage"), System.Drawing.Image)
        Me.cmdDrucken.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDrucken.Location = New System.Drawing.Point(12, 371)
        Me.cmdDrucken.Name = "cmdDrucken"
        Me.cmdDrucken.Size = New System.Drawing.Size(50, 50)
        Me.cmdDrucken.TabIndex = 13
        Me.cmdDrucken.TabStop = False
        Me.cmdDrucken.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(247, 397)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'grdEinkListe
        '
        Me.grdEinkListe.AllowUserToAddRows = False
        Me.grdEinkListe.AllowUserToDeleteRows = False
        Me.grdEinkListe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEinkListe.Location = New System.Drawing.Point(12, 12)
        Me.grdEinkListe.Name = "grdEinkListe"
        Me.grdEinkListe.ReadOnly = True
        Me.grdEinkListe.RowHeadersVisible = False
        Me.grdEinkListe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEinkListe.Size = New System.Drawing.Size(323, 216)
        Me.grdEinkListe.TabIndex = 12
        Me.grdEinkListe.TabStop = False
        '
        'ttpHelp
        '
        Me.ttpHelp.IsBalloon = True
        '
        'prtDocEinkListe
        '
        '
        'dlgPrintEinkListe
        '
        Me.dlgPrintEinkListe.UseEXDialog = True
        '
        'frmShoppingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 431)
        Me.Controls.Add(Me.cmdLoeschen)
        Me.Controls.Add(Me.grpEintrag)
        Me.Controls.Add(Me.cmdRunter)
        Me.Controls.Add(Me.cmdRauf)
        Me.Controls.Add(Me.cmdDrucken)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.grdEinkListe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmShoppingList"
        Me.Text = "Einkaufsliste"
        Me.grpEintrag.ResumeLayout(False)
        Me.grpEintrag.PerformLayout()
        CType(Me.grdEinkListe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdLoeschen As System.Windows.Forms.Button
    Friend WithEvents grpEintrag As System.Windows.Forms.GroupBox
    Friend WithEvents pnlHilfe As System.Windows.Forms.Panel
    Friend WithEvents lblBemerkung As System.Windows.Forms.Label
    Friend WithEvents txtBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents cmdHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents txtNeuerEintr As System.Windows.Forms.TextBox
    Friend WithEvents cmdRunter As System.Windows.Forms.Button
    Friend WithEvents cmdRauf As System.Windows.Forms.Button
    Friend WithEvents cmdDrucken As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents grdEinkListe As System.Windows.Forms.DataGridView
    Friend WithEvents ttpHelp As System.Windows.Forms.ToolTip
    Friend WithEvents prtDocEinkListe As System.Drawing.Printing.PrintDocument
    Friend WithEvents dlgPrintEinkListe As System.Windows.Forms.PrintDialog
End Class
