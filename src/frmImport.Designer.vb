'frmImport.Designer.vb - Designer Code für Import Form

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.pnlHilfe = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.rdbOldRel = New System.Windows.Forms.RadioButton()
        Me.rdbCSV = New System.Windows.Forms.RadioButton()
        Me.cmbCSV = New System.Windows.Forms.ComboBox()
        Me.fbdImport = New System.Windows.Forms.FolderBrowserDialog()
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'pnlHilfe
        '
        Me.pnlHilfe.BackgroundImage = CType(resources.GetObject("pnlHilfe.BackgroundImage"), System.Drawing.Image)
        Me.pnlHilfe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHilfe.Location = New System.Drawing.Point(10, 116)
        Me.pnlHilfe.Name = "pnlHilfe"
        Me.pnlHilfe.Size = New System.Drawing.Size(35, 35)
        Me.pnlHilfe.TabIndex = 16
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(89, 127)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(185, 127)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Weiter"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'rdbOldRel
        '
        Me.rdbOldRel.AutoSize = True
        Me.rdbOldRel.Location = New System.Drawing.Point(12, 80)
        Me.rdbOldRel.Name = "rdbOldRel"
        Me.rdbOldRel.Size = New System.Drawing.Size(242, 17)
        Me.rdbOldRel.TabIndex = 0
        Me.rdbOldRel.TabStop = True
        Me.rdbOldRel.Text = "Daten aus ӓlteren Haushaltsbuch Versionen..."
        Me.rdbOldRel.UseVisualStyleBackColor = True
        '
        'rdbCSV
        '
        Me.rdbCSV.AutoSize = True
        Me.rdbCSV.Location = New System.Drawing.Point(12, 12)
        Me.rdbCSV.Name = "rdbCSV"
        Me.rdbCSV.Size = New System.Drawing.Size(142, 17)
        Me.rdbCSV.TabIndex = 1
        Me.rdbCSV.TabStop = True
        Me.rdbCSV.Text = "Daten im *.CSV Format..."
        Me.rdbCSV.UseVisualStyleBackColor = True
        '
        'cmbCSV
        '
        Me.cmbCSV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCSV.FormattingEnabled = True
        Me.cmbCSV.Location = New System.Drawing.Point(30, 37)
        Me.cmbCSV.Name = "cmbCSV"
        Me.cmbCSV.Size = New System.Drawing.Size(142, 21)
        Me.cmbCSV.TabIndex = 17
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 163)
        Me.Controls.Add(Me.cmbCSV)
        Me.Controls.Add(Me.rdbCSV)
        Me.Controls.Add(Me.rdbOldRel)
        Me.Controls.Add(Me.pnlHilfe)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmImport"
        Me.Text = "Import..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHilfe As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents rdbOldRel As System.Windows.Forms.RadioButton
    Friend WithEvents rdbCSV As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCSV As System.Windows.Forms.ComboBox
    Friend WithEvents fbdImport As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ofdImport As System.Windows.Forms.OpenFileDialog
End Class
