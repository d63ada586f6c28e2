''' <summary>
''' A text-display control that hands my_text to Renderer for both measuring and drawing. Setting
''' document stores the measured size in abmessungen and then repaints. Without a scrollbar,
''' painting draws at the stored size. With a scrollbar, painting re-measures at the width minus 30
''' and draws the text shifted up by the scroll value, showing the scrollbar only when the text is
''' taller than the control. On first paint, a Name found in the englisch list replaces the text
''' with its translation.
''' </summary>
Public Class colortext
    Public my_text As String = ""
    Public abmessungen As stuct_punkt.punktstruktur
    Public firstpaint As Boolean = True
    Public my_scrollbar As Boolean = False

    Public Sub me_click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    Public Property document() As String
        Get
            Return my_text
        End Get
        Set(ByVal value As String)
            my_text = value

            Using g As Graphics = Me.CreateGraphics
                abmessungen = Renderer.render(g, Brushes.White, Me.Width, Me.Height, my_text, True, 0, 0, 1)
            End Using
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Each line ends with vbNewLine, which update_lastline relies on to find the last line.
    ''' </summary>
    Public Sub addline(ByVal s As String)
        document = document & s & vbNewLine
    End Sub

    Public Sub update_lastline(ByVal s As String)
        ' Searching backward from before the final newline finds the one ending the previous line;
        ' for "a\r\nb\r\n" it finds index 1, keeps "a\r\n" and appends s.
        Dim i As Integer = If(document.Length < 2, -1, document.LastIndexOf(vbNewLine, document.Length - 2))

        If i > -1 Then document = document.Substring(0, i + 2)
        addline(s)
    End Sub

    Private Sub colortext_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If was_true(firstpaint) AndAlso englisch.get_index(Me.Name) > -1 Then
            document = sprache.translate(Me.Name, Nothing, True, True)
        End If

        If my_scrollbar Then
            Using back As New SolidBrush(Me.BackColor)
                abmessungen = Renderer.render(e.Graphics, back, Me.Width - 30, abmessungen.y, my_text, True, 0, 0, 1)
                Renderer.render(e.Graphics, back, Me.Width - 30, abmessungen.y, my_text, False, 0, -scrollbar.Value, 1)
            End Using

            If abmessungen.y > Me.Height Then
                ' The range covers the overflow plus a 60-pixel margin, e.g. 500-high text in a
                ' 300-high control gives 260.
                scrollbar.Maximum = abmessungen.y - Me.Height + 60
                scrollbar.Visible = True
            Else
                scrollbar.Value = 0
                scrollbar.Visible = False
            End If


        Else
            Using back As New SolidBrush(Me.BackColor)
                abmessungen = Renderer.render(e.Graphics, back, abmessungen.x, abmessungen.y, my_text, False, 0, 0, 1)
            End Using

            scrollbar.Value = 0
            scrollbar.Visible = False
        End If
    End Sub

    Public Property has_scrollbar As Boolean
        Get
            Return my_scrollbar
        End Get
        Set(ByVal value As Boolean)
            my_scrollbar = value
        End Set
    End Property

    Private Sub Scrollbar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scrollbar.Scroll
        Me.Refresh()
    End Sub


End Class
