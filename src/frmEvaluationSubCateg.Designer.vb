<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvaluationSubCateg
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvaluationSubCateg))
        Me.picEvalSubCateg = New System.Windows.Forms.PictureBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblLegend = New System.Windows.Forms.Label()
        Me.dgvLegendSubCateg = New System.Windows.Forms.DataGridView()
        Me.cdlEvalSubCateg = New System.Windows.Forms.ColorDialog()
        Me.pdlEvalSubCateg = New System.Windows.Forms.PrintDialog()
        Me.prdEvalSubCateg = New System.Drawing.Printing.PrintDocument()
        CType(Me.picEvalSubCateg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLegendSubCateg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picEvalSubCateg
        '
        Me.picEvalSubCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picEvalSubCateg.Location = New System.Drawing.Point(297, 8)
        Me.picEvalSubCateg.Name = "picEvalSubCateg"
        Me.picEvalSubCateg.Size = New System.Drawing.Size(564, 370)
        Me.picEvalSubCateg.TabIndex = 3
        Me.picEvalSubCateg.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = CType(resources.GetObject("btnClose.BackgroundImage"), System.Drawing.Image)
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.Location = New System.Drawing.Point(252, 348)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(30, 30)
        Me.btnClose.TabIndex = 4
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImage = CType(resources.GetObject("btnPrint.BackgroundImage"), System.Drawing.Image)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrint.Location = New System.Drawing.Point(216, 348)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(30, 30)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblLegend
        '
        Me.lblLegend.AutoSize = True
        Me.lblLegend.Location = New System.Drawing.Point(9, 8)
        Me.lblLegend.Name = "lblLegend"
        Me.lblLegend.Size = New System.Drawing.Size(49, 13)
        Me.lblLegend.TabIndex = 7
        Me.lblLegend.Text = "Legende"
        '
        'dgvLegendSubCateg
        '
        Me.dgvLegendSubCateg.AllowUserToAddRows = False
        Me.dgvLegendSubCateg.AllowUserToDeleteRows = False
        Me.dgvLegendSubCateg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLegendSubCateg.Location = New System.Drawing.Point(12, 28)
        Me.dgvLegendSubCateg.Name = "dgvLegendSubCateg"
        Me.dgvLegendSubCateg.RowHeadersVisible = False
        Me.dgvLegendSubCateg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLegendSubCateg.Size = New System.Drawing.Size(270, 306)
        Me.dgvLegendSubCateg.TabIndex = 6
        '
        'pdlEvalSubCateg
        '
        Me.pdlEvalSubCateg.UseEXDialog = True
        '
        'frmEvaluationSubCateg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(866, 387)
        Me.Controls.Add(Me.lblLegend)
        Me.Controls.Add(Me.dgvLegendSubCateg)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.picEvalSubCateg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEvaluationSubCateg"
        Me.Text = "Verteilung..."
        CType(Me.picEvalSubCateg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLegendSubCateg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picEvalSubCateg As System.Windows.Forms.PictureBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblLegend As System.Windows.Forms.Label
    Friend WithEvents dgvLegendSubCateg As System.Windows.Forms.DataGridView
    Friend WithEvents cdlEvalSubCateg As System.Windows.Forms.ColorDialog
    Friend WithEvents pdlEvalSubCateg As System.Windows.Forms.PrintDialog
    Friend WithEvents prdEvalSubCateg As System.Drawing.Printing.PrintDocument
End Class
