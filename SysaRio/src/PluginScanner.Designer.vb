<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PluginScanner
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblScegliBrowser = New System.Windows.Forms.Label()
        Me.cmbBrowser = New System.Windows.Forms.ComboBox()
        Me.btnScan = New System.Windows.Forms.Button()
        Me.lstPlugins = New System.Windows.Forms.ListView()
        Me.colNome = New System.Windows.Forms.ColumnHeader()
        Me.colID = New System.Windows.Forms.ColumnHeader()
        Me.colDescrizione = New System.Windows.Forms.ColumnHeader()
        Me.colSicurezza = New System.Windows.Forms.ColumnHeader()
        Me.colProfilo = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'lblScegliBrowser
        '
        Me.lblScegliBrowser.AutoSize = True
        Me.lblScegliBrowser.Location = New System.Drawing.Point(12, 16)
        Me.lblScegliBrowser.Name = "lblScegliBrowser"
        Me.lblScegliBrowser.Size = New System.Drawing.Size(112, 15)
        Me.lblScegliBrowser.TabIndex = 0
        Me.lblScegliBrowser.Text = "Choose the browser"
        '
        'cmbBrowser
        '
        Me.cmbBrowser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBrowser.FormattingEnabled = True
        Me.cmbBrowser.Location = New System.Drawing.Point(160, 12)
        Me.cmbBrowser.Name = "cmbBrowser"
        Me.cmbBrowser.Size = New System.Drawing.Size(260, 23)
        Me.cmbBrowser.Sorted = True
        Me.cmbBrowser.TabIndex = 1
        '
        'btnScan
        '
        Me.btnScan.Location = New System.Drawing.Point(432, 10)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(160, 27)
        Me.btnScan.TabIndex = 2
        Me.btnScan.Text = "Start scan"
        Me.btnScan.UseVisualStyleBackColor = True
        '
        'lstPlugins
        '
        Me.lstPlugins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstPlugins.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNome, Me.colID, Me.colDescrizione, Me.colSicurezza, Me.colProfilo})
        Me.lstPlugins.FullRowSelect = True
        Me.lstPlugins.HideSelection = False
        Me.lstPlugins.Location = New System.Drawing.Point(12, 46)
        Me.lstPlugins.Name = "lstPlugins"
        Me.lstPlugins.Size = New System.Drawing.Size(936, 442)
        Me.lstPlugins.TabIndex = 3
        Me.lstPlugins.UseCompatibleStateImageBehavior = False
        Me.lstPlugins.View = System.Windows.Forms.View.Details
        '
        'colNome
        '
        Me.colNome.Text = "Name"
        Me.colNome.Width = 190
        '
        'colID
        '
        Me.colID.Text = "ID"
        Me.colID.Width = 230
        '
        'colDescrizione
        '
        Me.colDescrizione.Text = "Description"
        Me.colDescrizione.Width = 290
        '
        'colSicurezza
        '
        Me.colSicurezza.Text = "Safe"
        Me.colSicurezza.Width = 80
        '
        'colProfilo
        '
        Me.colProfilo.Text = "Profile"
        Me.colProfilo.Width = 140
        '
        'PluginScanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 500)
        Me.Controls.Add(Me.lstPlugins)
        Me.Controls.Add(Me.btnScan)
        Me.Controls.Add(Me.cmbBrowser)
        Me.Controls.Add(Me.lblScegliBrowser)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "PluginScanner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plugin Scanner"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblScegliBrowser As Label
    Friend WithEvents cmbBrowser As ComboBox
    Friend WithEvents btnScan As Button
    Friend WithEvents lstPlugins As ListView
    Friend WithEvents colNome As ColumnHeader
    Friend WithEvents colID As ColumnHeader
    Friend WithEvents colDescrizione As ColumnHeader
    Friend WithEvents colSicurezza As ColumnHeader
    Friend WithEvents colProfilo As ColumnHeader
End Class
