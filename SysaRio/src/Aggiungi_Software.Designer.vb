<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Aggiungi_Software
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Aggiungi_Software))
        Me.btn_sfoglia_folder = New System.Windows.Forms.Button()
        Me.btn_sfoglia_nome = New System.Windows.Forms.Button()
        Me.txt_cartella = New System.Windows.Forms.TextBox()
        Me.lbl_folder = New System.Windows.Forms.Label()
        Me.txt_nome_file = New System.Windows.Forms.TextBox()
        Me.lbl_nome_file = New System.Windows.Forms.Label()
        Me.txt_nome_software = New System.Windows.Forms.TextBox()
        Me.lbl_software_name = New System.Windows.Forms.Label()
        Me.btn_crea_modulo = New System.Windows.Forms.Button()
        Me.txt_version = New System.Windows.Forms.TextBox()
        Me.lbl_Versione = New System.Windows.Forms.Label()
        Me.txt_autore = New System.Windows.Forms.TextBox()
        Me.lbl_autore = New System.Windows.Forms.Label()
        Me.Search_Name = New System.Windows.Forms.OpenFileDialog()
        Me.Save_NewModule = New System.Windows.Forms.SaveFileDialog()
        Me.Search_Folder = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnAiuto = New System.Windows.Forms.Button()
        Me.pbox_SelezionaSoftware = New System.Windows.Forms.PictureBox()
        Me.lblInserisciDati = New System.Windows.Forms.Label()
        Me.lblInformazioniAutore = New System.Windows.Forms.Label()
        Me.btn_Annulla = New System.Windows.Forms.Button()
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_sfoglia_folder
        '
        Me.btn_sfoglia_folder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sfoglia_folder.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sfoglia_folder.Location = New System.Drawing.Point(339, 98)
        Me.btn_sfoglia_folder.Name = "btn_sfoglia_folder"
        Me.btn_sfoglia_folder.Size = New System.Drawing.Size(75, 25)
        Me.btn_sfoglia_folder.TabIndex = 8
        Me.btn_sfoglia_folder.Text = "Sfoglia..."
        Me.btn_sfoglia_folder.UseVisualStyleBackColor = False
        '
        'btn_sfoglia_nome
        '
        Me.btn_sfoglia_nome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sfoglia_nome.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sfoglia_nome.Location = New System.Drawing.Point(339, 70)
        Me.btn_sfoglia_nome.Name = "btn_sfoglia_nome"
        Me.btn_sfoglia_nome.Size = New System.Drawing.Size(75, 25)
        Me.btn_sfoglia_nome.TabIndex = 5
        Me.btn_sfoglia_nome.Text = "Sfoglia..."
        Me.btn_sfoglia_nome.UseVisualStyleBackColor = False
        '
        'txt_cartella
        '
        Me.txt_cartella.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_cartella.Location = New System.Drawing.Point(110, 100)
        Me.txt_cartella.Name = "txt_cartella"
        Me.txt_cartella.Size = New System.Drawing.Size(226, 22)
        Me.txt_cartella.TabIndex = 7
        '
        'lbl_folder
        '
        Me.lbl_folder.AutoSize = True
        Me.lbl_folder.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_folder.Location = New System.Drawing.Point(21, 104)
        Me.lbl_folder.Name = "lbl_folder"
        Me.lbl_folder.Size = New System.Drawing.Size(48, 13)
        Me.lbl_folder.TabIndex = 6
        Me.lbl_folder.Text = "Cartella:"
        '
        'txt_nome_file
        '
        Me.txt_nome_file.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nome_file.Location = New System.Drawing.Point(110, 72)
        Me.txt_nome_file.Name = "txt_nome_file"
        Me.txt_nome_file.Size = New System.Drawing.Size(226, 22)
        Me.txt_nome_file.TabIndex = 4
        '
        'lbl_nome_file
        '
        Me.lbl_nome_file.AutoSize = True
        Me.lbl_nome_file.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nome_file.Location = New System.Drawing.Point(21, 76)
        Me.lbl_nome_file.Name = "lbl_nome_file"
        Me.lbl_nome_file.Size = New System.Drawing.Size(57, 13)
        Me.lbl_nome_file.TabIndex = 3
        Me.lbl_nome_file.Text = "Nome File:"
        '
        'txt_nome_software
        '
        Me.txt_nome_software.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nome_software.Location = New System.Drawing.Point(110, 44)
        Me.txt_nome_software.Name = "txt_nome_software"
        Me.txt_nome_software.Size = New System.Drawing.Size(226, 22)
        Me.txt_nome_software.TabIndex = 2
        '
        'lbl_software_name
        '
        Me.lbl_software_name.AutoSize = True
        Me.lbl_software_name.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_software_name.Location = New System.Drawing.Point(21, 48)
        Me.lbl_software_name.Name = "lbl_software_name"
        Me.lbl_software_name.Size = New System.Drawing.Size(82, 13)
        Me.lbl_software_name.TabIndex = 1
        Me.lbl_software_name.Text = "Nome Software:"
        '
        'btn_crea_modulo
        '
        Me.btn_crea_modulo.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btn_crea_modulo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_crea_modulo.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_crea_modulo.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_crea_modulo.Location = New System.Drawing.Point(0, 266)
        Me.btn_crea_modulo.Name = "btn_crea_modulo"
        Me.btn_crea_modulo.Size = New System.Drawing.Size(250, 32)
        Me.btn_crea_modulo.TabIndex = 17
        Me.btn_crea_modulo.Text = "Crea Modulo"
        Me.btn_crea_modulo.UseVisualStyleBackColor = False
        '
        'txt_version
        '
        Me.txt_version.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_version.Location = New System.Drawing.Point(110, 198)
        Me.txt_version.Name = "txt_version"
        Me.txt_version.Size = New System.Drawing.Size(226, 22)
        Me.txt_version.TabIndex = 15
        '
        'lbl_Versione
        '
        Me.lbl_Versione.AutoSize = True
        Me.lbl_Versione.Location = New System.Drawing.Point(21, 202)
        Me.lbl_Versione.Name = "lbl_Versione"
        Me.lbl_Versione.Size = New System.Drawing.Size(58, 14)
        Me.lbl_Versione.TabIndex = 14
        Me.lbl_Versione.Text = "Versione:"
        '
        'txt_autore
        '
        Me.txt_autore.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_autore.Location = New System.Drawing.Point(110, 169)
        Me.txt_autore.Name = "txt_autore"
        Me.txt_autore.Size = New System.Drawing.Size(226, 22)
        Me.txt_autore.TabIndex = 11
        '
        'lbl_autore
        '
        Me.lbl_autore.AutoSize = True
        Me.lbl_autore.Location = New System.Drawing.Point(21, 173)
        Me.lbl_autore.Name = "lbl_autore"
        Me.lbl_autore.Size = New System.Drawing.Size(46, 14)
        Me.lbl_autore.TabIndex = 10
        Me.lbl_autore.Text = "Autore:"
        '
        'Search_Name
        '
        Me.Search_Name.Filter = "File EXE|*.exe"
        '
        'Save_NewModule
        '
        Me.Save_NewModule.Filter = "Backup Restore Module|*.mdl"
        '
        'Search_Folder
        '
        Me.Search_Folder.ShowNewFolderButton = False
        '
        'btnAiuto
        '
        Me.btnAiuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAiuto.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAiuto.Location = New System.Drawing.Point(339, 229)
        Me.btnAiuto.Name = "btnAiuto"
        Me.btnAiuto.Size = New System.Drawing.Size(75, 25)
        Me.btnAiuto.TabIndex = 16
        Me.btnAiuto.Text = "Aiuto"
        Me.btnAiuto.UseVisualStyleBackColor = False
        '
        'pbox_SelezionaSoftware
        '
        Me.pbox_SelezionaSoftware.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.pbox_SelezionaSoftware.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbox_SelezionaSoftware.Location = New System.Drawing.Point(0, 0)
        Me.pbox_SelezionaSoftware.Name = "pbox_SelezionaSoftware"
        Me.pbox_SelezionaSoftware.Size = New System.Drawing.Size(434, 32)
        Me.pbox_SelezionaSoftware.TabIndex = 20
        Me.pbox_SelezionaSoftware.TabStop = False
        '
        'lblInserisciDati
        '
        Me.lblInserisciDati.AutoSize = True
        Me.lblInserisciDati.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInserisciDati.Location = New System.Drawing.Point(5, 9)
        Me.lblInserisciDati.Name = "lblInserisciDati"
        Me.lblInserisciDati.Size = New System.Drawing.Size(43, 14)
        Me.lblInserisciDati.TabIndex = 0
        Me.lblInserisciDati.Text = "Label1"
        '
        'lblInformazioniAutore
        '
        Me.lblInformazioniAutore.AutoSize = True
        Me.lblInformazioniAutore.Location = New System.Drawing.Point(5, 151)
        Me.lblInformazioniAutore.Name = "lblInformazioniAutore"
        Me.lblInformazioniAutore.Size = New System.Drawing.Size(43, 14)
        Me.lblInformazioniAutore.TabIndex = 9
        Me.lblInformazioniAutore.Text = "Label1"
        '
        'btn_Annulla
        '
        Me.btn_Annulla.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btn_Annulla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Annulla.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annulla.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_Annulla.Location = New System.Drawing.Point(249, 266)
        Me.btn_Annulla.Name = "btn_Annulla"
        Me.btn_Annulla.Size = New System.Drawing.Size(170, 32)
        Me.btn_Annulla.TabIndex = 18
        Me.btn_Annulla.Text = "Annulla"
        Me.btn_Annulla.UseVisualStyleBackColor = False
        '
        'Aggiungi_Software
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(418, 300)
        Me.Controls.Add(Me.btn_Annulla)
        Me.Controls.Add(Me.txt_version)
        Me.Controls.Add(Me.lblInformazioniAutore)
        Me.Controls.Add(Me.lbl_Versione)
        Me.Controls.Add(Me.btn_sfoglia_folder)
        Me.Controls.Add(Me.lblInserisciDati)
        Me.Controls.Add(Me.btn_sfoglia_nome)
        Me.Controls.Add(Me.txt_autore)
        Me.Controls.Add(Me.lbl_autore)
        Me.Controls.Add(Me.btnAiuto)
        Me.Controls.Add(Me.txt_cartella)
        Me.Controls.Add(Me.lbl_folder)
        Me.Controls.Add(Me.btn_crea_modulo)
        Me.Controls.Add(Me.txt_nome_file)
        Me.Controls.Add(Me.lbl_nome_file)
        Me.Controls.Add(Me.pbox_SelezionaSoftware)
        Me.Controls.Add(Me.txt_nome_software)
        Me.Controls.Add(Me.lbl_software_name)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Aggiungi_Software"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aggiungi Software"
        CType(Me.pbox_SelezionaSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_nome_software As TextBox
    Friend WithEvents lbl_software_name As Label
    Friend WithEvents txt_nome_file As TextBox
    Friend WithEvents lbl_nome_file As Label
    Friend WithEvents txt_cartella As TextBox
    Friend WithEvents lbl_folder As Label
    Friend WithEvents btn_sfoglia_folder As Button
    Friend WithEvents btn_sfoglia_nome As Button
    Friend WithEvents btn_crea_modulo As Button
    Friend WithEvents txt_autore As TextBox
    Friend WithEvents lbl_autore As Label
    Friend WithEvents txt_version As TextBox
    Friend WithEvents lbl_Versione As Label
    Friend WithEvents Search_Name As OpenFileDialog
    Friend WithEvents Save_NewModule As SaveFileDialog
    Friend WithEvents Search_Folder As FolderBrowserDialog
    Friend WithEvents btnAiuto As Button
    Friend WithEvents pbox_SelezionaSoftware As PictureBox
    Friend WithEvents lblInserisciDati As Label
    Friend WithEvents lblInformazioniAutore As Label
    Friend WithEvents btn_Annulla As Button
End Class
