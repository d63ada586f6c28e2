''' <summary>
''' The tooltip window of tipwrapper: a borderless box that takes no focus.
''' </summary>
Public Class dialog_tip
    Inherits Form

    ''' <summary>
    ''' Set by F1 in the main window: while True no tip is shown.
    ''' </summary>
    Public block_tip As Boolean = False

    Friend WithEvents lbl As New Label

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.StartPosition = FormStartPosition.Manual
        Me.BackColor = Color.LightYellow
        Me.AutoSize = True
        Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        lbl.Font = font_9_bold
        lbl.Padding = New Padding(4)
        Me.Controls.Add(lbl)
    End Sub

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub zeigen(ByVal text As String, ByVal ort As Point)
        lbl.Text = text
        ' The label is sized to the text wrapped at 400 pixels (Mono's label does not wrap at its
        ' MaximumSize, so a long tip was cut after one line).
        lbl.Size = TextRenderer.MeasureText(text, lbl.Font, New Size(400, 0), TextFormatFlags.WordBreak) + New Size(lbl.Padding.Horizontal, lbl.Padding.Vertical)
        Me.Location = ort
        ' Mono ignores ShowWithoutActivation: Show focuses the form unless it is disabled, so the tip
        ' is shown disabled and leaves the keyboard focus where it was.
        If Not Me.Visible Then Me.Enabled = False : Me.Show() : Me.Enabled = True
    End Sub
End Class
