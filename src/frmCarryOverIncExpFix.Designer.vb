<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarryOverIncExpFix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarryOverIncExpFix))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabIncome = New System.Windows.Forms.TabPage()
        Me.btnIncDelete = New System.Windows.Forms.Button()
        Me.btnIncChange = New System.Windows.Forms.Button()
        Me.dgvIncome = New System.Windows.Forms.DataGridView()
        Me.tabExpFix = New System.Windows.Forms.TabPage()
        Me.btnExpFixDelete = New System.Windows.Forms.Button()
        Me.btnExpFixChange = New System.Windows.Forms.Button()
        Me.dgvExpFix = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabIncome.SuspendLayout()
        CType(Me.dgvIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExpFix.SuspendLayout()
        CType(Me.dgvExpFix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabIncome)
        Me.TabControl1.Controls.Add(Me.tabExpFix)
        Me.TabControl1.Location = New System.Drawing.Point(4, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(339, 267)
        Me.TabControl1.TabIndex = 0
        '
        'tabIncome
        '
        Me.tabIncome.Controls.Add(Me.btnIncDelete)
        Me.tabIncome.Controls.Add(Me.btnIncChange)
        Me.tabIncome.Controls.Add(Me.dgvIncome)
        Me.tabIncome.Location = New System.Drawing.Point(4, 22)
        Me.tabIncome.Name = "tabIncome"
        Me.tabIncome.Size = New System.Drawing.Size(331, 241)
        Me.tabIncome.TabIndex = 2
        Me.tabIncome.Text = "Einnahmen"
        Me.tabIncome.UseVisualStyleBackColor = True
        '
        'btnIncDelete
        '
        Me.btnIncDelete.BackgroundImage = CType(resources.GetObject("btnIncDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnIncDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIncDelete.Location = New System.Drawing.Point(97, 211)
        Me.btnIncDelete.Name = "btnIncDelete"
        Me.btnIncDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnIncDelete.TabIndex = 7
        Me.btnIncDelete.UseVisualStyleBackColor = True
        '
        'btnIncChange
        '
        Me.btnIncChange.Location = New System.Drawing.Point(3, 211)
        Me.btnIncChange.Name = "btnIncChange"
        Me.btnIncChange.Size = New System.Drawing.Size(88, 24)
        Me.btnIncChange.TabIndex = 6
        Me.btnIncChange.Text = "Ӓndern..."
        Me.btnIncChange.UseVisualStyleBackColor = True
        '
        'dgvIncome
        '
        Me.dgvIncome.AllowUserToAddRows = False
        Me.dgvIncome.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvIncome.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvIncome.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIncome.Location = New System.Drawing.Point(3, 3)
        Me.dgvIncome.Name = "dgvIncome"
        Me.dgvIncome.ReadOnly = True
        Me.dgvIncome.RowHeadersVisible = False
        Me.dgvIncome.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIncome.Size = New System.Drawing.Size(325, 199)
        Me.dgvIncome.TabIndex = 0
        '
        'tabExpFix
        '
        Me.tabExpFix.Controls.Add(Me.btnExpFixDelete)
        Me.tabExpFix.Controls.Add(Me.btnExpFixChange)
        Me.tabExpFix.Controls.Add(Me.dgvExpFix)
        Me.tabExpFix.Location = New System.Drawing.Point(4, 22)
        Me.tabExpFix.Name = "tabExpFix"
        Me.tabExpFix.Padding = New System.Windows.Forms.Padding(3)
        Me.tabExpFix.Size = New System.Drawing.Size(331, 241)
        Me.tabExpFix.TabIndex = 1
        Me.tabExpFix.Text = "Fixe Ausgaben"
        Me.tabExpFix.UseVisualStyleBackColor = True
        '
        'btnExpFixDelete
        '
        Me.btnExpFixDelete.BackgroundImage = CType(resources.GetObject("btnExpFixDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnExpFixDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExpFixDelete.Location = New System.Drawing.Point(97, 211)
        Me.btnExpFixDelete.Name = "btnExpFixDelete"
        Me.btnExpFixDelete.Size = New System.Drawing.Size(24, 24)
        Me.btnExpFixDelete.TabIndex = 12
        Me.btnExpFixDelete.UseVisualStyleBackColor = True
        '
        'btnExpFixChange
        '
        Me.btnExpFixChange.Location = New System.Drawing.Point(3, 211)
        Me.btnExpFixChange.Name = "btnExpFixChange"
        Me.btnExpFixChange.Size = New System.Drawing.Size(88, 24)
        Me.btnExpFixChange.TabIndex = 11
        Me.btnExpFixChange.Text = "Ӓndern..."
        Me.btnExpFixChange.UseVisualStyleBackColor = True
        '
        'dgvExpFix
        '
        Me.dgvExpFix.AllowUserToAddRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgvExpFix.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvExpFix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExpFix.Location = New System.Drawing.Point(3, 3)
        Me.dgvExpFix.Name = "dgvExpFix"
        Me.dgvExpFix.ReadOnly = True
        Me.dgvExpFix.RowHeadersVisible = False
        Me.dgvExpFix.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExpFix.Size = New System.Drawing.Size(325, 199)
        Me.dgvExpFix.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(252, 284)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Schließen"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmCarryOverIncExpFix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 315)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCarryOverIncExpFix"
        Me.Text = "Einnahmen und fixe Ausgaben verwalten..."
        Me.TabControl1.ResumeLayout(False)
        Me.tabIncome.ResumeLayout(False)
        CType(Me.dgvIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExpFix.ResumeLayout(False)
        CType(Me.dgvExpFix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabIncome As System.Windows.Forms.TabPage
    Friend WithEvents tabExpFix As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dgvIncome As System.Windows.Forms.DataGridView
    Friend WithEvents dgvExpFix As System.Windows.Forms.DataGridView
    Friend WithEvents btnIncDelete As System.Windows.Forms.Button
    Friend WithEvents btnIncChange As System.Windows.Forms.Button
    Friend WithEvents btnExpFixDelete As System.Windows.Forms.Button
    Friend WithEvents btnExpFixChange As System.Windows.Forms.Button
End Class
