<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWaehrRechner
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtEingabe As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmbWaehrEin As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWaehrAus As System.Windows.Forms.ComboBox
    Friend WithEvents lblAusgabe As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWaehrRechner))
        Me.txtEingabe = New System.Windows.Forms.TextBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmbWaehrEin = New System.Windows.Forms.ComboBox
        Me.cmbWaehrAus = New System.Windows.Forms.ComboBox
        Me.lblAusgabe = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtEingabe
        '
        Me.txtEingabe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEingabe.Location = New System.Drawing.Point(8, 16)
        Me.txtEingabe.Name = "txtEingabe"
        Me.txtEingabe.Size = New System.Drawing.Size(88, 20)
        Me.txtEingabe.TabIndex = 0
        Me.txtEingabe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInfo
        '
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Location = New System.Drawing.Point(8, 104)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(176, 32)
        Me.lblInfo.TabIndex = 2
        '
        'cmbWaehrEin
        '
        Me.cmbWaehrEin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrEin.Location = New System.Drawing.Point(120, 16)
        Me.cmbWaehrEin.Name = "cmbWaehrEin"
        Me.cmbWaehrEin.Size = New System.Drawing.Size(64, 21)
        Me.cmbWaehrEin.TabIndex = 3
        '
        'cmbWaehrAus
        '
        Me.cmbWaehrAus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWaehrAus.Location = New System.Drawing.Point(120, 72)
        Me.cmbWaehrAus.Name = "cmbWaehrAus"
        Me.cmbWaehrAus.Size = New System.Drawing.Size(64, 21)
        Me.cmbWaehrAus.TabIndex = 4
        '
        'lblAusgabe
        '
        Me.lblAusgabe.BackColor = System.Drawing.Color.White
        Me.lblAusgabe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAusgabe.Location = New System.Drawing.Point(8, 72)
        Me.lblAusgabe.Name = "lblAusgabe"
        Me.lblAusgabe.Size = New System.Drawing.Size(88, 20)
        Me.lblAusgabe.TabIndex = 5
        Me.lblAusgabe.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(38, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'frmWaehrRechner
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(194, 144)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblAusgabe)
        Me.Controls.Add(Me.cmbWaehrAus)
        Me.Controls.Add(Me.cmbWaehrEin)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtEingabe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmWaehrRechner"
        Me.Text = "Währungsrechner"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
