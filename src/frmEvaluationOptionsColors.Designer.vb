<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvaluationOptionsColors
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvaluationOptionsColors))
        Me.btnAbbrechen = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.dgvEvalColors = New System.Windows.Forms.DataGridView()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.cdlEvalOptionsColor = New System.Windows.Forms.ColorDialog()
        CType(Me.dgvEvalColors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAbbrechen
        '
        Me.btnAbbrechen.Location = New System.Drawing.Point(202, 233)
        Me.btnAbbrechen.Name = "btnAbbrechen"
        Me.btnAbbrechen.Size = New System.Drawing.Size(88, 24)
        Me.btnAbbrechen.TabIndex = 1
        Me.btnAbbrechen.Text = "Abbrechen"
        Me.btnAbbrechen.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(296, 233)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvEvalColors
        '
        Me.dgvEvalColors.AllowUserToAddRows = False
        Me.dgvEvalColors.AllowUserToDeleteRows = False
        Me.dgvEvalColors.AllowUserToResizeRows = False
        Me.dgvEvalColors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEvalColors.Location = New System.Drawing.Point(3, 3)
        Me.dgvEvalColors.MultiSelect = False
        Me.dgvEvalColors.Name = "dgvEvalColors"
        Me.dgvEvalColors.ReadOnly = True
        Me.dgvEvalColors.RowHeadersVisible = False
        Me.dgvEvalColors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvalColors.Size = New System.Drawing.Size(381, 210)
        Me.dgvEvalColors.TabIndex = 7
        '
        'btnChange
        '
        Me.btnChange.Location = New System.Drawing.Point(3, 233)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(88, 24)
        Me.btnChange.TabIndex = 2
        Me.btnChange.Text = "Ӓndern..."
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'frmEvaluationOptionsColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 262)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.dgvEvalColors)
        Me.Controls.Add(Me.btnAbbrechen)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEvaluationOptionsColors"
        Me.Text = "Farben..."
        CType(Me.dgvEvalColors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAbbrechen As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dgvEvalColors As System.Windows.Forms.DataGridView
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents cdlEvalOptionsColor As System.Windows.Forms.ColorDialog
End Class
