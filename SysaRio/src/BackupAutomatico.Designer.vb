<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BackupAutomatico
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
        Me.grpCartellaBackup = New System.Windows.Forms.GroupBox()
        Me.btnCercaCartella = New System.Windows.Forms.Button()
        Me.txtCartellaBackup = New System.Windows.Forms.TextBox()
        Me.grpSoftware = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblBackup = New System.Windows.Forms.Label()
        Me.cmbListaSoftware = New System.Windows.Forms.ComboBox()
        Me.lblSoftware = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.colSoftware = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colUltimoBackup = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colTipoBackup = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCartellaBackup = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.grpAttivaBackupAutomatici = New System.Windows.Forms.GroupBox()
        Me.radDisattivaBackup = New System.Windows.Forms.RadioButton()
        Me.radAttivaBackup = New System.Windows.Forms.RadioButton()
        Me.grpCartellaBackup.SuspendLayout
        Me.grpSoftware.SuspendLayout
        Me.grpAttivaBackupAutomatici.SuspendLayout
        Me.SuspendLayout
        '
        'grpCartellaBackup
        '
        Me.grpCartellaBackup.Controls.Add(Me.btnCercaCartella)
        Me.grpCartellaBackup.Controls.Add(Me.txtCartellaBackup)
        Me.grpCartellaBackup.Location = New System.Drawing.Point(5, 50)
        Me.grpCartellaBackup.Name = "grpCartellaBackup"
        Me.grpCartellaBackup.Size = New System.Drawing.Size(508, 54)
        Me.grpCartellaBackup.TabIndex = 0
        Me.grpCartellaBackup.TabStop = false
        Me.grpCartellaBackup.Text = "Cartella Backup"
        '
        'btnCercaCartella
        '
        Me.btnCercaCartella.Location = New System.Drawing.Point(426, 18)
        Me.btnCercaCartella.Name = "btnCercaCartella"
        Me.btnCercaCartella.Size = New System.Drawing.Size(75, 23)
        Me.btnCercaCartella.TabIndex = 2
        Me.btnCercaCartella.Text = "Sfoglia..."
        Me.btnCercaCartella.UseVisualStyleBackColor = true
        '
        'txtCartellaBackup
        '
        Me.txtCartellaBackup.Location = New System.Drawing.Point(10, 19)
        Me.txtCartellaBackup.Name = "txtCartellaBackup"
        Me.txtCartellaBackup.Size = New System.Drawing.Size(410, 20)
        Me.txtCartellaBackup.TabIndex = 1
        '
        'grpSoftware
        '
        Me.grpSoftware.Controls.Add(Me.ComboBox1)
        Me.grpSoftware.Controls.Add(Me.lblBackup)
        Me.grpSoftware.Controls.Add(Me.cmbListaSoftware)
        Me.grpSoftware.Controls.Add(Me.lblSoftware)
        Me.grpSoftware.Location = New System.Drawing.Point(5, 105)
        Me.grpSoftware.Name = "grpSoftware"
        Me.grpSoftware.Size = New System.Drawing.Size(508, 100)
        Me.grpSoftware.TabIndex = 1
        Me.grpSoftware.TabStop = false
        Me.grpSoftware.Text = "Seleziona Impostazioni"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = true
        Me.ComboBox1.Items.AddRange(New Object() {"Ogni giorno", "Ogni 2 giorni", "Ogni settimana", "Ogni mese", "Ogni 3 mesi", "Ogni 6 mesi"})
        Me.ComboBox1.Location = New System.Drawing.Point(329, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = true
        Me.lblBackup.Location = New System.Drawing.Point(271, 25)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(31, 13)
        Me.lblBackup.TabIndex = 2
        Me.lblBackup.Text = "Tipo:"
        '
        'cmbListaSoftware
        '
        Me.cmbListaSoftware.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListaSoftware.FormattingEnabled = true
        Me.cmbListaSoftware.Location = New System.Drawing.Point(65, 21)
        Me.cmbListaSoftware.Name = "cmbListaSoftware"
        Me.cmbListaSoftware.Size = New System.Drawing.Size(193, 21)
        Me.cmbListaSoftware.TabIndex = 1
        '
        'lblSoftware
        '
        Me.lblSoftware.AutoSize = true
        Me.lblSoftware.Location = New System.Drawing.Point(7, 25)
        Me.lblSoftware.Name = "lblSoftware"
        Me.lblSoftware.Size = New System.Drawing.Size(52, 13)
        Me.lblSoftware.TabIndex = 0
        Me.lblSoftware.Text = "Software:"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSoftware, Me.colUltimoBackup, Me.colTipoBackup, Me.colCartellaBackup})
        Me.ListView1.Location = New System.Drawing.Point(5, 210)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(508, 298)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = false
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'colSoftware
        '
        Me.colSoftware.Text = "Software"
        Me.colSoftware.Width = 80
        '
        'colUltimoBackup
        '
        Me.colUltimoBackup.Text = "Ultimo Backup"
        Me.colUltimoBackup.Width = 120
        '
        'colTipoBackup
        '
        Me.colTipoBackup.Text = "Tipo Backup"
        Me.colTipoBackup.Width = 80
        '
        'colCartellaBackup
        '
        Me.colCartellaBackup.Text = "Cartella"
        Me.colCartellaBackup.Width = 100
        '
        'grpAttivaBackupAutomatici
        '
        Me.grpAttivaBackupAutomatici.Controls.Add(Me.radDisattivaBackup)
        Me.grpAttivaBackupAutomatici.Controls.Add(Me.radAttivaBackup)
        Me.grpAttivaBackupAutomatici.Location = New System.Drawing.Point(5, 3)
        Me.grpAttivaBackupAutomatici.Name = "grpAttivaBackupAutomatici"
        Me.grpAttivaBackupAutomatici.Size = New System.Drawing.Size(508, 44)
        Me.grpAttivaBackupAutomatici.TabIndex = 3
        Me.grpAttivaBackupAutomatici.TabStop = false
        Me.grpAttivaBackupAutomatici.Text = "Attiva/Disattiva Backup Automatici"
        '
        'radDisattivaBackup
        '
        Me.radDisattivaBackup.AutoSize = true
        Me.radDisattivaBackup.Checked = true
        Me.radDisattivaBackup.Location = New System.Drawing.Point(112, 18)
        Me.radDisattivaBackup.Name = "radDisattivaBackup"
        Me.radDisattivaBackup.Size = New System.Drawing.Size(66, 17)
        Me.radDisattivaBackup.TabIndex = 1
        Me.radDisattivaBackup.TabStop = true
        Me.radDisattivaBackup.Text = "Disattiva"
        Me.radDisattivaBackup.UseVisualStyleBackColor = true
        '
        'radAttivaBackup
        '
        Me.radAttivaBackup.AutoSize = true
        Me.radAttivaBackup.Location = New System.Drawing.Point(10, 18)
        Me.radAttivaBackup.Name = "radAttivaBackup"
        Me.radAttivaBackup.Size = New System.Drawing.Size(52, 17)
        Me.radAttivaBackup.TabIndex = 0
        Me.radAttivaBackup.Text = "Attiva"
        Me.radAttivaBackup.UseVisualStyleBackColor = true
        '
        'BackupAutomatico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(519, 512)
        Me.Controls.Add(Me.grpAttivaBackupAutomatici)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.grpSoftware)
        Me.Controls.Add(Me.grpCartellaBackup)
        Me.Name = "BackupAutomatico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BackupAutomatico"
        Me.grpCartellaBackup.ResumeLayout(false)
        Me.grpCartellaBackup.PerformLayout
        Me.grpSoftware.ResumeLayout(false)
        Me.grpSoftware.PerformLayout
        Me.grpAttivaBackupAutomatici.ResumeLayout(false)
        Me.grpAttivaBackupAutomatici.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents grpCartellaBackup As System.Windows.Forms.GroupBox
    Friend WithEvents btnCercaCartella As System.Windows.Forms.Button
    Friend WithEvents txtCartellaBackup As System.Windows.Forms.TextBox
    Friend WithEvents grpSoftware As System.Windows.Forms.GroupBox
    Friend WithEvents lblSoftware As System.Windows.Forms.Label
    Friend WithEvents cmbListaSoftware As System.Windows.Forms.ComboBox
    Friend WithEvents lblBackup As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents colSoftware As System.Windows.Forms.ColumnHeader
    Friend WithEvents colUltimoBackup As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTipoBackup As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCartellaBackup As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpAttivaBackupAutomatici As System.Windows.Forms.GroupBox
    Friend WithEvents radDisattivaBackup As System.Windows.Forms.RadioButton
    Friend WithEvents radAttivaBackup As System.Windows.Forms.RadioButton
End Class
