''' <summary>
''' A menu item that replaces its text on each translation broadcast. It looks up its Name with
''' "mn2_" changed to "mnu_", so an item named mn2_x uses the text of mnu_x; subclasses can override
''' myname.
''' </summary>
Public Class my_ToolStripMenuItem
    Inherits ToolStripMenuItem

    Friend WithEvents translationevent As New Events.Translation_Events

    Public Overridable Function myname() As String
        Return Me.Name.Replace("mn2_", "mnu_")
    End Function

    Private Sub Translation() Handles translationevent.Translation_Event
        Me.Text = sprache.translate(myname, Nothing, True, True)
    End Sub

    Public Sub me_click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

    End Sub
End Class
