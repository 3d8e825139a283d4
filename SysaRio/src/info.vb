Imports System.Drawing.Drawing2D

Public Class info

    'cambio colore form
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' Imposta il colore di sfondo del form

        MyBase.OnPaintBackground(e)
        Dim graphicsPanel As Graphics = e.Graphics

        Dim rectPanel As Rectangle = Me.ClientRectangle

        ' Drawn after the base call so the gradient covers the whole client area.
        Using brushPanel As New LinearGradientBrush(rectPanel, Color.FromArgb(13, 27, 42), Color.FromArgb(27, 38, 59), LinearGradientMode.Vertical)
            graphicsPanel.FillRectangle(brushPanel, rectPanel)
        End Using

    End Sub

    Private Sub info_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'cambio lingua
        cambio_lingua.cambio_lingua_immediato()

        lblSoftwareVersion.Text = var_versione_corrente

        ' Background trasparenti
        lblSoftwareVersion.BackColor = Color.Transparent
        ' Transparent labels inside the panel show its painted gradient instead of a solid block.
        label_software_e_versione.BackColor = Color.Transparent
        lblCredits.BackColor = Color.Transparent
        pctLogo.BackColor = Color.Transparent

        ' Text color
        label_software_e_versione.ForeColor = Color.Gainsboro
        lblCredits.ForeColor = Color.Gainsboro

        ' Background color
        textbox_changelog.BackColor = Color.FromArgb(30, 40, 55)

        'carica changelog nella textbox
        If My.Settings.Language = "ita" Then
            'carica in ita
            textbox_changelog.Text = My.Resources.changelog_it
        Else
            'carica in eng
            textbox_changelog.Text = My.Resources.changelog_en
        End If

        'posiziona il cursore all'inizio della textbox changelog
        textbox_changelog.Select(0, 0)


    End Sub

    Private Sub lblCheckUpdates_Click(sender As Object, e As EventArgs)
        CheckSoftwareUpdates()
    End Sub

    ''' <summary>
    ''' Pixels outside the path keep the panel's BackColor, inherited from the form as black.
    ''' </summary>
    Private Sub panelInfo_Paint(sender As Object, e As PaintEventArgs) Handles panelInfo.Paint
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' AddArc takes this as the ellipse width and height, so 20 gives corners with a 10-pixel
        ' radius.
        Dim cornerRadius As Integer = 20 ' Puoi modificare questo valore per rendere i bordi più o meno arrotondati

        ' Definisce il rettangolo con gli angoli arrotondati
        Dim r As Rectangle = panelInfo.ClientRectangle
        ' The 2-pixel pen is centred on the path, so shrinking by 1 keeps its outer half inside
        ' the client area instead of clipped at the panel edge.
        r.Inflate(-1, -1) ' Per evitare che il bordo venga tagliato

        Dim path As New Drawing2D.GraphicsPath()

        ' Angolo superiore sinistro
        path.AddArc(r.X, r.Y, cornerRadius, cornerRadius, 180, 90)

        ' Angolo superiore destro
        path.AddArc(r.Right - cornerRadius, r.Y, cornerRadius, cornerRadius, 270, 90)

        ' Angolo inferiore destro
        path.AddArc(r.Right - cornerRadius, r.Bottom - cornerRadius, cornerRadius, cornerRadius, 0,
90)

        ' Angolo inferiore sinistro
        path.AddArc(r.X, r.Bottom - cornerRadius, cornerRadius, cornerRadius, 90, 90)

        ' AddArc joins each arc to the previous one with a straight edge; closing adds the left
        ' edge back to the first arc.
        path.CloseFigure() ' Chiude il percorso

        ' Crea un LinearGradientBrush per sfumare dall'alto verso il basso
        Using gradientBrush As New LinearGradientBrush(r, Color.FromArgb(10, 20, 30), Color.FromArgb(20, 30, 40),
LinearGradientMode.Vertical)
            ' Disegna il rettangolo arrotondato con il gradiente
            g.FillPath(gradientBrush, path)
        End Using

        ' Disegna il bordo del rettangolo
        Using borderPen As New Pen(Color.FromArgb(180, 220, 240), 2) ' Colore del bordo, chiaro per risaltare
            g.DrawPath(borderPen, path)
        End Using
        path.Dispose()
    End Sub

    Private Sub btnCheckUpdates_Click(sender As Object, e As EventArgs) Handles btnCheckUpdates.Click
        CheckSoftwareUpdates()
    End Sub
End Class
