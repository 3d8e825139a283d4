''' <summary>
''' An owner-drawn TabControl whose tabs all share one size and may show a close box.
''' RidimensionaTitoli sets that size from the widest and tallest title, and it runs again whenever
''' the font, the close-box setting or the set of pages changes. Ridisegna paints each tab from the
''' colour fields, and the colour properties repaint the control when set. When the close box is on,
''' OnMouseMove paints a hover image over the selected tab's box, and OnMouseClick removes and
''' disposes the selected page when the click falls inside that box.
''' </summary>
Public Class ZalvaraTopTab
    Inherits TabControl

    ''' <summary>
    ''' These colour fields are read on every paint, so changing them through the properties takes
    ''' effect at the next Refresh.
    ''' </summary>
    Dim TabDefaultBackColor As Color = System.Drawing.Color.Gainsboro
    Dim TabAttivaBackColor As Color = System.Drawing.Color.Gainsboro
    Dim TabAttivaColoreTesto As Color = System.Drawing.Color.Black
    Dim TabDefaultColoreTesto As Color = System.Drawing.Color.Black
    Dim TabBarBackground As Color = System.Drawing.Color.Gainsboro
    Dim TabDefaultFont As New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Pixel)
    Dim TabActiveFont As New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Pixel)

    ''' <summary>
    ''' Gap in pixels around the title text. It is added on both sides when sizing and used as the
    ''' text's offset when drawing.
    ''' </summary>
    Dim PaddingTitolo As Integer = 5
    Dim BitmapChiusuraLarghezza As Integer = 16
    Dim BitmapChiusuraAltezza As Integer = 16
    ''' <summary>
    ''' The three close-box bitmaps are built once by CreaBmpChiusura: the active one for the
    ''' selected tab, the default one for the other tabs, and the over one for hover.
    ''' </summary>
    Dim BitmapChiusuraAttiva As Bitmap
    Dim BitmapChiusuraDefault As Bitmap
    Dim BitmapChiusuraOver As Bitmap
    ''' <summary>
    ''' X is measured back from the tab's right edge and Y from the top of the control. With X = 20
    ''' and a width of 16, the box spans from 20 to 4 pixels short of the right edge.
    ''' </summary>
    Dim BitmapChiusuraPosizione As New Point(20, 5)
    Dim BitmapChiusuraAttivo As Boolean = False

#Region "Proprietà"

    Public Property ColoreTestoTitoloOn() As Color
        Get
            Return TabAttivaColoreTesto
        End Get
        Set(ByVal value As Color)
            TabAttivaColoreTesto = value

            ' Refresh forces a repaint so Ridisegna draws again with the new colour.
            Me.Refresh()
        End Set
    End Property

    Public Property ColoreTestoTitoloDefault() As Color
        Get
            Return TabDefaultColoreTesto
        End Get
        Set(ByVal value As Color)
            TabDefaultColoreTesto = value
            Me.Refresh()
        End Set
    End Property

    Public Property ColoreTabTitoloDefault() As Color
        Get
            Return TabDefaultBackColor
        End Get
        Set(ByVal value As Color)
            TabDefaultBackColor = value
            Me.Refresh()
        End Set
    End Property

    Public Property ColoreTabTitoloAttiva() As Color
        Get
            Return TabAttivaBackColor
        End Get
        Set(ByVal value As Color)
            TabAttivaBackColor = value
            Me.Refresh()
        End Set
    End Property

    Public Property TabBarBackgroundColor() As Color
        Get
            Return TabBarBackground
        End Get
        Set(ByVal value As Color)
            TabBarBackground = value
            Me.Refresh()
        End Set
    End Property


    Public Overrides Property Font() As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            MyBase.Font = value
            ' ItemSize depends on the measured text, so it must be recomputed after the font
            ' changes.
            RidimensionaTitoli()
        End Set
    End Property

    Public Property BottoneChiusuraTab() As Boolean
        Get
            Return BitmapChiusuraAttivo
        End Get
        Set(ByVal value As Boolean)
            BitmapChiusuraAttivo = value
            ' The close box changes the room each tab needs.
            RidimensionaTitoli()
            Me.Refresh()
        End Set
    End Property

