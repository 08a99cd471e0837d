<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvertiseFullVersion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvertiseFullVersion))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.lklInfos = New System.Windows.Forms.LinkLabel()
        Me.btnFullVersion = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(228, 107)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(90, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Schließen"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Location = New System.Drawing.Point(5, 9)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(313, 58)
        Me.lblText.TabIndex = 7
        Me.lblText.Text = "Für die Zusatzfunktion ""Graphische Verteilung"" ist die Vollversion des Programms " & _
            "erforderlich. Diese kӧnnen Sie für 3.99 € kaufen. "
        '
        'lklInfos
        '
        Me.lklInfos.AutoSize = True
        Me.lklInfos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklInfos.Location = New System.Drawing.Point(5, 67)
        Me.lklInfos.Name = "lklInfos"
        Me.lklInfos.Size = New System.Drawing.Size(188, 15)
        Me.lklInfos.TabIndex = 8
        Me.lklInfos.TabStop = True
        Me.lklInfos.Text = "...weitere Infos zu dieser Funktion"
        '
        'btnFullVersion
        '
        Me.btnFullVersion.BackColor = System.Drawing.Color.Orange
        Me.btnFullVersion.Location = New System.Drawing.Point(70, 107)
        Me.btnFullVersion.Name = "btnFullVersion"
        Me.btnFullVersion.Size = New System.Drawing.Size(156, 24)
        Me.btnFullVersion.TabIndex = 9
        Me.btnFullVersion.Text = "Vollversion kaufen für 3.99 € "
        Me.btnFullVersion.UseVisualStyleBackColor = False
        '
        'frmAdvertiseFullVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 136)
        Me.Controls.Add(Me.btnFullVersion)
        Me.Controls.Add(Me.lklInfos)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAdvertiseFullVersion"
        Me.Text = "Vollversion erforderlich..."
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents lklInfos As System.Windows.Forms.LinkLabel
    Friend WithEvents btnFullVersion As System.Windows.Forms.Button
End Class
