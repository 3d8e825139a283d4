<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Log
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Log))
        Me.text_log = New System.Windows.Forms.TextBox()
        Me.btn_CopyToClipboard = New System.Windows.Forms.Button()
        Me.btn_ExportToTxt = New System.Windows.Forms.Button()
        Me.dlg_ExportToTxt = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'text_log
        '
        Me.text_log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.text_log.Location = New System.Drawing.Point(0, 0)
        Me.text_log.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.text_log.Multiline = True
        Me.text_log.Name = "text_log"
        Me.text_log.ReadOnly = True
        Me.text_log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.text_log.Size = New System.Drawing.Size(681, 419)
        Me.text_log.TabIndex = 0
        '
        'btn_CopyToClipboard
        '
        Me.btn_CopyToClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CopyToClipboard.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_CopyToClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btn_CopyToClipboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CopyToClipboard.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CopyToClipboard.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_CopyToClipboard.Location = New System.Drawing.Point(224, 432)
        Me.btn_CopyToClipboard.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_CopyToClipboard.Name = "btn_CopyToClipboard"
        Me.btn_CopyToClipboard.Size = New System.Drawing.Size(222, 34)
        Me.btn_CopyToClipboard.TabIndex = 1
        Me.btn_CopyToClipboard.Text = "Copy all to clipboard"
        Me.btn_CopyToClipboard.UseVisualStyleBackColor = False
        '
        'btn_ExportToTxt
        '
        Me.btn_ExportToTxt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ExportToTxt.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_ExportToTxt.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.btn_ExportToTxt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ExportToTxt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ExportToTxt.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_ExportToTxt.Location = New System.Drawing.Point(453, 432)
        Me.btn_ExportToTxt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn_ExportToTxt.Name = "btn_ExportToTxt"
        Me.btn_ExportToTxt.Size = New System.Drawing.Size(222, 34)
        Me.btn_ExportToTxt.TabIndex = 2
        Me.btn_ExportToTxt.Text = "Export to TXT"
        Me.btn_ExportToTxt.UseVisualStyleBackColor = False
        '
        'dlg_ExportToTxt
        '
        Me.dlg_ExportToTxt.DefaultExt = "*.txt"
        Me.dlg_ExportToTxt.Filter = "File TXT|*.txt"
        '
        'Log
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 475)
        Me.Controls.Add(Me.btn_ExportToTxt)
        Me.Controls.Add(Me.btn_CopyToClipboard)
        Me.Controls.Add(Me.text_log)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "Log"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents text_log As TextBox
    Friend WithEvents btn_CopyToClipboard As Button
    Friend WithEvents btn_ExportToTxt As Button
    Friend WithEvents dlg_ExportToTxt As SaveFileDialog
End Class