#End Region

    Sub New()


        ' OwnerDrawFixed makes the control raise DrawItem for every tab, and Fixed makes the
        ' single ItemSize apply to all tabs.
        Me.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.SizeMode = Windows.Forms.TabSizeMode.Fixed

        RidimensionaTitoli()

        ' Ridisegna is the only painter of the tabs, so without this handler the owner-drawn tabs
        ' would have no title.
        AddHandler DrawItem, AddressOf Ridisegna
        CreaBmpChiusura()

        ' Pages already present get the default background, which OnControlAdded also gives to
        ' pages added later.
        For Each Pagina As TabPage In Me.TabPages
            Pagina.BackColor = TabDefaultBackColor
        Next
    End Sub

    ''' <summary>
    ''' Every tab gets the widest width and tallest height found across all titles. For example, a
    ''' widest text of 60 px and a height of 12 px give 60 + 16 + 10 = 86 by 22 with the close box
    ''' on, or 70 by 22 with it off. With no pages, only the padding (plus the box width, if on)
    ''' remains.
    ''' </summary>
    Private Sub RidimensionaTitoli()
        Dim W As Integer = 0 'Larghezza massima
        Dim H As Integer = 0 'Altezza massima
        Dim TextSize As SizeF
        'Calcola le misure massime in base al testo presente nei titoli
        For Each Pagina As TabPage In Me.TabPages
            Using g As Graphics = Pagina.CreateGraphics
                TextSize = g.MeasureString(Pagina.Text, Font)
            End Using
            ' The Single measurement is implicitly converted to Integer here, so fractional widths
            ' are rounded rather than kept.
            If W < TextSize.Width Then W = TextSize.Width
            If H < TextSize.Height Then H = TextSize.Height
        Next
        'Aggiunge gli spazi per il padding e la larghezza del bottone di chiusura (se attiva)
        If BitmapChiusuraAttivo = True Then
            W += BitmapChiusuraLarghezza + (PaddingTitolo * 2)
        Else
            W += PaddingTitolo * 2
        End If
        H += PaddingTitolo * 2
        Me.ItemSize = New Size(W, H)

    End Sub

    ''' <summary>
    ''' DrawItem handler. The active colours are used whenever the state includes Selected, also
    ''' together with Focus.
    ''' </summary>
    Private Sub Ridisegna(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)

        Dim TestoAttivaBrush As Brush = New SolidBrush(TabAttivaColoreTesto)   'Brush del colore del testo della tab attiva
        Dim TestoDefaultBrush As Brush = New SolidBrush(TabDefaultColoreTesto)   'Brush del colore del testo delle tab non attive
        Dim BackgroundAttivaBrush As Brush = New SolidBrush(TabAttivaBackColor)   'Brush del colore del background della tab attiva
        Dim BackgroundDefaultBrush As Brush = New SolidBrush(TabDefaultBackColor)   'Brush del colore del background delle tab non attive
        Dim r As Rectangle = GetTabRect(e.Index)
        Dim TitoloTab As String = Me.TabPages.Item(e.Index).Text

        ' This is a bitwise test, so states that combine Selected with other flags still match.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.Graphics.FillRectangle(BackgroundAttivaBrush, r)
            e.Graphics.DrawString(TitoloTab, Me.Font, TestoAttivaBrush, New PointF(r.X + PaddingTitolo, r.Y + PaddingTitolo))
        Else
            e.Graphics.FillRectangle(BackgroundDefaultBrush, r)
            e.Graphics.DrawString(TitoloTab, Me.Font, TestoDefaultBrush, New PointF(r.X + PaddingTitolo, r.Y + PaddingTitolo))
        End If

        If BitmapChiusuraAttivo Then
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                ' The box's Y comes from BitmapChiusuraPosizione alone, not from r.Y. OnMouseMove
                ' and OnMouseClick use the same point, so the drawn box and the hit area line up.
                e.Graphics.DrawImage(BitmapChiusuraAttiva, New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y))
            Else
                e.Graphics.DrawImage(BitmapChiusuraDefault, New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y))
            End If
        End If
        ' New brushes are made on every paint and released here.
        TestoAttivaBrush.Dispose()
        TestoDefaultBrush.Dispose()
        BackgroundAttivaBrush.Dispose()
        BackgroundDefaultBrush.Dispose()

    End Sub

    ''' <summary>
    ''' The three images share the same black border and the same X; they differ only in fill and
    ''' cross colours.
    ''' </summary>
    Private Sub CreaBmpChiusura()
        Dim Penna As New Pen(Color.Black, 1)

        'Crea i bitmap
        BitmapChiusuraAttiva = New Bitmap(BitmapChiusuraLarghezza, BitmapChiusuraAltezza)
        BitmapChiusuraDefault = New Bitmap(BitmapChiusuraLarghezza, BitmapChiusuraAltezza)
        BitmapChiusuraOver = New Bitmap(BitmapChiusuraLarghezza, BitmapChiusuraAltezza)

        ' With a 1-pixel pen and 16×16 bitmaps, the corners are (2,2), (13,2), (13,13) and (2,13),
        ' so the diagonals Dot1–Dot3 and Dot2–Dot4 form the X.
        Dim Dot1 As New Point(CInt(Penna.Width + 1), CInt(Penna.Width + 1))
        Dim Dot2 As New Point(CInt(BitmapChiusuraLarghezza - Penna.Width - 2), CInt(Penna.Width + 1))
        Dim Dot3 As New Point(CInt(BitmapChiusuraLarghezza - Penna.Width - 2), CInt(BitmapChiusuraAltezza - Penna.Width - 2))
        Dim Dot4 As New Point(CInt(Penna.Width + 1), CInt(BitmapChiusuraAltezza - Penna.Width - 2))
        Dim ChiusuraAttivaBrush As Brush = System.Drawing.Brushes.White
        Dim ChiusuraAttivaPen As New Pen(Color.Red, 2) 'Pennello per la X
        Dim ChiusuraDefaultBrush As Brush = System.Drawing.Brushes.LightGray
        Dim ChiusuraDefaultPen As New Pen(Color.DimGray, 2) 'Pennello per la X
        Dim ChiusuraOverBrush As Brush = System.Drawing.Brushes.Red
        Dim ChiusuraOverPen As New Pen(Color.White, 2) 'Pennello per la X

        Using g As Graphics = Graphics.FromImage(BitmapChiusuraAttiva)
            'Attiva
            g.FillRectangle(ChiusuraAttivaBrush, BitmapChiusuraAttiva.GetBounds(GraphicsUnit.Pixel))
            ' The border is drawn from 0,0 with size 15×15, which keeps its right and bottom edges
            ' inside the 16-pixel bitmap.
            g.DrawRectangle(Penna, 0, 0, BitmapChiusuraLarghezza - Penna.Width, BitmapChiusuraAltezza - Penna.Width)
            g.DrawLine(ChiusuraAttivaPen, Dot1, Dot3)
            g.DrawLine(ChiusuraAttivaPen, Dot2, Dot4)
        End Using

        Using g As Graphics = Graphics.FromImage(BitmapChiusuraDefault)
            'Default
            g.FillRectangle(ChiusuraDefaultBrush, BitmapChiusuraDefault.GetBounds(GraphicsUnit.Pixel))
            g.DrawRectangle(Penna, 0, 0, BitmapChiusuraLarghezza - Penna.Width, BitmapChiusuraAltezza - Penna.Width)
            g.DrawLine(ChiusuraDefaultPen, Dot1, Dot3)
            g.DrawLine(ChiusuraDefaultPen, Dot2, Dot4)
        End Using

        Using g As Graphics = Graphics.FromImage(BitmapChiusuraOver)
            'Mouse sopra
            g.FillRectangle(ChiusuraOverBrush, BitmapChiusuraOver.GetBounds(GraphicsUnit.Pixel))
            g.DrawRectangle(Penna, 0, 0, BitmapChiusuraLarghezza - Penna.Width, BitmapChiusuraAltezza - Penna.Width)
            g.DrawLine(ChiusuraOverPen, Dot1, Dot3)
            g.DrawLine(ChiusuraOverPen, Dot2, Dot4)
        End Using
        ' Only the pens created here are disposed. The brushes come from the shared Brushes class.
        Penna.Dispose()
        ChiusuraAttivaPen.Dispose()
        ChiusuraDefaultPen.Dispose()
        ChiusuraOverPen.Dispose()

    End Sub

    ''' <summary>
    ''' Only the selected tab's close box is hit-tested. The page is removed, then disposed, and the
    ''' titles are resized because the widest title may be gone. With no page left there is no
    ''' close box to hit.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)
        If BitmapChiusuraAttivo AndAlso MyBase.SelectedIndex >= 0 Then
            'Clicks sul bottone di chiusura
            Dim r As Rectangle = GetTabRect(MyBase.SelectedIndex)
            ' This rectangle is the same one the close box is painted into by Ridisegna and
            ' OnMouseMove.
            Dim DestinationRectangle As New Rectangle(New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y), New Size(BitmapChiusuraLarghezza, BitmapChiusuraAltezza))

            If DestinationRectangle.Contains(e.Location) Then
                Dim paginaCorrente As TabPage = Me.TabPages.Item(MyBase.SelectedIndex)
                TabPages.Remove(paginaCorrente)
                paginaCorrente.Dispose()
                ' Titles are remeasured because the removed page may have had the widest title.
                RidimensionaTitoli()
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' The hover image is drawn straight onto the control surface, so it lasts only until the
        ' next repaint, when Ridisegna draws the active bitmap again. Only the selected tab's box
        ' reacts to hover.
        If BitmapChiusuraAttivo Then
            Try
                Dim r As Rectangle = GetTabRect(MyBase.SelectedIndex)
                Dim DestinationRectangle As New Rectangle(New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y), New Size(BitmapChiusuraLarghezza, BitmapChiusuraAltezza))

                Using g As Graphics = Me.CreateGraphics
                    If DestinationRectangle.Contains(e.Location) Then
                        g.DrawImage(BitmapChiusuraOver, New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y))
                    Else
                        g.DrawImage(BitmapChiusuraAttiva, New Point(r.X + r.Width - BitmapChiusuraPosizione.X, BitmapChiusuraPosizione.Y))
                    End If
                End Using
            Catch ex As Exception
            End Try
        End If
    End Sub

    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        'Associa il colore di background della finestra al TAB. A mano lo devo fare a codice
        e.Control.BackColor = TabDefaultBackColor
        MyBase.OnControlAdded(e)
        ' Every added page can change the widest title, so the shared tab size is recomputed after
        ' the base handler runs.
        RidimensionaTitoli()
    End Sub


End Class
