''' <summary>
''' Borderless, always-on-top popup placed at the bottom right of the primary screen. It slides in
''' on load and closes itself when Timer1 ticks or the X button is clicked.
''' </summary>
Public Class ToastNotification
    Private Const AW_HIDE As Integer = &H10000
    Private Const AW_BLEND As Integer = &H80000
    Private Const AW_SLIDE As Integer = &H40000
    Private Const AW_HOR_POSITIVE As Integer = &H1
    Private Const AW_HOR_NEGATIVE As Integer = &H2
    Private Const AW_VER_POSITIVE As Integer = &H4
    Private Const AW_VER_NEGATIVE As Integer = &H8
    Private Const AW_ACTIVATE As Integer = &H20000

    ''' <summary>
    ''' dwtime is the length of the animation in milliseconds.
    ''' </summary>
    Private Declare Function AnimateWindow Lib "user32" (ByVal hwnd As Integer, ByVal dwtime As Integer, ByVal dwflags As Integer) As Boolean
    <Flags()> Enum AnimateWindowFlags
        ''' <summary>
        ''' Slide window from left to right. Can only be used in
        ''' combination with AW_BLEND or AW_CENTER.
        ''' </summary>
        AW_HOR_POSITIVE = &H1
        ''' <summary>
        ''' Slide window from right to left. Can only be used in combination
        ''' with AW_BLEND or AW_CENTER.
        ''' </summary>
        AW_HOR_NEGATIVE = &H2
        ''' <summary>
        ''' Slide window from top to bottom. Can only be used in
        ''' combination with AW_BLEND or AW_CENTER.
        ''' </summary>
        AW_VER_POSITIVE = &H4
        ''' <summary>
        ''' Slide window from bottom to top. Can only be used in
        ''' combination with AW_BLEND or AW_CENTER.
        ''' </summary>
        AW_VER_NEGATIVE = &H8
        ''' <summary>
        ''' Makes the window appear to collapse inward if AW_HIDE is used or expand
        ''' outward if the AW_HIDE is not used. The various direction flags have
        ''' no effect.
        ''' </summary>
        AW_CENTER = &H10
        ''' <summary>
        ''' Hides the window. By default, the window is shown.
        ''' </summary>
        AW_HIDE = &H10000
        ''' <summary>
        ''' Activates the window. Do not use this value with AW_HIDE.
        ''' </summary>
        AW_ACTIVATE = &H20000
        ''' <summary>
        ''' Uses a slide animation. By default, roll animation is used. Can only
        ''' be used in combination with AW_HOR_POSITIVE, AW_HOR_NEGATIVE,
        ''' AW_VER_POSITIVE, or AW_VER_NEGATIVE.
        ''' </summary>
        AW_SLIDE = &H40000
        ''' <summary>
        ''' Uses a fade effect. Can only be used if the hwnd parameter is a
        ''' top-level window.
        ''' </summary>
        AW_BLEND = &H80000
    End Enum
    ''' <summary>
    ''' Goes through Close, so the FormClosing animation also runs when the user dismisses the
    ''' popup.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ToastNotification_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Plays a 600 ms animation before the form closes. It runs for both the timer and the
        ' button, since both call Close.
        AnimateWindow(Me.Handle, 600, AW_HIDE Or AW_BLEND)

    End Sub

    Private Sub ToastNotification_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Plays a 300 ms animation when the form loads.
        AnimateWindow(Me.Handle, 300, AW_ACTIVATE Or AW_SLIDE Or AW_VER_NEGATIVE)
    End Sub

    ''' <summary>
    ''' Timer1 is enabled in the designer with a 7000 ms interval, so the popup closes about 7
    ''' seconds after it is created.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
    Public Sub New(ByVal MsgTitle As String, ByVal MsgText As String, ByVal SoftwareIcon As Image)
        InitializeComponent()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' This replaces the designer's 344x120 client size. The Location and Button1 lines below
        ' use Me.Width and Me.Height, so this line must come first.
        Me.Size = New Size(300, 100)
        Me.ShowInTaskbar = False
        Me.BackColor = Color.Gainsboro
        Me.StartPosition = FormStartPosition.Manual
        ' Puts the right edge on the screen edge and leaves 40 pixels below. On a 1920x1080 screen
        ' this gives (1620, 940).
        Me.Location = New Point(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - Me.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - Me.Height - 40)
        Me.TopMost = True
        Label1.Location = New Point(65, 35)
        Label1.Font = New Font("Calibri", 12, FontStyle.Underline Or FontStyle.Bold)
        Label1.Text = MsgTitle
        Label2.Location = New Point(65, 65)
        Label2.Font = New Font("Calibri", 10, FontStyle.Bold)
        Label2.Text = MsgText
        Label3.Font = New Font("Calibri", 10, FontStyle.Bold)
        Button1.FlatStyle = FlatStyle.Flat
        Button1.FlatAppearance.BorderSize = 0
        Button1.ForeColor = Color.White
        Button1.Text = "X"
        Button1.Font = New Font("Calibri", 10, FontStyle.Bold)
        Button1.Size = New Size(25, 25)
        ' Aligns the 25x25 button to the top right corner, at (275, 0) for the 300-pixel width.
        Button1.Location = New Point(Me.Width - Button1.Width, 0)

        Software_icon.Image = SoftwareIcon
    End Sub
End Class
