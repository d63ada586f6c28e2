''' <summary>
''' The two window calls the webcam overlay makes, written with what .NET offers instead of user32
''' (which Mono has not): only windows of this program can be measured or raised. For another
''' program's window (under Mono its MainWindowHandle is 0) both return False and leave the
''' rectangle as it is, so the crosshair stays at the margins.
''' </summary>
Friend NotInheritable Class NativeMethods

    ''' <summary>
    ''' Fills the rectangle as user32 does with a RECT: X = left, Y = top, Width = right, Height =
    ''' bottom, in screen coordinates.
    ''' </summary>
    Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As System.Drawing.Rectangle) As Boolean
        Dim fenster As Control = Control.FromHandle(hWnd)
        If hWnd = IntPtr.Zero OrElse fenster Is Nothing Then Return False
        Dim r As Rectangle = fenster.RectangleToScreen(fenster.ClientRectangle)
        If TypeOf fenster Is Form Then r = fenster.Bounds
        lpRect = New System.Drawing.Rectangle(r.Left, r.Top, r.Right, r.Bottom)
        Return True
    End Function

    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim fenster As Form = TryCast(Control.FromHandle(hWnd), Form)
        If hWnd = IntPtr.Zero OrElse fenster Is Nothing Then Return False
        fenster.Activate()
        Return True
    End Function

End Class
