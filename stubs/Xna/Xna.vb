' Stand-in for the gamepad part of Microsoft.Xna.Framework (not the real library): only the members
' c_Gamepad calls. It reports no pad unless a test sets one with GamePad.SetState.
Namespace Microsoft.Xna.Framework

    Public Enum PlayerIndex
        One = 0
        Two = 1
        Three = 2
        Four = 3
    End Enum

    Public Structure Vector2
        Public X As Single
        Public Y As Single
        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

End Namespace

Namespace Microsoft.Xna.Framework.Input

    Public Structure GamePadThumbSticks
        Public Sub New(left As Microsoft.Xna.Framework.Vector2, right As Microsoft.Xna.Framework.Vector2)
            Me.Left = left
            Me.Right = right
        End Sub
        Public Left As Microsoft.Xna.Framework.Vector2
        Public Right As Microsoft.Xna.Framework.Vector2
    End Structure

    Public Structure GamePadState
        Public Sub New(connected As Boolean, sticks As GamePadThumbSticks)
            IsConnected = connected
            ThumbSticks = sticks
        End Sub
        Public IsConnected As Boolean
        Public ThumbSticks As GamePadThumbSticks
    End Structure

    Public NotInheritable Class GamePad
        Private Shared states(3) As GamePadState

        Public Shared Function GetState(index As Microsoft.Xna.Framework.PlayerIndex) As GamePadState
            Return states(index)
        End Function

        ''' <summary>
        ''' Test hook of the stand-in: makes GetState report this state.
        ''' </summary>
        Public Shared Sub SetState(index As Microsoft.Xna.Framework.PlayerIndex, state As GamePadState)
            states(index) = state
        End Sub
    End Class

End Namespace
