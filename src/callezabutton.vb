' A PictureBox drawn as a rounded, gradient-filled button with an icon and a caption, using four
' prebuilt bitmaps: active, inactive, hover and disabled. init_pics renders all four, and set_pic
' picks one from aktiv and my_deaktiviert; the mouse handlers swap images temporarily and fall
' back to set_pic. A translation broadcast re-renders the bitmaps with the new caption. upd marks
' the button active when its Name contains the status text and records a docking point that pos
' uses to place the button.
Imports System.Drawing.Drawing2D

Public Class callezabutton
    Inherits PictureBox

    Public aktiv As Boolean = False
    ''' <summary>
    ''' Drawing is supersampled: shapes are rendered at drawscale times the size and then shrunk, so
    ''' a 100x30 button is drawn at 200x60.
    ''' </summary>
    Public drawscale As Integer = 2
    ''' <summary>
    ''' A non-empty value replaces the translated caption.
    ''' </summary>
    Public alternativtext As String = ""

    Dim img_aktiv, img_inaktiv, img_highlight, img_deaktiviert As Bitmap

    Public Sub init_pics()
        Dim oben As New Point(0, 0)
        ' The gradient spans the full supersampled height, top to bottom.
        Dim unten As New Point(0, Me.Height * drawscale)

        Dim graubrush As LinearGradientBrush = New LinearGradientBrush(oben, unten, Color.White, Color.LightGray)
        Dim blaubrush As LinearGradientBrush = New LinearGradientBrush(oben, unten, Color.DimGray, Color.DarkGray)
        Dim highlightbrush As LinearGradientBrush = New LinearGradientBrush(oben, unten, Color.White, Color.SkyBlue)

        Dim renderer As New vectorrenderer(bilderliste.get_vectorimage(my_resourcefile), "")
        Dim displaytext As String = anzeigetext()

        If alternativtext <> "" Then displaytext = alternativtext

        ' The old bitmaps are captured before being replaced and disposed only after set_pic has
        ' switched BackgroundImage to the new ones, so a disposed image is never on display.
        Dim alt_bilder() As Bitmap = {img_aktiv, img_inaktiv, img_highlight, img_deaktiviert}

        img_aktiv = create_image(blaubrush, Pens.DarkGray, renderer, displaytext, True, False)
        img_inaktiv = create_image(graubrush, Pens.Silver, renderer, displaytext, False, False)
        img_highlight = create_image(highlightbrush, Pens.DarkGray, renderer, displaytext, True, False)
        img_deaktiviert = create_image(graubrush, Pens.Silver, renderer, displaytext, False, True)

        graubrush.Dispose()
        blaubrush.Dispose()
        highlightbrush.Dispose()

        set_pic()

        For Each alt_bild As Bitmap In alt_bilder
            If alt_bild IsNot Nothing Then alt_bild.Dispose()
        Next
    End Sub


    ''' <summary>
    ''' The button text: the translation of the Name.
    ''' </summary>
    Protected Overridable Function anzeigetext() As String
        Return sprache.translate(Me.Name, Nothing, True, True)
    End Function

    Private Function create_image(ByVal brush As LinearGradientBrush, ByVal stift As Pen, ByVal renderer As vectorrenderer, ByVal text As String, ByVal my_aktiv As Boolean, ByVal is_deaktiviert As Boolean) As Bitmap
        Dim w As Integer = Me.Width * drawscale
        Dim h As Integer = Me.Height * drawscale
        ' The path is inset by drawscale so the stroke, which is drawscale wide, stays inside the
        ' bitmap; the corner radius is 15% of the height, e.g. 9 for h = 60.
        Dim pfad As Drawing2D.GraphicsPath = round_box(0, 0, w - drawscale, h - drawscale, h * 0.15)

        Dim rendered_bitmap As New Bitmap(w, h, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(rendered_bitmap)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.FillPath(brush, pfad)
        Dim pen As New Pen(stift.Color, drawscale)
        g.DrawPath(pen, pfad)
        pen.Dispose()

        renderer.render(g, h, drawscale, my_aktiv, my_rotation, is_deaktiviert)
        g.Dispose()

        Dim ausgabebitmap As New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim ausgabe_g As Graphics = Graphics.FromImage(ausgabebitmap)
        ausgabe_g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' Scales the supersampled image down to the control size with bicubic filtering, which
        ' smooths the edges.
        ausgabe_g.DrawImage(rendered_bitmap, New Rectangle(0, 0, ausgabebitmap.Width, ausgabebitmap.Height), New Rectangle(0, 0, rendered_bitmap.Width, rendered_bitmap.Height), GraphicsUnit.Pixel)
        rendered_bitmap.Dispose()

        Dim stringsize As PointF = ausgabe_g.MeasureString(text, font_9_bold, 1000)

        ' Short buttons center the caption vertically; taller ones put it 17 pixels above the
        ' bottom edge, leaving the upper area to the icon.
        If Me.Height < 31 Then
            ausgabe_g.DrawString(text, font_9_bold, Brushes.Black, (Me.Width / 2) - (stringsize.X / 2), (Me.Height / 2) - (stringsize.Y / 2))
        Else
            ausgabe_g.DrawString(text, font_9_bold, Brushes.Black, (Me.Width / 2) - (stringsize.X / 2), (Me.Height) - 17)
        End If

        ausgabe_g.Dispose()

        Return ausgabebitmap
    End Function

    ''' <summary>
    ''' Translation_Event is Shared, so this handler joins a single broadcast that reaches every
    ''' button at once.
    ''' </summary>
    Friend WithEvents translationevent As New Events.Translation_Events

    Private Sub Translation() Handles translationevent.Translation_Event
        init_pics()
    End Sub

    Public my_resourcefile As String = ""
    Public my_rotation As Single = 0
    Public my_deaktiviert As Boolean = False

    Public Property a_resourcefile As String
        Get
            Return my_resourcefile
        End Get
        Set(ByVal value As String)
            my_resourcefile = value
        End Set
    End Property

    Public Property a_rotation As Single
        Get
            Return my_rotation
        End Get
        Set(ByVal value As Single)
            my_rotation = value
        End Set
    End Property

    Public Property deaktiviert As Boolean
        Get
            Return my_deaktiviert
        End Get
        Set(ByVal value As Boolean)
            my_deaktiviert = value
            ' Disabling also turns off Enabled, so the control stops taking input.
            Me.Enabled = Not (value)

            set_pic()
        End Set
    End Property


    Public Sub set_pic()
        ' Bitmaps are built lazily on first use, which lets the size and resource properties be
        ' set before anything is drawn.
        If img_aktiv Is Nothing Then init_pics()

        If aktiv Then
            Me.BackgroundImage = img_aktiv
        Else
            Me.BackgroundImage = img_inaktiv
        End If

        ' The disabled image overrides both the active and the inactive one.
        If my_deaktiviert Then Me.BackgroundImage = img_deaktiviert
    End Sub

    Private Sub pic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' The hover image appears only on buttons that are neither active nor disabled.
        tip(Me, Me.Name, 0, 0, 0, 0)

        If Not aktiv Then
            If Not Me.my_deaktiviert Then
                Me.BackgroundImage = img_highlight
            End If
        End If
    End Sub

    Private Sub pic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        tip_hide()
        set_pic()
    End Sub

    Private Sub my_button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Shows the active image while the button is pressed; MouseUp and MouseLeave restore the
        ' normal choice.
        Me.BackgroundImage = img_aktiv
    End Sub

    Private Sub my_button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        set_pic()
    End Sub

    Public Sub pos(ByVal y As Integer)
        Me.Location = New Point(andockposition.x, andockposition.y + y)
    End Sub

    Public Overridable Sub upd(ByVal status As [Enum])
        ' The docking point is updated only for the button matching the status; it sits 5 pixels
        ' right of the button and at its vertical middle.
        If Me.Name.Contains(status.ToString) Then andockposition = punkt_create(Me.Location.X + Me.Width + 5, Me.Location.Y + Me.Height / 2, 0, 0)
        limit(andockposition.y, 0, mainwindow.Anzeige.Height - 150)

        If Me.Name.IndexOf(status.ToString) >= 0 Then
            aktiv = True
        Else
            aktiv = False
        End If

        ' The status "none" hides the button; any other status shows it.
        If status.ToString <> "none" Then
            Me.Visible = True
        Else
            Me.Visible = False
        End If

        set_pic()
    End Sub


End Class
