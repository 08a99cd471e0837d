<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmCarryOverIncExpFix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfirmCarryOverIncExpFix))
        Me.dgvCarryOver = New System.Windows.Forms.DataGridView()
        Me.lblMsgText = New System.Windows.Forms.Label()
        Me.pnlCarryOver = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.chkIncExpFix = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        CType(Me.dgvCarryOver, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCarryOver
        '
        Me.dgvCarryOver.AllowUserToAddRows = False
        Me.dgvCarryOver.AllowUserToDeleteRows = False
        Me.dgvCarryOver.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCarryOver.Location = New System.Drawing.Point(84, 77)
        Me.dgvCarryOver.Name = "dgvCarryOver"
        Me.dgvCarryOver.RowHeadersVisible = False
        Me.dgvCarryOver.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCarryOver.Size = New System.Drawing.Size(503, 159)
        Me.dgvCarryOver.TabIndex = 0
        Me.dgvCarryOver.TabStop = False
        '
        'lblMsgText
        '
        Me.lblMsgText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgText.Location = New System.Drawing.Point(84, 9)
        Me.lblMsgText.Name = "lblMsgText"
        Me.lblMsgText.Size = New System.Drawing.Size(503, 65)
        Me.lblMsgText.TabIndex = 1
        Me.lblMsgText.Text = "Sie haben die Option gewӓhlt Einnahmen und/oder fixe Ausgaben automatisch in defin" & _
            "ierten Zeitabstӓnden zu übernehmen. Folgende Eintrӓge werden übernommen..."
        '
        'pnlCarryOver
        '
        Me.pnlCarryOver.BackgroundImage = CType(resources.GetObject("pnlCarryOver.BackgroundImage"), System.Drawing.Image)
        Me.pnlCarryOver.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlCarryOver.Location = New System.Drawing.Point(15, 12)
        Me.pnlCarryOver.Name = "pnlCarryOver"
        Me.pnlCarryOver.Size = New System.Drawing.Size(45, 45)
        Me.pnlCarryOver.TabIndex = 2
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(12, 77)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(66, 34)
        Me.btnSelect.TabIndex = 3
        Me.btnSelect.TabStop = False
        Me.btnSelect.Text = "Alle auswӓhlen"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'chkIncExpFix
        '
        Me.chkIncExpFix.AutoSize = True
        Me.chkIncExpFix.Location = New System.Drawing.Point(84, 255)
        Me.chkIncExpFix.Name = "chkIncExpFix"
        Me.chkIncExpFix.Size = New System.Drawing.Size(373, 17)
        Me.chkIncExpFix.TabIndex = 2
        Me.chkIncExpFix.Text = "Einnahmen und fixe Ausgaben auch weiterhin automatisch übernehmen..."
        Me.chkIncExpFix.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(405, 292)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Abbrechen"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(499, 292)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmConfirmCarryOverIncExpFix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 328)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkIncExpFix)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.pnlCarryOver)
        Me.Controls.Add(Me.lblMsgText)
        Me.Controls.Add(Me.dgvCarryOver)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmConfirmCarryOverIncExpFix"
        Me.Text = "Automatische Übernahme..."
        CType(Me.dgvCarryOver, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvCarryOver As System.Windows.Forms.DataGridView
    Friend WithEvents lblMsgText As System.Windows.Forms.Label
    Friend WithEvents pnlCarryOver As System.Windows.Forms.Panel
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents chkIncExpFix As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
