''' <summary>
''' Stores a named saved position as an absolute and a relative point, plus flags for moving and
''' restoring the XY and Z axes.
''' </summary>
Public Class c_savepos
    Public name As String = ""
    Public abs As New c_splitpunkt
    Public rel As New c_splitpunkt
    Public move_xy As Boolean = True
    Public move_z As Boolean = True
    Public restore_xy As Boolean = True
    Public restore_z As Boolean = True
    Sub New(ByVal name As String, ByVal abs As c_splitpunkt, ByVal rel As c_splitpunkt, ByVal move_xy As Boolean, ByVal move_z As Boolean, restore_xy As Boolean, restore_z As Boolean)
        Me.name = name
        Me.abs = abs.copy()
        Me.rel = rel.copy()
        Me.move_xy = move_xy
        Me.move_z = move_z
        Me.restore_xy = restore_xy
        Me.restore_z = restore_z
    End Sub
    ''' <summary>
    ''' The empty constructor keeps the field defaults: an empty name, new points and all four flags
    ''' True.
    ''' </summary>
    Sub New()
    End Sub
End Class
