<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemChange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmItemChange))
        Me.lblWaehr = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.cmbSubCateg = New System.Windows.Forms.ComboBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.cmbCateg = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblCateg = New System.Windows.Forms.Label
        Me.lblSubCateg = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblAmount = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblWaehr
        '
        Me.lblWaehr.AutoSize = True
        Me.lblWaehr.Font = New System.Drawing.Font("Corbel", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaehr.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblWaehr.Location = New System.Drawing.Point(238, 116)
        Me.lblWaehr.Name = "lblWaehr"
        Me.lblWaehr.Size = New System.Drawing.Size(31, 15)
        Me.lblWaehr.TabIndex = 7
        Me.lblWaehr.Text = "EUR"
        '
        'txtAmount
        '
        Me.txtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAmount.Location = New System.Drawing.Point(162, 114)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(70, 20)
        Me.txtAmount.TabIndex = 3
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSubCateg
        '
        Me.cmbSubCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSubCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSubCateg.FormattingEnabled = True
        Me.cmbSubCateg.Location = New System.Drawing.Point(142, 46)
        Me.cmbSubCateg.Name = "cmbSubCateg"
        Me.cmbSubCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbSubCateg.TabIndex = 1
        Me.cmbSubCateg.Text = "Unterkategorie..."
        '
        'dtpDate
        '
        Me.dtpDate.Location = New System.Drawing.Point(123, 80)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(146, 20)
        Me.dtpDate.TabIndex = 2
        Me.dtpDate.Value = New Date(2012, 7, 9, 20, 50, 10, 0)
        '
        'cmbCateg
        '
        Me.cmbCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCateg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCateg.FormattingEnabled = True
        Me.cmbCateg.Location = New System.Drawing.Point(142, 12)
        Me.cmbCateg.Name = "cmbCateg"
        Me.cmbCateg.Size = New System.Drawing.Size(127, 21)
        Me.cmbCateg.TabIndex = 0
        Me.cmbCateg.Text = "Kategorie..."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(181, 157)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblCateg
        '
        Me.lblCateg.AutoSize = True
        Me.lblCateg.Location = New System.Drawing.Point(12, 16)
        Me.lblCateg.Name = "lblCateg"
        Me.lblCateg.Size = New System.Drawing.Size(55, 13)
        Me.lblCateg.TabIndex = 12
        Me.lblCateg.Text = "Kategorie:"
        '
        'lblSubCateg
        '
        Me.lblSubCateg.AutoSize = True
        Me.lblSubCateg.Location = New System.Drawing.Point(12, 50)
        Me.lblSubCateg.Name = "lblSubCateg"
        Me.lblSubCateg.Size = New System.Drawing.Size(80, 13)
        Me.lblSubCateg.TabIndex = 13
        Me.lblSubCateg.Text = "Unterkategorie:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 84)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 13)
        Me.lblDate.TabIndex = 14
        Me.lblDate.Text = "Datum:"
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(12, 116)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(41, 13)
        Me.lblAmount.TabIndex = 15
        Me.lblAmount.Text = "Betrag:"
        '
        'frmItemChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(283, 193)
        Me.Controls.Add(Me.lblAmount)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblSubCateg)
        Me.Controls.Add(Me.lblCateg)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblWaehr)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.cmbSubCateg)
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.cmbCateg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmItemChange"
        Me.Text = "Eintrag Ӓndern..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblWaehr As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmbSubCateg As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbCateg As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblCateg As System.Windows.Forms.Label
    Friend WithEvents lblSubCateg As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblAmount As System.Windows.Forms.Label
End Class
