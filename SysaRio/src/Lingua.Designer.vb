<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Lingua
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lingua))
        Me.button_imposta_lingua = New System.Windows.Forms.Button()
        Me.combo_scelta_lingua = New System.Windows.Forms.ComboBox()
        Me.pbox_SelezionaSoftware = New System.Windows.Forms.PictureBox()
        Me.pbox_bandiera = New System.Windows.Forms.PictureBox()
        Me.lblLingua = New System.Windows.Forms.Label()
        Me.label_sitoweb = New System.Windows.Forms.Label()
        Me.label_versione = New System.Windows.Forms.Label()
        Me.label_tradotto = New System.Windows.Forms.Label()
        Me.label_lingua = New System.Windows.Forms.Label()
        Me.lst_Languages = New System.Windows.Forms.ListView()
        Me.colTranslation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colVersion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colTranslator = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDownloadLanguage = New System.Windows.Forms.Button()
        Me.btnScanOnline = New System.Windows.Forms.Button()
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbox_bandiera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'button_imposta_lingua
        '
        Me.button_imposta_lingua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.button_imposta_lingua.Location = New System.Drawing.Point(348, 4)
        Me.button_imposta_lingua.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.button_imposta_lingua.Name = "button_imposta_lingua"
        Me.button_imposta_lingua.Size = New System.Drawing.Size(88, 27)
        Me.button_imposta_lingua.TabIndex = 2
        Me.button_imposta_lingua.Text = "Imposta"
        Me.button_imposta_lingua.UseVisualStyleBackColor = True
        '
        'combo_scelta_lingua
        '
        Me.combo_scelta_lingua.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_scelta_lingua.FormattingEnabled = True
        Me.combo_scelta_lingua.Location = New System.Drawing.Point(191, 6)
        Me.combo_scelta_lingua.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.combo_scelta_lingua.Name = "combo_scelta_lingua"
        Me.combo_scelta_lingua.Size = New System.Drawing.Size(150, 23)
        Me.combo_scelta_lingua.TabIndex = 1
        '
        'pbox_SelezionaSoftware
        '
        Me.pbox_SelezionaSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.pbox_SelezionaSoftware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbox_SelezionaSoftware.Location = New System.Drawing.Point(0, 0)
        Me.pbox_SelezionaSoftware.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pbox_SelezionaSoftware.Name = "pbox_SelezionaSoftware"
        Me.pbox_SelezionaSoftware.Size = New System.Drawing.Size(700, 35)
        Me.pbox_SelezionaSoftware.TabIndex = 19
        Me.pbox_SelezionaSoftware.TabStop = False
        '
        'pbox_bandiera
        '
        Me.pbox_bandiera.BackColor = System.Drawing.Color.Transparent
        Me.pbox_bandiera.Location = New System.Drawing.Point(18, 42)
        Me.pbox_bandiera.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pbox_bandiera.Name = "pbox_bandiera"
        Me.pbox_bandiera.Size = New System.Drawing.Size(27, 23)
        Me.pbox_bandiera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbox_bandiera.TabIndex = 20
        Me.pbox_bandiera.TabStop = False
        '
        'lblLingua
        '
        Me.lblLingua.AutoSize = True
        Me.lblLingua.Location = New System.Drawing.Point(14, 12)
        Me.lblLingua.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLingua.Name = "lblLingua"
        Me.lblLingua.Size = New System.Drawing.Size(46, 15)
        Me.lblLingua.TabIndex = 0
        Me.lblLingua.Text = "Lingua:"
        '
        'label_sitoweb
        '
        Me.label_sitoweb.AutoSize = True
        Me.label_sitoweb.Location = New System.Drawing.Point(16, 104)
        Me.label_sitoweb.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label_sitoweb.Name = "label_sitoweb"
        Me.label_sitoweb.Size = New System.Drawing.Size(115, 15)
        Me.label_sitoweb.TabIndex = 6
        Me.label_sitoweb.Text = "Sito Web Traduttore:"
        '
        'label_versione
        '
        Me.label_versione.AutoSize = True
        Me.label_versione.Location = New System.Drawing.Point(16, 87)
        Me.label_versione.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label_versione.Name = "label_versione"
        Me.label_versione.Size = New System.Drawing.Size(115, 15)
        Me.label_versione.TabIndex = 5
        Me.label_versione.Text = "Versione Traduzione:"
        '
        'label_tradotto
        '
        Me.label_tradotto.AutoSize = True
        Me.label_tradotto.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_tradotto.Location = New System.Drawing.Point(16, 70)
        Me.label_tradotto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label_tradotto.Name = "label_tradotto"
        Me.label_tradotto.Size = New System.Drawing.Size(71, 15)
        Me.label_tradotto.TabIndex = 4
        Me.label_tradotto.Text = "Tradotto da:"
        '
        'label_lingua
        '
        Me.label_lingua.AutoSize = True
        Me.label_lingua.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_lingua.Location = New System.Drawing.Point(49, 42)
        Me.label_lingua.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label_lingua.Name = "label_lingua"
        Me.label_lingua.Size = New System.Drawing.Size(66, 21)
        Me.label_lingua.TabIndex = 3
        Me.label_lingua.Text = "Lingua:"
        '
        'lst_Languages
        '
        Me.lst_Languages.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colTranslation, Me.colVersion, Me.colTranslator})
        Me.lst_Languages.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lst_Languages.FullRowSelect = True
        Me.lst_Languages.GridLines = True
        Me.lst_Languages.HideSelection = False
        Me.lst_Languages.LargeImageList = Me.ImageList1
        Me.lst_Languages.Location = New System.Drawing.Point(0, 163)
        Me.lst_Languages.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lst_Languages.MultiSelect = False
        Me.lst_Languages.Name = "lst_Languages"
        Me.lst_Languages.Size = New System.Drawing.Size(443, 220)
        Me.lst_Languages.SmallImageList = Me.ImageList1
        Me.lst_Languages.TabIndex = 21
        Me.lst_Languages.UseCompatibleStateImageBehavior = False
        Me.lst_Languages.View = System.Windows.Forms.View.Details
        '
        'colTranslation
        '
        Me.colTranslation.Text = "Language"
        Me.colTranslation.Width = 150
        '
        'colVersion
        '
        Me.colVersion.Text = "Version"
        '
        'colTranslator
        '
        Me.colTranslator.Text = "Translator"
        Me.colTranslator.Width = 210
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "new.png")
        Me.ImageList1.Images.SetKeyName(1, "update.png")
        '
        'btnDownloadLanguage
        '
        Me.btnDownloadLanguage.AutoSize = True
        Me.btnDownloadLanguage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnDownloadLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnDownloadLanguage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnDownloadLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownloadLanguage.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownloadLanguage.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnDownloadLanguage.Location = New System.Drawing.Point(0, 383)
        Me.btnDownloadLanguage.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnDownloadLanguage.Name = "btnDownloadLanguage"
        Me.btnDownloadLanguage.Size = New System.Drawing.Size(443, 33)
        Me.btnDownloadLanguage.TabIndex = 22
        Me.btnDownloadLanguage.Text = "Download"
        Me.btnDownloadLanguage.UseVisualStyleBackColor = False
        '
        'btnScanOnline
        '
        Me.btnScanOnline.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnScanOnline.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btnScanOnline.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnScanOnline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScanOnline.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanOnline.ForeColor = System.Drawing.Color.Gainsboro
        Me.btnScanOnline.Location = New System.Drawing.Point(0, 123)
        Me.btnScanOnline.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnScanOnline.Name = "btnScanOnline"
        Me.btnScanOnline.Size = New System.Drawing.Size(443, 40)
        Me.btnScanOnline.TabIndex = 24
        Me.btnScanOnline.Text = "Check Online"
        Me.btnScanOnline.UseVisualStyleBackColor = False
        '
        'Lingua
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(443, 416)
        Me.Controls.Add(Me.btnScanOnline)
        Me.Controls.Add(Me.lst_Languages)
        Me.Controls.Add(Me.btnDownloadLanguage)
        Me.Controls.Add(Me.label_sitoweb)
        Me.Controls.Add(Me.label_versione)
        Me.Controls.Add(Me.label_tradotto)
        Me.Controls.Add(Me.label_lingua)
        Me.Controls.Add(Me.lblLingua)
        Me.Controls.Add(Me.pbox_bandiera)
        Me.Controls.Add(Me.combo_scelta_lingua)
        Me.Controls.Add(Me.button_imposta_lingua)
        Me.Controls.Add(Me.pbox_SelezionaSoftware)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Lingua"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lingua"
        Me.TopMost = True
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbox_bandiera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents button_imposta_lingua As System.Windows.Forms.Button
    Friend WithEvents combo_scelta_lingua As System.Windows.Forms.ComboBox
    Friend WithEvents pbox_SelezionaSoftware As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_bandiera As System.Windows.Forms.PictureBox
    Friend WithEvents lblLingua As System.Windows.Forms.Label
    Friend WithEvents label_sitoweb As System.Windows.Forms.Label
    Friend WithEvents label_versione As System.Windows.Forms.Label
    Friend WithEvents label_tradotto As System.Windows.Forms.Label
    Friend WithEvents label_lingua As System.Windows.Forms.Label
    Friend WithEvents lst_Languages As System.Windows.Forms.ListView
    Friend WithEvents colTranslation As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVersion As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTranslator As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnDownloadLanguage As System.Windows.Forms.Button
    Friend WithEvents btnScanOnline As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
