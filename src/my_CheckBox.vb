''' <summary>
''' A checkbox user control that keeps its state in the shared standards store under its own Name,
''' falling back to my_standard when nothing is stored. Two checkboxes with the same Name therefore
''' share one value. A click toggles the stored value, raises Changed unless updating is set, and
''' repaints, and painting draws the checked or unchecked vector image at the left or right edge.
''' The label text comes from the translation broadcast.
''' </summary>
Public Class my_CheckBox
    Public yes_image As Bitmap
    Public no_image As Bitmap

    Friend WithEvents translationevent As New Events.Translation_Events

    Public my_standard As Boolean = False
    Public my_rightalign As Boolean = False

    Public Event Changed(ByVal info As eventinfo)

    Private Sub Translation() Handles translationevent.Translation_Event
        ' Caption precedence: a non-empty alternative text first, otherwise sprachtag_text given
        ' the tag, the Name and the translated Name.
        lbl.Text = If(my_alternativtext <> "", my_alternativtext, sprachtag_text(my_sprachtag, Me.Name, sprache.translate(Me.Name, Nothing, True, True)))
        Me.Refresh()
    End Sub

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property checked As Boolean
        Get
            ' Read through the store on every access, so a value loaded into standards shows at
            ' the next repaint without any extra call.
            Return standards.get_boolkey(Me.Name, my_standard)
        End Get
        Set(ByVal value As Boolean)
            ' Writing does not raise Changed; only a click does, through wertänderung.
            standards.set_boolkey(Me.Name, value)
            Me.Refresh()
        End Set
    End Property

    Public Property a_standard As Boolean
        Get
            Return my_standard
        End Get
        Set(ByVal value As Boolean)
            my_standard = value
        End Set
    End Property

    Public Property a_rightalign As Boolean
        Get
            Return my_rightalign
        End Get
        Set(ByVal value As Boolean)
            my_rightalign = value
            Me.Refresh()
        End Set
    End Property

    Public _controltag As String = ""
    Public _parameter As String = ""
    Public my_sprachtag As String = ""
    Public my_alternativtext As String = ""

    Public Property _sprachtag As String
        Get
            Return my_sprachtag
        End Get
        Set(ByVal value As String)
            my_sprachtag = value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty text takes precedence over the translation.
    ''' </summary>
    Public Property _alternativtext As String
        Get
            Return my_alternativtext
        End Get
        Set(ByVal value As String)
            my_alternativtext = value
        End Set
    End Property

    Public Property _standard As Boolean
        Get
            Return my_standard
        End Get
        Set(ByVal value As Boolean)
            my_standard = value
        End Set
    End Property

    ''' <summary>
    ''' The newer forms' alignment: right places the box at the right edge like a_rightalign.
    ''' e_align values have the same numbers.
    ''' </summary>
    Public Property _alignment As e_checkboxalign
        Get
            Return If(my_rightalign, e_checkboxalign.right, e_checkboxalign.left)
        End Get
        Set(ByVal value As e_checkboxalign)
            ' Any value other than right counts as left.
            a_rightalign = (value = e_checkboxalign.right)
        End Set
    End Property

    Private Sub me_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.MouseEnter, Me.MouseEnter
        tip(Me, Me.Name, 0, 0, 0, 0)
    End Sub

    Private Sub me_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.MouseLeave, Me.MouseLeave
        tip_hide()
    End Sub

    Public Sub me_click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseClick, Me.MouseClick
        ' The state is stored before Changed is raised, so handlers read the new value.
        Me.checked = Not checked
        wertänderung()
        Me.Refresh()
    End Sub


    Private Sub wertänderung()
        ' Suppresses Changed while updating is set, so code can fill the controls without
        ' triggering handlers.
        If updating Then Exit Sub
        RaiseEvent Changed(New eventinfo(Me, checked))
    End Sub

    Private Sub my_CheckBox_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Centers the image vertically and relies on yes_image and no_image having the same
        ' height.
        Dim top As Integer = (Me.Height - yes_image.Height) / 2
        Dim myimg As Bitmap

        If checked Then
            myimg = yes_image
        Else
            myimg = no_image
        End If

        If my_rightalign Then
            e.Graphics.DrawImage(myimg, Me.Width - myimg.Width, top)
        Else
            e.Graphics.DrawImage(myimg, 0, top)
        End If

    End Sub

    Private Sub my_CheckBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The height is fixed at 25 before the images are rendered at 90% of it.
        Me.Height = 25
        yes_image = New vectorrenderer(bilderliste.get_vectorimage("img_checked"), "").render_bmp(Me.Height * 0.9, Me.Height * 0.9, False, 0.0F)
        no_image = New vectorrenderer(bilderliste.get_vectorimage("img_unchecked"), "").render_bmp(Me.Height * 0.9, Me.Height * 0.9, True, 0.0F)

        If my_rightalign Then
            ' With right alignment the label starts at the left edge and its text is right-aligned
            ' next to the box; otherwise it starts 20 pixels in, after the box.
            lbl.Location = New Point(0, 0)
        Else
            lbl.Location = New Point(20, 0)
        End If

        If my_rightalign Then
            lbl.TextAlign = ContentAlignment.MiddleRight
        Else
            lbl.TextAlign = ContentAlignment.MiddleLeft
        End If

        ' The label is 20 pixels narrower than the control, which leaves room for the box on
        ' whichever side it is drawn.
        lbl.Size = New Size(Me.Width - 20, 25)
    End Sub

    
End Class
