<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class info
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.label_software_e_versione = New System.Windows.Forms.Label()
        Me.textbox_changelog = New System.Windows.Forms.TextBox()
        Me.lblCredits = New System.Windows.Forms.Label()
        Me.panelInfo = New System.Windows.Forms.Panel()
        Me.btnCheckUpdates = New SysaRio.ModernButton()
        Me.lblSoftwareVersion = New System.Windows.Forms.Label()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pctLogo
        '
        Me.pctLogo.Image = Global.SysaRio.My.Resources.Resources.logo150_2024
        Me.pctLogo.Location = New System.Drawing.Point(15, 24)
        Me.pctLogo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(144, 133)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctLogo.TabIndex = 0
        Me.pctLogo.TabStop = False
        '
        'label_software_e_versione
        '
        Me.label_software_e_versione.AutoSize = True
        Me.label_software_e_versione.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.label_software_e_versione.ForeColor = System.Drawing.Color.White
        Me.label_software_e_versione.Location = New System.Drawing.Point(171, 24)
        Me.label_software_e_versione.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label_software_e_versione.Name = "label_software_e_versione"
        Me.label_software_e_versione.Size = New System.Drawing.Size(256, 25)
        Me.label_software_e_versione.TabIndex = 0
        Me.label_software_e_versione.Text = "Zalvara Backup && Restore"
        '
        'textbox_changelog
        '
        Me.textbox_changelog.BackColor = System.Drawing.Color.Black
        Me.textbox_changelog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textbox_changelog.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.textbox_changelog.ForeColor = System.Drawing.Color.White
        Me.textbox_changelog.Location = New System.Drawing.Point(13, 226)
        Me.textbox_changelog.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.textbox_changelog.Multiline = True
        Me.textbox_changelog.Name = "textbox_changelog"
        Me.textbox_changelog.ReadOnly = True
        Me.textbox_changelog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textbox_changelog.Size = New System.Drawing.Size(414, 261)
        Me.textbox_changelog.TabIndex = 3
        '
        'lblCredits
        '
        Me.lblCredits.AutoSize = True
        Me.lblCredits.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblCredits.ForeColor = System.Drawing.Color.White
        Me.lblCredits.Location = New System.Drawing.Point(171, 82)
        Me.lblCredits.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCredits.Name = "lblCredits"
        Me.lblCredits.Size = New System.Drawing.Size(162, 75)
        Me.lblCredits.TabIndex = 24
        Me.lblCredits.Text = "© 2012 - 2026 Zalvara" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Programming: Luca Bianchi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Design: Luca Bianchi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I" &
    "nclude: 7Zip by Igor Pavlov."
        '
        'panelInfo
        '
        Me.panelInfo.Controls.Add(Me.btnCheckUpdates)
        Me.panelInfo.Controls.Add(Me.lblSoftwareVersion)
        Me.panelInfo.Controls.Add(Me.pctLogo)
        Me.panelInfo.Controls.Add(Me.textbox_changelog)
        Me.panelInfo.Controls.Add(Me.label_software_e_versione)
        Me.panelInfo.Controls.Add(Me.lblCredits)
        Me.panelInfo.Location = New System.Drawing.Point(23, 13)
        Me.panelInfo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.panelInfo.Name = "panelInfo"
        Me.panelInfo.Size = New System.Drawing.Size(440, 494)
        Me.panelInfo.TabIndex = 27
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.BackColor = System.Drawing.Color.Transparent
        Me.btnCheckUpdates.BorderColor = System.Drawing.Color.White
        Me.btnCheckUpdates.BorderThickness = 0
        Me.btnCheckUpdates.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(182, Byte), Integer))
        Me.btnCheckUpdates.CornerRadius = 12
        Me.btnCheckUpdates.FlatAppearance.BorderSize = 0
        Me.btnCheckUpdates.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckUpdates.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckUpdates.ForeColor = System.Drawing.Color.White
        Me.btnCheckUpdates.HoverColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.btnCheckUpdates.Location = New System.Drawing.Point(197, 174)
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        Me.btnCheckUpdates.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCheckUpdates.ShadowSize = 4
        Me.btnCheckUpdates.Size = New System.Drawing.Size(204, 34)
        Me.btnCheckUpdates.TabIndex = 28
        Me.btnCheckUpdates.Text = "Check for Update"
        Me.btnCheckUpdates.UseVisualStyleBackColor = False
        '
        'lblSoftwareVersion
        '
        Me.lblSoftwareVersion.AutoSize = True
        Me.lblSoftwareVersion.BackColor = System.Drawing.Color.Black
        Me.lblSoftwareVersion.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblSoftwareVersion.ForeColor = System.Drawing.Color.LightGray
        Me.lblSoftwareVersion.Location = New System.Drawing.Point(171, 56)
        Me.lblSoftwareVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSoftwareVersion.Name = "lblSoftwareVersion"
        Me.lblSoftwareVersion.Size = New System.Drawing.Size(44, 20)
        Me.lblSoftwareVersion.TabIndex = 27
        Me.lblSoftwareVersion.Text = "1.0.0"
        '
        'info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(486, 519)
        Me.Controls.Add(Me.panelInfo)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informazioni"
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelInfo.ResumeLayout(False)
        Me.panelInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pctLogo As PictureBox
    Friend WithEvents label_software_e_versione As Label
    Friend WithEvents textbox_changelog As TextBox
    Friend WithEvents lblCredits As Label
    Friend WithEvents panelInfo As Panel
    Friend WithEvents lblSoftwareVersion As Label
    Friend WithEvents btnCheckUpdates As ModernButton
End Class
