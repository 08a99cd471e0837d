<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.lblData = New System.Windows.Forms.Label
        Me.cmbData = New System.Windows.Forms.ComboBox
        Me.cmbPeriod = New System.Windows.Forms.ComboBox
        Me.pnlHilfe = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(55, 97)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(151, 97)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 24)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Weiter"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'lblPeriod
        '
        Me.lblPeriod.AutoSize = True
        Me.lblPeriod.Location = New System.Drawing.Point(7, 56)
        Me.lblPeriod.Name = "lblPeriod"
        Me.lblPeriod.Size = New System.Drawing.Size(51, 13)
        Me.lblPeriod.TabIndex = 5
        Me.lblPeriod.Text = "Zeitraum:"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Location = New System.Drawing.Point(7, 16)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(39, 13)
        Me.lblData.TabIndex = 6
        Me.lblData.Text = "Daten:"
        '
        'cmbData
        '
        Me.cmbData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbData.FormattingEnabled = True
        Me.cmbData.Location = New System.Drawing.Point(112, 13)
        Me.cmbData.Name = "cmbData"
        Me.cmbData.Size = New System.Drawing.Size(127, 21)
        Me.cmbData.TabIndex = 0
        '
        'cmbPeriod
        '
        Me.cmbPeriod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriod.FormattingEnabled = True
        Me.cmbPeriod.Location = New System.Drawing.Point(112, 53)
        Me.cmbPeriod.Name = "cmbPeriod"
        Me.cmbPeriod.Size = New System.Drawing.Size(127, 21)
        Me.cmbPeriod.TabIndex = 1
        '
        'pnlHilfe
        '
        Me.pnlHilfe.BackgroundImage = CType(resources.GetObject("pnlHilfe.BackgroundImage"), System.Drawing.Image)
        Me.pnlHilfe.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlHilfe.Location = New System.Drawing.Point(10, 86)
        Me.pnlHilfe.Name = "pnlHilfe"
        Me.pnlHilfe.Size = New System.Drawing.Size(35, 35)
        Me.pnlHilfe.TabIndex = 13
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(246, 129)
        Me.Controls.Add(Me.pnlHilfe)
        Me.Controls.Add(Me.cmbPeriod)
        Me.Controls.Add(Me.cmbData)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.lblPeriod)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmExport"
        Me.Text = "Export..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sfdExport As SaveFileDialog
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnNext As Button
    Friend WithEvents lblPeriod As Label
    Friend WithEvents lblData As Label
    Friend WithEvents cmbData As ComboBox
    Friend WithEvents cmbPeriod As ComboBox
    Friend WithEvents pnlHilfe As Panel
End Class
