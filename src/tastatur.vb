''' <summary>
''' Keyboard state without user32: the modifier keys come from Control.ModifierKeys, every other
''' key from a message filter that notes key-down and key-up messages of the program's windows.
''' starten adds the filter; it must run once on the UI thread at start.
''' </summary>
Public Module tastatur

    Const WM_KEYDOWN As Integer = &H100
    Const WM_KEYUP As Integer = &H101
    Const WM_SYSKEYDOWN As Integer = &H104
    Const WM_SYSKEYUP As Integer = &H105

    ''' <summary>
    ''' Keys that are held down now.
    ''' </summary>
    Private gedrückt As New HashSet(Of Keys)
    Private tastfilter As tastenfilter = Nothing

    Private Class tastenfilter
        Implements IMessageFilter

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case WM_KEYDOWN, WM_SYSKEYDOWN
                    taste_setzen(CType(m.WParam.ToInt32 And &HFFFF, Keys), True)
                Case WM_KEYUP, WM_SYSKEYUP
                    taste_setzen(CType(m.WParam.ToInt32 And &HFFFF, Keys), False)
            End Select
            Return False
        End Function
    End Class

    Public Sub starten()
        If tastfilter IsNot Nothing Then Exit Sub
        tastfilter = New tastenfilter
        Application.AddMessageFilter(tastfilter)
    End Sub

    ''' <summary>
    ''' Notes a key as pressed or released (the filter, or a window's KeyDown/KeyUp).
    ''' </summary>
    Public Sub taste_setzen(ByVal taste As Keys, ByVal unten As Boolean)
        SyncLock gedrückt
            If unten Then gedrückt.Add(taste) Else gedrückt.Remove(taste)
        End SyncLock
    End Sub

    ''' <summary>
    ''' As the Windows call: non-zero (high bit set) while the key is down, else 0.
    ''' </summary>
    Public Function GetAsyncKeyState(ByVal taste As Keys) As Short
        Dim unten As Boolean
        Select Case taste
            Case Keys.ShiftKey, Keys.LShiftKey, Keys.RShiftKey, Keys.Shift
                unten = shiftkey()
            Case Keys.ControlKey, Keys.LControlKey, Keys.RControlKey, Keys.Control
                unten = controlkey()
            Case Keys.Menu, Keys.LMenu, Keys.RMenu, Keys.Alt
                unten = altkey()
            Case Else
                SyncLock gedrückt
                    unten = gedrückt.Contains(taste)
                End SyncLock
        End Select
        Return If(unten, Short.MinValue, 0S)
    End Function

    Public Function shiftkey() As Boolean
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    Public Function controlkey() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

    Public Function altkey() As Boolean
        Return (Control.ModifierKeys And Keys.Alt) = Keys.Alt
    End Function

    Public Function esckey() As Boolean
        Return GetAsyncKeyState(Keys.Escape) <> 0
    End Function

End Module
