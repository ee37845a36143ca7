Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Runs each job through Form1 as the program creates it, reading the screen saver's state from the
' X display itself. Needs an X display in DISPLAY and stubs/libuser32.so on LD_LIBRARY_PATH.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Passing IntPtr.Zero makes Xlib open the display named in the DISPLAY environment variable,
    ''' which the last test changes and restores.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
    Private Declare Function XGetScreenSaver Lib "libX11.so.6" (ByVal display As IntPtr, ByRef timeout As Integer,
        ByRef interval As Integer, ByRef blanking As Integer, ByRef exposures As Integer) As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own shown form and Dispose
    ''' closes it afterwards.
    ''' </summary>
    Private ReadOnly form As New Form1()

    ' Each test starts the form as the program does and ends it with Close, as a user does.
    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private Shared Function ScreenSaverOn() As Boolean
        Dim display = XOpenDisplay(IntPtr.Zero)
        ' Fails the calling test when no X display can be opened, rather than reading zeroed
        ' values.
        Assert.NotEqual(IntPtr.Zero, display)
        Dim timeout, interval, blanking, exposures As Integer
        XGetScreenSaver(display, timeout, interval, blanking, exposures)
        XCloseDisplay(display)
        ' An X server timeout of zero means the screen saver is disabled, so any other value
        ' counts as on.
        Return timeout <> 0
    End Function

    Private Sub Click(button As String)
        ' Looks the control up by its Name; the cast throws if that control is not a Button.
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub StartSwitchesTheScreenSaverOff()
        Assert.Equal("screensaver = not active", form.Controls("Label2").Text)
        Assert.False(ScreenSaverOn())
    End Sub

    <Fact>
    Public Sub ActivateFlipsTheScreenSaver()
        Click("Button1")
        Assert.Equal("screensaver = active", form.Controls("Label2").Text)
        Assert.True(ScreenSaverOn())
        Click("Button1")
        Assert.Equal("screensaver = not active", form.Controls("Label2").Text)
        Assert.False(ScreenSaverOn())
    End Sub

    <Fact>
    Public Sub HideAndTrayDoubleClickShowTheWindowAgain()
        Click("Button2")
        Assert.False(form.Visible)
        ' NotifyIcon1 is not public, so reflection reads the instance property to reach the tray
        ' icon.
        Dim icon = CType(GetType(Form1).GetProperty("NotifyIcon1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), NotifyIcon)
        ' Raises the icon's protected double-click handler with a left-button, two-click event, as
        ' a real tray double-click would.
        GetType(NotifyIcon).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(icon,
            {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub CloseSwitchesTheScreenSaverBackOn()
        Assert.False(ScreenSaverOn())
        form.Close()
        Assert.True(ScreenSaverOn())
    End Sub

    <Fact>
    Public Sub ToggleScreenSaverActiveReportsTheSystemCall()
        Assert.True(form.ToggleScreenSaverActive(True))
        Assert.True(ScreenSaverOn())
        Dim display = Environment.GetEnvironmentVariable("DISPLAY")
        ' With DISPLAY pointing at a display the test expects to be unreachable, switching off
        ' must report failure.
        Environment.SetEnvironmentVariable("DISPLAY", ":4321")
        Try
            Assert.False(form.ToggleScreenSaverActive(False))
        Finally
            Environment.SetEnvironmentVariable("DISPLAY", display)
        End Try
        ' The failed call must leave the earlier setting in place.
        Assert.True(ScreenSaverOn())
    End Sub
End Class
