''' <summary>
''' Turns the Windows screen saver off when the window loads and lets the user switch it back on or
''' off. The screenSaverOff flag holds the current state: Load sets it True, Button1 flips it, and
''' closing the form forces it back to active. Each state change also updates the label, picture,
''' window icon and tray icon together. Button2 hides the window to the tray, and double-clicking
''' the tray icon shows it again.
''' </summary>
Public Class Form1
    Private Const SPI_SETSCREENSAVEACTIVE = 17
    Private Const SPIF_UPDATEINIFILE = 1
    Private Const SPIF_SENDWININICHANGE = 2
    Dim screenSaverOff As Boolean

    Private Declare Function SystemParametersInfo Lib "user32" _
    Alias "SystemParametersInfoA" (ByVal uAction As Integer, _
    ByVal uParam As Integer, ByVal lpvParam As Integer, _
    ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' Passes 1 or 0 as uParam and returns True when the API result is positive; callers shown
    ''' ignore it. fuWinIni 0 means the change is neither saved to the user profile nor broadcast.
    ''' </summary>
    Public Function ToggleScreenSaverActive(ByVal Active As Boolean) As Boolean
        ToggleScreenSaverActive = SystemParametersInfo(SPI_SETSCREENSAVEACTIVE, IIf(Active, 1, 0), _
        0, 0) > 0
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The saver is off now, so this branch turns it back on.
        If screenSaverOff = True Then
            ToggleScreenSaverActive(True)
            PictureBox1.Image = My.Resources.favicon21
            screenSaverOff = False
            Label2.Text = "screensaver = active"
            NotifyIcon1.Icon = My.Resources.favicon2
            Me.Icon = My.Resources.favicon2
        ElseIf screenSaverOff = False Then
            ' This branch repeats the Load setup, so the icon, label and picture match a disabled
            ' saver.
            NotifyIcon1.Icon = My.Resources.favicon43
            Me.Icon = My.Resources.favicon43
            ToggleScreenSaverActive(False)
            screenSaverOff = True
            Label2.Text = "screensaver = not active"
            PictureBox1.Image = My.Resources.animated_favicon1


        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Visible = False
        ' 500 is the balloon timeout in milliseconds.
        NotifyIcon1.ShowBalloonTip(500)
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close whatever screenSaverOff holds, so a normal exit turns the saver back on.
        ToggleScreenSaverActive(True)
        screenSaverOff = False
        Label2.Text = "screensaver = active"
        ' Hiding the tray icon keeps it from lingering after the process exits.
        NotifyIcon1.Visible = False

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Visible = True
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NotifyIcon1.Icon = My.Resources.favicon43
        Me.Icon = My.Resources.favicon43
        ' The saver is disabled at startup, so the first Button1 click turns it back on.
        ToggleScreenSaverActive(False)
        screenSaverOff = True
        Label2.Text = "screensaver = not active"
        PictureBox1.Image = My.Resources.animated_favicon1

    End Sub
End Class
