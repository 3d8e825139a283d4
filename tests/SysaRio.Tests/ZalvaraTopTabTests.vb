Imports SysaRio

''' <summary>The tab control with its own close box.</summary>
<Collection("Programma")>
Public Class ZalvaraTopTabTests
    Private Shared Sub Invoca(Schede As Control, Metodo As String, Mouse As MouseEventArgs)
        ' The On... methods are Protected, so they are looked up on Control by reflection. Invoke
        ' still runs the control's override, because the methods are virtual.
        GetType(Control).GetMethod(Metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Schede, {Mouse})
    End Sub

    <Fact>
    Public Sub CloseBoxMakesRoomAndMouseEventsReachSubscribers()
        Using Schede As New ZalvaraTopTab()
            Schede.TabPages.Add("Prima")
            Dim Larghezza As Integer = Schede.ItemSize.Width
            Schede.BottoneChiusuraTab = True
            ' Turning on the close box widens each tab by 16 pixels.
            Assert.Equal(Larghezza + 16, Schede.ItemSize.Width)

            Dim Eventi As New List(Of String)
            AddHandler Schede.MouseMove, Sub() Eventi.Add("move")
            AddHandler Schede.MouseClick, Sub() Eventi.Add("click")
            Dim Mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
            Invoca(Schede, "OnMouseMove", Mouse)
            Invoca(Schede, "OnMouseClick", Mouse)
            ' Both events reach subscribers in order, so the control's overrides still raise the
            ' base events.
            Assert.Equal({"move", "click"}, Eventi)

            ' With no page left a click finds no close box.
            Schede.TabPages.Clear()
            ' With no tab pages left, a click must find no close box and must not throw.
            Invoca(Schede, "OnMouseClick", Mouse)
        End Using
    End Sub
End Class
