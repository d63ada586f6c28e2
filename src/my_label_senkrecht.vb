''' <summary>
''' Label with its text written upwards, for narrow upright strips.
''' </summary>
Public Class my_label_senkrecht
    Inherits PictureBox

    Public _controltag As String = ""
    Public _sprachtag As String = ""

    Friend WithEvents translationevent As New Events.Translation_Events

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.TabStop = False
    End Sub

    Private Sub Translation() Handles translationevent.Translation_Event
        Me.Text = sprachtag_text(_sprachtag, Me.Name, Me.Text)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The text is centred and turned by -90°, so it reads from bottom to top.
    ''' </summary>
    Private Sub me_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim groesse As SizeF = e.Graphics.MeasureString(Me.Text, Me.Font)
        e.Graphics.TranslateTransform(Me.Width / 2, Me.Height / 2)
        e.Graphics.RotateTransform(-90)
        Using pinsel As New SolidBrush(Me.ForeColor)
            e.Graphics.DrawString(Me.Text, Me.Font, pinsel, -groesse.Width / 2, -groesse.Height / 2)
        End Using
        e.Graphics.ResetTransform()
    End Sub
End Class
