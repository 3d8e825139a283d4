<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ProfileSwitcher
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
        Me.lstProfili = New System.Windows.Forms.ListView()
        Me.colProfilo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDimensione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colPredefinito = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnImpostaPredefinito = New System.Windows.Forms.Button()
        Me.btnCreaNuovo = New System.Windows.Forms.Button()
        Me.btnClona = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstProfili
        '
        Me.lstProfili.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstProfili.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProfilo, Me.colDimensione, Me.colPredefinito})
        Me.lstProfili.FullRowSelect = True
        Me.lstProfili.HideSelection = False
        Me.lstProfili.Location = New System.Drawing.Point(12, 12)
        Me.lstProfili.MultiSelect = False
        Me.lstProfili.Name = "lstProfili"
        Me.lstProfili.Size = New System.Drawing.Size(716, 280)
        Me.lstProfili.TabIndex = 0
        Me.lstProfili.UseCompatibleStateImageBehavior = False
        Me.lstProfili.View = System.Windows.Forms.View.Details
        '
        'colProfilo
        '
        Me.colProfilo.Text = "Profile"
        Me.colProfilo.Width = 380
        '
        'colDimensione
        '
        Me.colDimensione.Text = "Size"
        Me.colDimensione.Width = 170
        '
        'colPredefinito
        '
        Me.colPredefinito.Text = "Default"
        Me.colPredefinito.Width = 140
        '
        'btnImpostaPredefinito
        '
        Me.btnImpostaPredefinito.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaPredefinito.Location = New System.Drawing.Point(12, 302)
        Me.btnImpostaPredefinito.Name = "btnImpostaPredefinito"
        Me.btnImpostaPredefinito.Size = New System.Drawing.Size(173, 30)
        Me.btnImpostaPredefinito.TabIndex = 1
        Me.btnImpostaPredefinito.Text = "Set as default"
        Me.btnImpostaPredefinito.UseVisualStyleBackColor = True
        '
        'btnCreaNuovo
        '
        Me.btnCreaNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCreaNuovo.Location = New System.Drawing.Point(193, 302)
        Me.btnCreaNuovo.Name = "btnCreaNuovo"
        Me.btnCreaNuovo.Size = New System.Drawing.Size(173, 30)
        Me.btnCreaNuovo.TabIndex = 2
        Me.btnCreaNuovo.Text = "Create new"
        Me.btnCreaNuovo.UseVisualStyleBackColor = True
        '
        'btnClona
        '
        Me.btnClona.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClona.Location = New System.Drawing.Point(374, 302)
        Me.btnClona.Name = "btnClona"
        Me.btnClona.Size = New System.Drawing.Size(173, 30)
        Me.btnClona.TabIndex = 3
        Me.btnClona.Text = "Clone"
        Me.btnClona.UseVisualStyleBackColor = True
        '
        'btnElimina
        '
        Me.btnElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnElimina.Location = New System.Drawing.Point(555, 302)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(173, 30)
        Me.btnElimina.TabIndex = 4
        Me.btnElimina.Text = "Delete"
        Me.btnElimina.UseVisualStyleBackColor = True
        '
        'ProfileSwitcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 344)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.btnClona)
        Me.Controls.Add(Me.btnCreaNuovo)
        Me.Controls.Add(Me.btnImpostaPredefinito)
        Me.Controls.Add(Me.lstProfili)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ProfileSwitcher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profile Switcher"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstProfili As ListView
    Friend WithEvents colProfilo As ColumnHeader
    Friend WithEvents colDimensione As ColumnHeader
    Friend WithEvents colPredefinito As ColumnHeader
    Friend WithEvents btnImpostaPredefinito As Button
    Friend WithEvents btnCreaNuovo As Button
    Friend WithEvents btnClona As Button
    Friend WithEvents btnElimina As Button
End Class
