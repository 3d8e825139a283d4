<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Backup_Restore
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Backup_Restore))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menu_opzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_lingua = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_Impostazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuBackupAutomatico = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menu_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MigrazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OttimizzazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_PluginScanner = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_profileswitcher = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_sitoweb = New System.Windows.Forms.ToolStripMenuItem()
        Me.menu_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menu_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.carica_backup = New System.Windows.Forms.OpenFileDialog()
        Me.pbox_SelezionaSoftware = New System.Windows.Forms.PictureBox()
        Me.combo_software = New System.Windows.Forms.ComboBox()
        Me.radio_ripristino = New System.Windows.Forms.RadioButton()
        Me.radio_backup = New System.Windows.Forms.RadioButton()
        Me.btn_avvia = New System.Windows.Forms.Button()
        Me.lblSelezionaSoftware = New System.Windows.Forms.Label()
        Me.pbox_ProgressCircle = New System.Windows.Forms.PictureBox()
        Me.lbl_Operazione = New System.Windows.Forms.Label()
        Me.pbox_Icona = New System.Windows.Forms.PictureBox()
        Me.txt_ArchivePassword = New System.Windows.Forms.TextBox()
        Me.NotifyMessage = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lbl_SoftwareHomePage = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblFolderSize = New System.Windows.Forms.Label()
        Me.lblProfileFolder = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblSoftwareName = New System.Windows.Forms.Label()
        Me.PasswordSwitchText = New System.Windows.Forms.Label()
        Me.controllo_tooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AnimationTimerPassword = New System.Windows.Forms.Timer(Me.components)
        Me.SwitchPasswordProtected = New SysaRio.SwitchControl()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_ProgressCircle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_Icona, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.DarkGray
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_opzioni, Me.ToolsToolStripMenuItem, Me.menu_help})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(510, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menu_opzioni
        '
        Me.menu_opzioni.BackColor = System.Drawing.Color.DarkGray
        Me.menu_opzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_lingua, Me.menu_Impostazioni, Me.menuBackupAutomatico, Me.ToolStripSeparator1, Me.menu_esci})
        Me.menu_opzioni.Name = "menu_opzioni"
        Me.menu_opzioni.Size = New System.Drawing.Size(60, 20)
        Me.menu_opzioni.Text = "&Opzioni"
        '
        'menu_lingua
        '
        Me.menu_lingua.BackColor = System.Drawing.SystemColors.Control
        Me.menu_lingua.Name = "menu_lingua"
        Me.menu_lingua.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.menu_lingua.Size = New System.Drawing.Size(221, 22)
        Me.menu_lingua.Text = "&Lingua"
        '
        'menu_Impostazioni
        '
        Me.menu_Impostazioni.BackColor = System.Drawing.SystemColors.Control
        Me.menu_Impostazioni.Name = "menu_Impostazioni"
        Me.menu_Impostazioni.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menu_Impostazioni.Size = New System.Drawing.Size(221, 22)
        Me.menu_Impostazioni.Text = "Impostazioni..."
        '
        'menuBackupAutomatico
        '
        Me.menuBackupAutomatico.BackColor = System.Drawing.SystemColors.Control
        Me.menuBackupAutomatico.Name = "menuBackupAutomatico"
        Me.menuBackupAutomatico.Size = New System.Drawing.Size(221, 22)
        Me.menuBackupAutomatico.Text = "Imposta Backup Automatici"
        Me.menuBackupAutomatico.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.DarkGray
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(218, 6)
        '
        'menu_esci
        '
        Me.menu_esci.BackColor = System.Drawing.SystemColors.Control
        Me.menu_esci.Name = "menu_esci"
        Me.menu_esci.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.menu_esci.Size = New System.Drawing.Size(221, 22)
        Me.menu_esci.Text = "&Esci"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.BackColor = System.Drawing.Color.DarkGray
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MigrazioneToolStripMenuItem, Me.OttimizzazioneToolStripMenuItem, Me.menu_PluginScanner, Me.menu_profileswitcher})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'MigrazioneToolStripMenuItem
        '
        Me.MigrazioneToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.MigrazioneToolStripMenuItem.Name = "MigrazioneToolStripMenuItem"
        Me.MigrazioneToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MigrazioneToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.MigrazioneToolStripMenuItem.Text = "Migrazione..."
        '
        'OttimizzazioneToolStripMenuItem
        '
        Me.OttimizzazioneToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.OttimizzazioneToolStripMenuItem.Name = "OttimizzazioneToolStripMenuItem"
        Me.OttimizzazioneToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OttimizzazioneToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.OttimizzazioneToolStripMenuItem.Text = "Ottimizzazione..."
        '
        'menu_PluginScanner
        '
        Me.menu_PluginScanner.BackColor = System.Drawing.SystemColors.Control
        Me.menu_PluginScanner.Name = "menu_PluginScanner"
        Me.menu_PluginScanner.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menu_PluginScanner.Size = New System.Drawing.Size(219, 22)
        Me.menu_PluginScanner.Text = "Plugin Scanner..."
        '
        'menu_profileswitcher
        '
        Me.menu_profileswitcher.Name = "menu_profileswitcher"
        Me.menu_profileswitcher.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.menu_profileswitcher.Size = New System.Drawing.Size(219, 22)
        Me.menu_profileswitcher.Text = "Profile Switcher..."
        '
        'menu_help
        '
        Me.menu_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_sitoweb, Me.menu_Donate, Me.ToolStripSeparator2, Me.menu_info})
        Me.menu_help.Name = "menu_help"
        Me.menu_help.Size = New System.Drawing.Size(24, 20)
        Me.menu_help.Text = "&?"
        '
        'menu_sitoweb
        '
        Me.menu_sitoweb.BackColor = System.Drawing.SystemColors.Control
        Me.menu_sitoweb.Name = "menu_sitoweb"
        Me.menu_sitoweb.Size = New System.Drawing.Size(141, 22)
        Me.menu_sitoweb.Text = "&Sito Web"
        '
        'menu_Donate
        '
        Me.menu_Donate.BackColor = System.Drawing.SystemColors.Control
        Me.menu_Donate.Name = "menu_Donate"
        Me.menu_Donate.Size = New System.Drawing.Size(141, 22)
        Me.menu_Donate.Text = "Donate"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(138, 6)
        '
        'menu_info
        '
        Me.menu_info.BackColor = System.Drawing.SystemColors.Control
        Me.menu_info.Name = "menu_info"
        Me.menu_info.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.menu_info.Size = New System.Drawing.Size(141, 22)
        Me.menu_info.Text = "&Info"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "backup"
        Me.SaveFileDialog1.Filter = "Backup File|*.backup"
        '
        'carica_backup
        '
        Me.carica_backup.Filter = "Backup File|*.backup"
        '
        'pbox_SelezionaSoftware
        '
        Me.pbox_SelezionaSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.pbox_SelezionaSoftware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbox_SelezionaSoftware.Location = New System.Drawing.Point(0, 24)
        Me.pbox_SelezionaSoftware.Name = "pbox_SelezionaSoftware"
        Me.pbox_SelezionaSoftware.Size = New System.Drawing.Size(600, 30)
        Me.pbox_SelezionaSoftware.TabIndex = 18
        Me.pbox_SelezionaSoftware.TabStop = False
        '
        'combo_software
        '
        Me.combo_software.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_software.FormattingEnabled = True
        Me.combo_software.Location = New System.Drawing.Point(308, 27)
        Me.combo_software.Name = "combo_software"
        Me.combo_software.Size = New System.Drawing.Size(193, 25)
        Me.combo_software.TabIndex = 2
        '
        'radio_ripristino
        '
        Me.radio_ripristino.AutoSize = True
        Me.radio_ripristino.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_ripristino.ForeColor = System.Drawing.Color.Black
        Me.radio_ripristino.Location = New System.Drawing.Point(321, 179)
        Me.radio_ripristino.Name = "radio_ripristino"
        Me.radio_ripristino.Size = New System.Drawing.Size(95, 25)
        Me.radio_ripristino.TabIndex = 5
        Me.radio_ripristino.Text = "Ripristino"
        Me.radio_ripristino.UseVisualStyleBackColor = True
        '
        'radio_backup
        '
        Me.radio_backup.AutoSize = True
        Me.radio_backup.BackColor = System.Drawing.Color.Gainsboro
        Me.radio_backup.Checked = True
        Me.radio_backup.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.radio_backup.FlatAppearance.BorderSize = 3
        Me.radio_backup.FlatAppearance.CheckedBackColor = System.Drawing.Color.Red
        Me.radio_backup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.radio_backup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.radio_backup.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radio_backup.ForeColor = System.Drawing.Color.Black
        Me.radio_backup.Location = New System.Drawing.Point(102, 179)
        Me.radio_backup.Name = "radio_backup"
        Me.radio_backup.Size = New System.Drawing.Size(78, 25)
        Me.radio_backup.TabIndex = 4
        Me.radio_backup.TabStop = True
        Me.radio_backup.Text = "Backup"
        Me.radio_backup.UseVisualStyleBackColor = False
        '
        'btn_avvia
        '
        Me.btn_avvia.AutoSize = True
        Me.btn_avvia.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_avvia.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btn_avvia.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btn_avvia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_avvia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_avvia.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_avvia.Location = New System.Drawing.Point(0, 277)
        Me.btn_avvia.Name = "btn_avvia"
        Me.btn_avvia.Size = New System.Drawing.Size(510, 33)
        Me.btn_avvia.TabIndex = 9
        Me.btn_avvia.Text = "Avvia"
        Me.btn_avvia.UseVisualStyleBackColor = False
        '
        'lblSelezionaSoftware
        '
        Me.lblSelezionaSoftware.AutoSize = True
        Me.lblSelezionaSoftware.BackColor = System.Drawing.Color.Transparent
        Me.lblSelezionaSoftware.ForeColor = System.Drawing.Color.Gainsboro
        Me.lblSelezionaSoftware.Location = New System.Drawing.Point(12, 30)
        Me.lblSelezionaSoftware.Name = "lblSelezionaSoftware"
        Me.lblSelezionaSoftware.Size = New System.Drawing.Size(46, 17)
        Me.lblSelezionaSoftware.TabIndex = 1
        Me.lblSelezionaSoftware.Text = "Label1"
        '
        'pbox_ProgressCircle
        '
        Me.pbox_ProgressCircle.Image = My.Resources.Resources.Ring_01
        Me.pbox_ProgressCircle.Location = New System.Drawing.Point(185, 136)
        Me.pbox_ProgressCircle.Name = "pbox_ProgressCircle"
        Me.pbox_ProgressCircle.Size = New System.Drawing.Size(140, 140)
        Me.pbox_ProgressCircle.TabIndex = 19
        Me.pbox_ProgressCircle.TabStop = False
        Me.pbox_ProgressCircle.Visible = False
        '
        'lbl_Operazione
        '
        Me.lbl_Operazione.AutoSize = True
        Me.lbl_Operazione.BackColor = System.Drawing.Color.Gainsboro
        Me.lbl_Operazione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Operazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.lbl_Operazione.Location = New System.Drawing.Point(4, 145)
        Me.lbl_Operazione.Name = "lbl_Operazione"
        Me.lbl_Operazione.Size = New System.Drawing.Size(82, 17)
        Me.lbl_Operazione.TabIndex = 3
        Me.lbl_Operazione.Text = "Operazione:"
        '
        'pbox_Icona
        '
        Me.pbox_Icona.Image = My.Resources.Resources.Operazione
        Me.pbox_Icona.Location = New System.Drawing.Point(3, 10)
        Me.pbox_Icona.Name = "pbox_Icona"
        Me.pbox_Icona.Size = New System.Drawing.Size(64, 64)
        Me.pbox_Icona.TabIndex = 21
        Me.pbox_Icona.TabStop = False
        '
        'txt_ArchivePassword
        '
        Me.txt_ArchivePassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.txt_ArchivePassword.Enabled = False
        Me.txt_ArchivePassword.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ArchivePassword.ForeColor = System.Drawing.Color.Gainsboro
        Me.txt_ArchivePassword.Location = New System.Drawing.Point(148, 238)
        Me.txt_ArchivePassword.Name = "txt_ArchivePassword"
        Me.txt_ArchivePassword.Size = New System.Drawing.Size(PasswordMaxWidth, 29)
        Me.txt_ArchivePassword.TabIndex = 7
        Me.txt_ArchivePassword.Visible = False
        '
        'NotifyMessage
        '
        Me.NotifyMessage.Text = "Zalvara Backup & Restore"
        '
        'lbl_SoftwareHomePage
        '
        Me.lbl_SoftwareHomePage.AutoSize = True
        Me.lbl_SoftwareHomePage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_SoftwareHomePage.Location = New System.Drawing.Point(68, 63)
        Me.lbl_SoftwareHomePage.Name = "lbl_SoftwareHomePage"
        Me.lbl_SoftwareHomePage.Size = New System.Drawing.Size(68, 17)
        Me.lbl_SoftwareHomePage.TabIndex = 8
        Me.lbl_SoftwareHomePage.TabStop = True
        Me.lbl_SoftwareHomePage.Text = "LinkLabel1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.lblFolderSize)
        Me.Panel1.Controls.Add(Me.lblProfileFolder)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.lblSoftwareName)
        Me.Panel1.Controls.Add(Me.pbox_Icona)
        Me.Panel1.Controls.Add(Me.lbl_SoftwareHomePage)
        Me.Panel1.Location = New System.Drawing.Point(7, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(494, 84)
        Me.Panel1.TabIndex = 22
        '
        'lblFolderSize
        '
        Me.lblFolderSize.AutoSize = True
        Me.lblFolderSize.Location = New System.Drawing.Point(68, 39)
        Me.lblFolderSize.Name = "lblFolderSize"
        Me.lblFolderSize.Size = New System.Drawing.Size(75, 17)
        Me.lblFolderSize.TabIndex = 25
        Me.lblFolderSize.Text = "Folder Size:"
        '
        'lblProfileFolder
        '
        Me.lblProfileFolder.AutoSize = True
        Me.lblProfileFolder.Location = New System.Drawing.Point(68, 22)
        Me.lblProfileFolder.Name = "lblProfileFolder"
        Me.lblProfileFolder.Size = New System.Drawing.Size(87, 17)
        Me.lblProfileFolder.TabIndex = 24
        Me.lblProfileFolder.Text = "Profile folder:"
        Me.controllo_tooltip.SetToolTip(Me.lblProfileFolder, "Zalvara Backup && Restore")
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(197, 6)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(45, 17)
        Me.lblVersion.TabIndex = 23
        Me.lblVersion.Text = "0.0.0.0"
        '
        'lblSoftwareName
        '
        Me.lblSoftwareName.AutoSize = True
        Me.lblSoftwareName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSoftwareName.Location = New System.Drawing.Point(68, 3)
        Me.lblSoftwareName.Name = "lblSoftwareName"
        Me.lblSoftwareName.Size = New System.Drawing.Size(129, 21)
        Me.lblSoftwareName.TabIndex = 22
        Me.lblSoftwareName.Text = "Nome Software"
        '
        'PasswordSwitchText
        '
        Me.PasswordSwitchText.AutoSize = True
        Me.PasswordSwitchText.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.PasswordSwitchText.Location = New System.Drawing.Point(190, 214)
        Me.PasswordSwitchText.Name = "PasswordSwitchText"
        Me.PasswordSwitchText.Size = New System.Drawing.Size(146, 21)
        Me.PasswordSwitchText.TabIndex = 24
        Me.PasswordSwitchText.Text = "Password Protected"
        '
        'controllo_tooltip
        '
        Me.controllo_tooltip.ShowAlways = True
        '
        'AnimationTimerPassword
        '
        Me.AnimationTimerPassword.Interval = 10
        '
        'SwitchPasswordProtected
        '
        Me.SwitchPasswordProtected.Checked = False
        Me.SwitchPasswordProtected.Location = New System.Drawing.Point(147, 215)
        Me.SwitchPasswordProtected.Name = "SwitchPasswordProtected"
        Me.SwitchPasswordProtected.Size = New System.Drawing.Size(44, 20)
        Me.SwitchPasswordProtected.SwitchColorOff = System.Drawing.Color.Gray
        Me.SwitchPasswordProtected.SwitchColorOn = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(120, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.SwitchPasswordProtected.TabIndex = 23
        '
        'Backup_Restore
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(510, 310)
        Me.Controls.Add(Me.SwitchPasswordProtected)
        Me.Controls.Add(Me.PasswordSwitchText)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txt_ArchivePassword)
        Me.Controls.Add(Me.lbl_Operazione)
        Me.Controls.Add(Me.radio_ripristino)
        Me.Controls.Add(Me.pbox_ProgressCircle)
        Me.Controls.Add(Me.radio_backup)
        Me.Controls.Add(Me.lblSelezionaSoftware)
        Me.Controls.Add(Me.combo_software)
        Me.Controls.Add(Me.btn_avvia)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pbox_SelezionaSoftware)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Backup_Restore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zalvara Backup & Restore"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_ProgressCircle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_Icona, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents menu_opzioni As ToolStripMenuItem
    Friend WithEvents menu_lingua As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents menu_esci As ToolStripMenuItem
    Friend WithEvents menu_help As ToolStripMenuItem
    Friend WithEvents menu_info As ToolStripMenuItem
    Friend WithEvents menu_sitoweb As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents carica_backup As OpenFileDialog
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents menuBackupAutomatico As ToolStripMenuItem
    Friend WithEvents menu_Impostazioni As ToolStripMenuItem
    Friend WithEvents combo_software As ComboBox
    Friend WithEvents radio_ripristino As RadioButton
    Friend WithEvents radio_backup As RadioButton
    Friend WithEvents btn_avvia As Button
    Friend WithEvents lblSelezionaSoftware As Label
    Friend WithEvents pbox_SelezionaSoftware As PictureBox
    Friend WithEvents pbox_ProgressCircle As PictureBox
    Friend WithEvents lbl_Operazione As Label
    Friend WithEvents pbox_Icona As PictureBox
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MigrazioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OttimizzazioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents menu_Donate As ToolStripMenuItem
    Friend WithEvents txt_ArchivePassword As TextBox
    Friend WithEvents menu_PluginScanner As ToolStripMenuItem
    Friend WithEvents NotifyMessage As NotifyIcon
    Friend WithEvents lbl_SoftwareHomePage As LinkLabel
    Friend WithEvents menu_profileswitcher As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblFolderSize As Label
    Friend WithEvents lblProfileFolder As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblSoftwareName As Label
    Friend WithEvents SwitchPasswordProtected As SwitchControl
    Friend WithEvents PasswordSwitchText As Label
    Friend WithEvents controllo_tooltip As ToolTip
    Friend WithEvents AnimationTimerPassword As Timer
End Class
