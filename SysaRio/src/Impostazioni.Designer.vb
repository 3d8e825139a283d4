<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Impostazioni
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
        Me.btnSelezionaSoftwareInstallati = New System.Windows.Forms.Button()
        Me.btnDeselezionaTutti = New System.Windows.Forms.Button()
        Me.btnSelezionaTutti = New System.Windows.Forms.Button()
        Me.chklstModuliIntegrati = New System.Windows.Forms.CheckedListBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabModuli = New System.Windows.Forms.TabPage()
        Me.TabModuliPersonali = New System.Windows.Forms.TabPage()
        Me.btnDeleteModule = New System.Windows.Forms.Button()
        Me.btnEditModule = New System.Windows.Forms.Button()
        Me.btnAddPersonalModule = New System.Windows.Forms.Button()
        Me.chklstModuliPersonali = New System.Windows.Forms.CheckedListBox()
        Me.TabGeneral = New System.Windows.Forms.TabPage()
        Me.chk_ShowLog = New System.Windows.Forms.CheckBox()
        Me.chk_HidePassword = New System.Windows.Forms.CheckBox()
        Me.cmb_CompressionLevel = New System.Windows.Forms.ComboBox()
        Me.lbl_CompressionLevel = New System.Windows.Forms.Label()
        Me.chk_CheckUpdateOnLaunch = New System.Windows.Forms.CheckBox()
        Me.chkLastSoftware = New System.Windows.Forms.CheckBox()
        Me.cmbDateFilename = New System.Windows.Forms.ComboBox()
        Me.lblDateFormat = New System.Windows.Forms.Label()
        Me.chkFilenameDate = New System.Windows.Forms.CheckBox()
        Me.chkLaunchAtWindowsStart = New System.Windows.Forms.CheckBox()
        Me.pnlDockBottom = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.TabModuli.SuspendLayout()
        Me.TabModuliPersonali.SuspendLayout()
        Me.TabGeneral.SuspendLayout()
        Me.pnlDockBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSelezionaSoftwareInstallati
        '
        Me.btnSelezionaSoftwareInstallati.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelezionaSoftwareInstallati.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnSelezionaSoftwareInstallati.Location = New System.Drawing.Point(59, 337)
        Me.btnSelezionaSoftwareInstallati.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSelezionaSoftwareInstallati.Name = "btnSelezionaSoftwareInstallati"
        Me.btnSelezionaSoftwareInstallati.Size = New System.Drawing.Size(262, 26)
        Me.btnSelezionaSoftwareInstallati.TabIndex = 3
        Me.btnSelezionaSoftwareInstallati.Text = "Seleziona solo software installati"
        Me.btnSelezionaSoftwareInstallati.UseVisualStyleBackColor = False
        '
        'btnDeselezionaTutti
        '
        Me.btnDeselezionaTutti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeselezionaTutti.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnDeselezionaTutti.Location = New System.Drawing.Point(59, 309)
        Me.btnDeselezionaTutti.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeselezionaTutti.Name = "btnDeselezionaTutti"
        Me.btnDeselezionaTutti.Size = New System.Drawing.Size(262, 26)
        Me.btnDeselezionaTutti.TabIndex = 2
        Me.btnDeselezionaTutti.Text = "Deseleziona tutti"
        Me.btnDeselezionaTutti.UseVisualStyleBackColor = False
        '
        'btnSelezionaTutti
        '
        Me.btnSelezionaTutti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelezionaTutti.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnSelezionaTutti.Location = New System.Drawing.Point(59, 281)
        Me.btnSelezionaTutti.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSelezionaTutti.Name = "btnSelezionaTutti"
        Me.btnSelezionaTutti.Size = New System.Drawing.Size(262, 26)
        Me.btnSelezionaTutti.TabIndex = 1
        Me.btnSelezionaTutti.Text = "Seleziona tutti"
        Me.btnSelezionaTutti.UseVisualStyleBackColor = False
        '
        'chklstModuliIntegrati
        '
        Me.chklstModuliIntegrati.Dock = System.Windows.Forms.DockStyle.Top
        Me.chklstModuliIntegrati.FormattingEnabled = True
        Me.chklstModuliIntegrati.Items.AddRange(New Object() {"Avast Secure Browser", "AVG Secure Browser", "Avira Secure Browser", "Basilisk", "Betterbird", "Brave", "Capcut", "Catsxp", "CCleaner Browser", "CentBrowser", "Coc Coc Browser", "Comodo Dragon", "eM Client", "Epic Privacy Browser", "Filezilla", "FloorP", "Google Chrome", "Google Chrome Canary", "Iridium Browser", "LibreWolf", "Lunascape", "Maxthon", "Mercury", "Microsoft Edge", "Microsoft Edge Beta", "Microsoft Edge Canary", "Midori", "Mozilla Firefox", "Mozilla SeaMonkey", "Mozilla Thunderbird", "Mullvad Browser", "Naver Whale", "Norton Private Browser", "OE Classic", "Opera", "Opera GX", "PaleMoon", "Perplexity Comet", "qBittorrent", "Ray", "Sleipnir", "SlimJet", "SRWare Iron", "Supermium", "Thorium", "Tor Browser", "Ungoogled Chromium", "URBrowser", "uTorrent", "Vivaldi", "Waterfox", "Yandex", "Zen Browser"})
        Me.chklstModuliIntegrati.Location = New System.Drawing.Point(4, 4)
        Me.chklstModuliIntegrati.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chklstModuliIntegrati.MultiColumn = True
        Me.chklstModuliIntegrati.Name = "chklstModuliIntegrati"
        Me.chklstModuliIntegrati.Size = New System.Drawing.Size(410, 256)
        Me.chklstModuliIntegrati.Sorted = True
        Me.chklstModuliIntegrati.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnAnnulla.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAnnulla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAnnulla.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnAnnulla.Location = New System.Drawing.Point(225, 0)
        Me.btnAnnulla.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(201, 36)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.UseVisualStyleBackColor = False
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnSalva.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnSalva.Location = New System.Drawing.Point(0, 0)
        Me.btnSalva.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(210, 36)
        Me.btnSalva.TabIndex = 0
        Me.btnSalva.Text = "Salva"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabModuli)
        Me.TabControl1.Controls.Add(Me.TabModuliPersonali)
        Me.TabControl1.Controls.Add(Me.TabGeneral)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(426, 403)
        Me.TabControl1.TabIndex = 0
        '
        'TabModuli
        '
        Me.TabModuli.BackColor = System.Drawing.Color.Gainsboro
        Me.TabModuli.Controls.Add(Me.chklstModuliIntegrati)
        Me.TabModuli.Controls.Add(Me.btnSelezionaSoftwareInstallati)
        Me.TabModuli.Controls.Add(Me.btnDeselezionaTutti)
        Me.TabModuli.Controls.Add(Me.btnSelezionaTutti)
        Me.TabModuli.Location = New System.Drawing.Point(4, 24)
        Me.TabModuli.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabModuli.Name = "TabModuli"
        Me.TabModuli.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabModuli.Size = New System.Drawing.Size(418, 375)
        Me.TabModuli.TabIndex = 0
        Me.TabModuli.Text = "Moduli"
        '
        'TabModuliPersonali
        '
        Me.TabModuliPersonali.BackColor = System.Drawing.Color.Gainsboro
        Me.TabModuliPersonali.Controls.Add(Me.btnDeleteModule)
        Me.TabModuliPersonali.Controls.Add(Me.btnEditModule)
        Me.TabModuliPersonali.Controls.Add(Me.btnAddPersonalModule)
        Me.TabModuliPersonali.Controls.Add(Me.chklstModuliPersonali)
        Me.TabModuliPersonali.Location = New System.Drawing.Point(4, 24)
        Me.TabModuliPersonali.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabModuliPersonali.Name = "TabModuliPersonali"
        Me.TabModuliPersonali.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabModuliPersonali.Size = New System.Drawing.Size(418, 375)
        Me.TabModuliPersonali.TabIndex = 1
        Me.TabModuliPersonali.Text = "Moduli Personali"
        '
        'btnDeleteModule
        '
        Me.btnDeleteModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteModule.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteModule.Location = New System.Drawing.Point(61, 336)
        Me.btnDeleteModule.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDeleteModule.Name = "btnDeleteModule"
        Me.btnDeleteModule.Size = New System.Drawing.Size(285, 26)
        Me.btnDeleteModule.TabIndex = 3
        Me.btnDeleteModule.Text = "Delete Personal Module"
        Me.btnDeleteModule.UseVisualStyleBackColor = True
        '
        'btnEditModule
        '
        Me.btnEditModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditModule.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnEditModule.Location = New System.Drawing.Point(61, 308)
        Me.btnEditModule.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnEditModule.Name = "btnEditModule"
        Me.btnEditModule.Size = New System.Drawing.Size(285, 26)
        Me.btnEditModule.TabIndex = 2
        Me.btnEditModule.Text = "Edit Personal Module"
        Me.btnEditModule.UseVisualStyleBackColor = True
        '
        'btnAddPersonalModule
        '
        Me.btnAddPersonalModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddPersonalModule.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnAddPersonalModule.Location = New System.Drawing.Point(61, 281)
        Me.btnAddPersonalModule.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAddPersonalModule.Name = "btnAddPersonalModule"
        Me.btnAddPersonalModule.Size = New System.Drawing.Size(285, 26)
        Me.btnAddPersonalModule.TabIndex = 1
        Me.btnAddPersonalModule.Text = "Add Personal Module"
        Me.btnAddPersonalModule.UseVisualStyleBackColor = True
        '
        'chklstModuliPersonali
        '
        Me.chklstModuliPersonali.ColumnWidth = 130
        Me.chklstModuliPersonali.Dock = System.Windows.Forms.DockStyle.Top
        Me.chklstModuliPersonali.FormattingEnabled = True
        Me.chklstModuliPersonali.Location = New System.Drawing.Point(4, 4)
        Me.chklstModuliPersonali.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chklstModuliPersonali.MultiColumn = True
        Me.chklstModuliPersonali.Name = "chklstModuliPersonali"
        Me.chklstModuliPersonali.Size = New System.Drawing.Size(410, 256)
        Me.chklstModuliPersonali.TabIndex = 0
        '
        'TabGeneral
        '
        Me.TabGeneral.BackColor = System.Drawing.Color.Gainsboro
        Me.TabGeneral.Controls.Add(Me.chk_ShowLog)
        Me.TabGeneral.Controls.Add(Me.chk_HidePassword)
        Me.TabGeneral.Controls.Add(Me.cmb_CompressionLevel)
        Me.TabGeneral.Controls.Add(Me.lbl_CompressionLevel)
        Me.TabGeneral.Controls.Add(Me.chk_CheckUpdateOnLaunch)
        Me.TabGeneral.Controls.Add(Me.chkLastSoftware)
        Me.TabGeneral.Controls.Add(Me.cmbDateFilename)
        Me.TabGeneral.Controls.Add(Me.lblDateFormat)
        Me.TabGeneral.Controls.Add(Me.chkFilenameDate)
        Me.TabGeneral.Controls.Add(Me.chkLaunchAtWindowsStart)
        Me.TabGeneral.Location = New System.Drawing.Point(4, 24)
        Me.TabGeneral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabGeneral.Name = "TabGeneral"
        Me.TabGeneral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabGeneral.Size = New System.Drawing.Size(418, 375)
        Me.TabGeneral.TabIndex = 2
        Me.TabGeneral.Text = "General"
        '
        'chk_ShowLog
        '
        Me.chk_ShowLog.AutoSize = True
        Me.chk_ShowLog.Location = New System.Drawing.Point(16, 166)
        Me.chk_ShowLog.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_ShowLog.Name = "chk_ShowLog"
        Me.chk_ShowLog.Size = New System.Drawing.Size(112, 19)
        Me.chk_ShowLog.TabIndex = 4
        Me.chk_ShowLog.Text = "Show log screen"
        Me.chk_ShowLog.UseVisualStyleBackColor = True
        '
        'chk_HidePassword
        '
        Me.chk_HidePassword.AutoSize = True
        Me.chk_HidePassword.Location = New System.Drawing.Point(16, 131)
        Me.chk_HidePassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_HidePassword.Name = "chk_HidePassword"
        Me.chk_HidePassword.Size = New System.Drawing.Size(124, 19)
        Me.chk_HidePassword.TabIndex = 3
        Me.chk_HidePassword.Text = "Hide the password"
        Me.chk_HidePassword.UseVisualStyleBackColor = True
        '
        'cmb_CompressionLevel
        '
        Me.cmb_CompressionLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_CompressionLevel.FormattingEnabled = True
        Me.cmb_CompressionLevel.Items.AddRange(New Object() {"No Compression (Fast)", "Standard Compression", "Better Compression (Slow)"})
        Me.cmb_CompressionLevel.Location = New System.Drawing.Point(188, 273)
        Me.cmb_CompressionLevel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmb_CompressionLevel.Name = "cmb_CompressionLevel"
        Me.cmb_CompressionLevel.Size = New System.Drawing.Size(224, 23)
        Me.cmb_CompressionLevel.TabIndex = 9
        '
        'lbl_CompressionLevel
        '
        Me.lbl_CompressionLevel.AutoSize = True
        Me.lbl_CompressionLevel.Location = New System.Drawing.Point(16, 276)
        Me.lbl_CompressionLevel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_CompressionLevel.Name = "lbl_CompressionLevel"
        Me.lbl_CompressionLevel.Size = New System.Drawing.Size(110, 15)
        Me.lbl_CompressionLevel.TabIndex = 8
        Me.lbl_CompressionLevel.Text = "Compression Level:"
        '
        'chk_CheckUpdateOnLaunch
        '
        Me.chk_CheckUpdateOnLaunch.AutoSize = True
        Me.chk_CheckUpdateOnLaunch.Location = New System.Drawing.Point(16, 59)
        Me.chk_CheckUpdateOnLaunch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_CheckUpdateOnLaunch.Name = "chk_CheckUpdateOnLaunch"
        Me.chk_CheckUpdateOnLaunch.Size = New System.Drawing.Size(178, 19)
        Me.chk_CheckUpdateOnLaunch.TabIndex = 1
        Me.chk_CheckUpdateOnLaunch.Text = "Check for updates on launch"
        Me.chk_CheckUpdateOnLaunch.UseVisualStyleBackColor = True
        '
        'chkLastSoftware
        '
        Me.chkLastSoftware.AutoSize = True
        Me.chkLastSoftware.Location = New System.Drawing.Point(16, 94)
        Me.chkLastSoftware.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkLastSoftware.Name = "chkLastSoftware"
        Me.chkLastSoftware.Size = New System.Drawing.Size(213, 19)
        Me.chkLastSoftware.TabIndex = 2
        Me.chkLastSoftware.Text = "Remember last backed-up software"
        Me.chkLastSoftware.UseVisualStyleBackColor = True
        '
        'cmbDateFilename
        '
        Me.cmbDateFilename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDateFilename.Enabled = False
        Me.cmbDateFilename.FormattingEnabled = True
        Me.cmbDateFilename.Location = New System.Drawing.Point(188, 229)
        Me.cmbDateFilename.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbDateFilename.Name = "cmbDateFilename"
        Me.cmbDateFilename.Size = New System.Drawing.Size(140, 23)
        Me.cmbDateFilename.TabIndex = 7
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = True
        Me.lblDateFormat.Location = New System.Drawing.Point(16, 233)
        Me.lblDateFormat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.Size = New System.Drawing.Size(75, 15)
        Me.lblDateFormat.TabIndex = 6
        Me.lblDateFormat.Text = "Date Format:"
        '
        'chkFilenameDate
        '
        Me.chkFilenameDate.AutoSize = True
        Me.chkFilenameDate.Location = New System.Drawing.Point(16, 202)
        Me.chkFilenameDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkFilenameDate.Name = "chkFilenameDate"
        Me.chkFilenameDate.Size = New System.Drawing.Size(162, 19)
        Me.chkFilenameDate.TabIndex = 5
        Me.chkFilenameDate.Text = "Append date to filenames"
        Me.chkFilenameDate.UseVisualStyleBackColor = True
        '
        'chkLaunchAtWindowsStart
        '
        Me.chkLaunchAtWindowsStart.AutoSize = True
        Me.chkLaunchAtWindowsStart.Location = New System.Drawing.Point(16, 23)
        Me.chkLaunchAtWindowsStart.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkLaunchAtWindowsStart.Name = "chkLaunchAtWindowsStart"
        Me.chkLaunchAtWindowsStart.Size = New System.Drawing.Size(170, 19)
        Me.chkLaunchAtWindowsStart.TabIndex = 0
        Me.chkLaunchAtWindowsStart.Text = "Launch at Windows startup"
        Me.chkLaunchAtWindowsStart.UseVisualStyleBackColor = True
        '
        'pnlDockBottom
        '
        Me.pnlDockBottom.Controls.Add(Me.btnSalva)
        Me.pnlDockBottom.Controls.Add(Me.btnAnnulla)
        Me.pnlDockBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDockBottom.Location = New System.Drawing.Point(0, 403)
        Me.pnlDockBottom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlDockBottom.Name = "pnlDockBottom"
        Me.pnlDockBottom.Size = New System.Drawing.Size(426, 36)
        Me.pnlDockBottom.TabIndex = 6
        '
        'Impostazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(426, 439)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlDockBottom)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Impostazioni"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni"
        Me.TabControl1.ResumeLayout(False)
        Me.TabModuli.ResumeLayout(False)
        Me.TabModuliPersonali.ResumeLayout(False)
        Me.TabGeneral.ResumeLayout(False)
        Me.TabGeneral.PerformLayout()
        Me.pnlDockBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chklstModuliIntegrati As CheckedListBox
    Friend WithEvents btnAnnulla As Button
    Friend WithEvents btnSalva As Button
    Friend WithEvents btnSelezionaSoftwareInstallati As Button
    Friend WithEvents btnDeselezionaTutti As Button
    Friend WithEvents btnSelezionaTutti As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabModuli As TabPage
    Friend WithEvents TabModuliPersonali As TabPage
    Friend WithEvents chklstModuliPersonali As CheckedListBox
    Friend WithEvents TabGeneral As TabPage
    Friend WithEvents chkLaunchAtWindowsStart As CheckBox
    Friend WithEvents pnlDockBottom As Panel
    Friend WithEvents cmbDateFilename As ComboBox
    Friend WithEvents lblDateFormat As Label
    Friend WithEvents chkFilenameDate As CheckBox
    Friend WithEvents chkLastSoftware As CheckBox
    Friend WithEvents chk_CheckUpdateOnLaunch As CheckBox
    Friend WithEvents cmb_CompressionLevel As ComboBox
    Friend WithEvents lbl_CompressionLevel As Label
    Friend WithEvents chk_HidePassword As CheckBox
    Friend WithEvents chk_ShowLog As CheckBox
    Friend WithEvents btnAddPersonalModule As Button
    Friend WithEvents btnDeleteModule As Button
    Friend WithEvents btnEditModule As Button
End Class
