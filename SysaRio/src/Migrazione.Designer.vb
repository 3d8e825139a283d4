<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Migrazione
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
        Me.components = New System.ComponentModel.Container()
        Me.btnAvvia = New System.Windows.Forms.Button()
        Me.lblMigrazioneDestinazione = New System.Windows.Forms.Label()
        Me.lblMigrazioneOrigine = New System.Windows.Forms.Label()
        Me.cmbMigrationDestination = New System.Windows.Forms.ComboBox()
        Me.cmbMigrationSource = New System.Windows.Forms.ComboBox()
        Me.pbox_SelezionaSoftware = New System.Windows.Forms.PictureBox()
        Me.lblMigrazioneOrigineFile = New System.Windows.Forms.Label()
        Me.btnFileOrigine = New System.Windows.Forms.Button()
        Me.txtFileOrigine = New System.Windows.Forms.TextBox()
        Me.txtFileDestinazione = New System.Windows.Forms.TextBox()
        Me.btnFileDestinazione = New System.Windows.Forms.Button()
        Me.lblMigrazioneDestinazioneFile = New System.Windows.Forms.Label()
        Me.SalvaBackup = New System.Windows.Forms.SaveFileDialog()
        Me.CaricaBackup = New System.Windows.Forms.OpenFileDialog()
        Me.tipMigrazione = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerMigrazione = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAvvia
        '
        Me.btnAvvia.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnAvvia.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAvvia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAvvia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvvia.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnAvvia.Location = New System.Drawing.Point(0, 180)
        Me.btnAvvia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAvvia.Name = "btnAvvia"
        Me.btnAvvia.Size = New System.Drawing.Size(494, 39)
        Me.btnAvvia.TabIndex = 10
        Me.btnAvvia.Text = "Avvia"
        Me.btnAvvia.UseVisualStyleBackColor = False
        '
        'lblMigrazioneDestinazione
        '
        Me.lblMigrazioneDestinazione.AutoSize = True
        Me.lblMigrazioneDestinazione.Location = New System.Drawing.Point(6, 107)
        Me.lblMigrazioneDestinazione.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMigrazioneDestinazione.Name = "lblMigrazioneDestinazione"
        Me.lblMigrazioneDestinazione.Size = New System.Drawing.Size(139, 17)
        Me.lblMigrazioneDestinazione.TabIndex = 5
        Me.lblMigrazioneDestinazione.Text = "Software destinazione:"
        '
        'lblMigrazioneOrigine
        '
        Me.lblMigrazioneOrigine.AutoSize = True
        Me.lblMigrazioneOrigine.Location = New System.Drawing.Point(6, 11)
        Me.lblMigrazioneOrigine.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMigrazioneOrigine.Name = "lblMigrazioneOrigine"
        Me.lblMigrazioneOrigine.Size = New System.Drawing.Size(122, 17)
        Me.lblMigrazioneOrigine.TabIndex = 0
        Me.lblMigrazioneOrigine.Text = "Software di origine:"
        '
        'cmbMigrationDestination
        '
        Me.cmbMigrationDestination.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.cmbMigrationDestination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMigrationDestination.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMigrationDestination.ForeColor = System.Drawing.Color.Gainsboro
        Me.cmbMigrationDestination.FormattingEnabled = True
        Me.cmbMigrationDestination.Location = New System.Drawing.Point(235, 101)
        Me.cmbMigrationDestination.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbMigrationDestination.Name = "cmbMigrationDestination"
        Me.cmbMigrationDestination.Size = New System.Drawing.Size(247, 25)
        Me.cmbMigrationDestination.TabIndex = 6
        '
        'cmbMigrationSource
        '
        Me.cmbMigrationSource.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbMigrationSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMigrationSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMigrationSource.FormattingEnabled = True
        Me.cmbMigrationSource.Location = New System.Drawing.Point(235, 6)
        Me.cmbMigrationSource.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbMigrationSource.Name = "cmbMigrationSource"
        Me.cmbMigrationSource.Size = New System.Drawing.Size(247, 25)
        Me.cmbMigrationSource.TabIndex = 1
        '
        'pbox_SelezionaSoftware
        '
        Me.pbox_SelezionaSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.pbox_SelezionaSoftware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbox_SelezionaSoftware.Dock = System.Windows.Forms.DockStyle.Top
        Me.pbox_SelezionaSoftware.Location = New System.Drawing.Point(0, 0)
        Me.pbox_SelezionaSoftware.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pbox_SelezionaSoftware.Name = "pbox_SelezionaSoftware"
        Me.pbox_SelezionaSoftware.Size = New System.Drawing.Size(494, 39)
        Me.pbox_SelezionaSoftware.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbox_SelezionaSoftware.TabIndex = 22
        Me.pbox_SelezionaSoftware.TabStop = False
        '
        'lblMigrazioneOrigineFile
        '
        Me.lblMigrazioneOrigineFile.AutoSize = True
        Me.lblMigrazioneOrigineFile.Location = New System.Drawing.Point(6, 56)
        Me.lblMigrazioneOrigineFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMigrazioneOrigineFile.Name = "lblMigrazioneOrigineFile"
        Me.lblMigrazioneOrigineFile.Size = New System.Drawing.Size(30, 17)
        Me.lblMigrazioneOrigineFile.TabIndex = 2
        Me.lblMigrazioneOrigineFile.Text = "File:"
        '
        'btnFileOrigine
        '
        Me.btnFileOrigine.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileOrigine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnFileOrigine.Location = New System.Drawing.Point(437, 50)
        Me.btnFileOrigine.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFileOrigine.Name = "btnFileOrigine"
        Me.btnFileOrigine.Size = New System.Drawing.Size(47, 25)
        Me.btnFileOrigine.TabIndex = 4
        Me.btnFileOrigine.Text = "..."
        Me.btnFileOrigine.UseVisualStyleBackColor = True
        '
        'txtFileOrigine
        '
        Me.txtFileOrigine.BackColor = System.Drawing.Color.Gainsboro
        Me.txtFileOrigine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.txtFileOrigine.Location = New System.Drawing.Point(235, 50)
        Me.txtFileOrigine.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFileOrigine.Name = "txtFileOrigine"
        Me.txtFileOrigine.Size = New System.Drawing.Size(194, 25)
        Me.txtFileOrigine.TabIndex = 3
        '
        'txtFileDestinazione
        '
        Me.txtFileDestinazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.txtFileDestinazione.ForeColor = System.Drawing.Color.Gainsboro
        Me.txtFileDestinazione.Location = New System.Drawing.Point(235, 136)
        Me.txtFileDestinazione.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFileDestinazione.Name = "txtFileDestinazione"
        Me.txtFileDestinazione.Size = New System.Drawing.Size(194, 25)
        Me.txtFileDestinazione.TabIndex = 8
        '
        'btnFileDestinazione
        '
        Me.btnFileDestinazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnFileDestinazione.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFileDestinazione.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnFileDestinazione.Location = New System.Drawing.Point(437, 136)
        Me.btnFileDestinazione.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFileDestinazione.Name = "btnFileDestinazione"
        Me.btnFileDestinazione.Size = New System.Drawing.Size(47, 25)
        Me.btnFileDestinazione.TabIndex = 9
        Me.btnFileDestinazione.Text = "..."
        Me.btnFileDestinazione.UseVisualStyleBackColor = False
        '
        'lblMigrazioneDestinazioneFile
        '
        Me.lblMigrazioneDestinazioneFile.AutoSize = True
        Me.lblMigrazioneDestinazioneFile.Location = New System.Drawing.Point(6, 141)
        Me.lblMigrazioneDestinazioneFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMigrazioneDestinazioneFile.Name = "lblMigrazioneDestinazioneFile"
        Me.lblMigrazioneDestinazioneFile.Size = New System.Drawing.Size(30, 17)
        Me.lblMigrazioneDestinazioneFile.TabIndex = 7
        Me.lblMigrazioneDestinazioneFile.Text = "File:"
        '
        'SalvaBackup
        '
        Me.SalvaBackup.DefaultExt = "backup"
        Me.SalvaBackup.Filter = "Backup File|*.backup"
        '
        'CaricaBackup
        '
        Me.CaricaBackup.Filter = "Backup File|*.backup"
        '
        'Migrazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(494, 219)
        Me.Controls.Add(Me.txtFileDestinazione)
        Me.Controls.Add(Me.btnFileDestinazione)
        Me.Controls.Add(Me.lblMigrazioneDestinazioneFile)
        Me.Controls.Add(Me.txtFileOrigine)
        Me.Controls.Add(Me.btnFileOrigine)
        Me.Controls.Add(Me.lblMigrazioneOrigineFile)
        Me.Controls.Add(Me.cmbMigrationDestination)
        Me.Controls.Add(Me.lblMigrazioneDestinazione)
        Me.Controls.Add(Me.btnAvvia)
        Me.Controls.Add(Me.lblMigrazioneOrigine)
        Me.Controls.Add(Me.cmbMigrationSource)
        Me.Controls.Add(Me.pbox_SelezionaSoftware)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Migrazione"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Migrazione"
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnAvvia As Button
    Friend WithEvents lblMigrazioneDestinazione As Label
    Friend WithEvents lblMigrazioneOrigine As Label
    Friend WithEvents cmbMigrationDestination As ComboBox
    Friend WithEvents cmbMigrationSource As ComboBox
    Friend WithEvents pbox_SelezionaSoftware As PictureBox
    Friend WithEvents lblMigrazioneOrigineFile As Label
    Friend WithEvents btnFileOrigine As Button
    Friend WithEvents txtFileOrigine As TextBox
    Friend WithEvents txtFileDestinazione As TextBox
    Friend WithEvents btnFileDestinazione As Button
    Friend WithEvents lblMigrazioneDestinazioneFile As Label
    Friend WithEvents SalvaBackup As SaveFileDialog
    Friend WithEvents CaricaBackup As OpenFileDialog
    Friend WithEvents tipMigrazione As ToolTip
    Friend WithEvents TimerMigrazione As Timer
End Class
