<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ottimizza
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
        Me.combo_browser = New System.Windows.Forms.ComboBox()
        Me.btnScansiona = New System.Windows.Forms.Button()
        Me.btnOttimizza = New System.Windows.Forms.Button()
        Me.lblInformazioniSoftware = New System.Windows.Forms.Label()
        Me.listSoftwareInfo = New System.Windows.Forms.ListBox()
        Me.lblOttimizzazioni = New System.Windows.Forms.Label()
        Me.listSoftwareOptimization = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'combo_browser
        '
        Me.combo_browser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_browser.FormattingEnabled = True
        Me.combo_browser.Location = New System.Drawing.Point(12, 12)
        Me.combo_browser.Name = "combo_browser"
        Me.combo_browser.Size = New System.Drawing.Size(300, 23)
        Me.combo_browser.Sorted = True
        Me.combo_browser.TabIndex = 0
        '
        'btnScansiona
        '
        Me.btnScansiona.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScansiona.Location = New System.Drawing.Point(322, 10)
        Me.btnScansiona.Name = "btnScansiona"
        Me.btnScansiona.Size = New System.Drawing.Size(120, 27)
        Me.btnScansiona.TabIndex = 1
        Me.btnScansiona.Text = "Scansiona"
        Me.btnScansiona.UseVisualStyleBackColor = True
        '
        'btnOttimizza
        '
        Me.btnOttimizza.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOttimizza.Location = New System.Drawing.Point(452, 10)
        Me.btnOttimizza.Name = "btnOttimizza"
        Me.btnOttimizza.Size = New System.Drawing.Size(120, 27)
        Me.btnOttimizza.TabIndex = 2
        Me.btnOttimizza.Text = "Ottimizza"
        Me.btnOttimizza.UseVisualStyleBackColor = True
        '
        'lblInformazioniSoftware
        '
        Me.lblInformazioniSoftware.AutoSize = True
        Me.lblInformazioniSoftware.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInformazioniSoftware.Location = New System.Drawing.Point(12, 48)
        Me.lblInformazioniSoftware.Name = "lblInformazioniSoftware"
        Me.lblInformazioniSoftware.Size = New System.Drawing.Size(150, 15)
        Me.lblInformazioniSoftware.TabIndex = 3
        Me.lblInformazioniSoftware.Text = "Informazioni software"
        '
        'listSoftwareInfo
        '
        Me.listSoftwareInfo.FormattingEnabled = True
        Me.listSoftwareInfo.HorizontalScrollbar = True
        Me.listSoftwareInfo.ItemHeight = 15
        Me.listSoftwareInfo.Location = New System.Drawing.Point(12, 68)
        Me.listSoftwareInfo.Name = "listSoftwareInfo"
        Me.listSoftwareInfo.Size = New System.Drawing.Size(560, 124)
        Me.listSoftwareInfo.TabIndex = 4
        '
        'lblOttimizzazioni
        '
        Me.lblOttimizzazioni.AutoSize = True
        Me.lblOttimizzazioni.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOttimizzazioni.Location = New System.Drawing.Point(12, 204)
        Me.lblOttimizzazioni.Name = "lblOttimizzazioni"
        Me.lblOttimizzazioni.Size = New System.Drawing.Size(90, 15)
        Me.lblOttimizzazioni.TabIndex = 5
        Me.lblOttimizzazioni.Text = "Ottimizzazioni"
        '
        'listSoftwareOptimization
        '
        Me.listSoftwareOptimization.CheckOnClick = True
        Me.listSoftwareOptimization.FormattingEnabled = True
        Me.listSoftwareOptimization.Location = New System.Drawing.Point(12, 224)
        Me.listSoftwareOptimization.Name = "listSoftwareOptimization"
        Me.listSoftwareOptimization.Size = New System.Drawing.Size(560, 112)
        Me.listSoftwareOptimization.TabIndex = 6
        '
        'Ottimizza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(584, 350)
        Me.Controls.Add(Me.listSoftwareOptimization)
        Me.Controls.Add(Me.lblOttimizzazioni)
        Me.Controls.Add(Me.listSoftwareInfo)
        Me.Controls.Add(Me.lblInformazioniSoftware)
        Me.Controls.Add(Me.btnOttimizza)
        Me.Controls.Add(Me.btnScansiona)
        Me.Controls.Add(Me.combo_browser)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Ottimizza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ottimizza"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents combo_browser As System.Windows.Forms.ComboBox
    Friend WithEvents btnScansiona As System.Windows.Forms.Button
    Friend WithEvents btnOttimizza As System.Windows.Forms.Button
    Friend WithEvents lblInformazioniSoftware As System.Windows.Forms.Label
    Friend WithEvents listSoftwareInfo As System.Windows.Forms.ListBox
    Friend WithEvents lblOttimizzazioni As System.Windows.Forms.Label
    Friend WithEvents listSoftwareOptimization As System.Windows.Forms.CheckedListBox
End Class
