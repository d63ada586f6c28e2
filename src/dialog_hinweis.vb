''' <summary>
''' Shows a translated message sized to its text, with only the buttons and inputs the caller
''' requests. The answer comes back through the public fields yes and list_tag. A modal call starts
''' a one-second timer that counts nagcounter down on the OK button, and FormClosing refuses to
''' close while that counter is above zero.
''' </summary>
Public Class dialog_hinweis

    ''' <summary>
    ''' Starts at zero, so no wait is enforced unless the caller sets it before a modal anzeigen.
    ''' </summary>
    Public nagcounter As Integer = 0
    ''' <summary>
    ''' Set only by the Yes and No buttons. The anzeigen parameter of the same name shadows it there
    ''' and only controls the Yes button's visibility.
    ''' </summary>
    Public yes As Boolean = False
    Public list_tag As Integer = 0
    Private Sub list_Changed(ByVal info As Object) Handles ud_liste.indexchanged
        list_tag = info.int_tag
    End Sub
    Public WithEvents t_nag As New Windows.Forms.Timer
    Private Sub t_nag_Tick(sender As Object, e As System.EventArgs) Handles t_nag.Tick

        ' Starting from 3, the button shows 2 and then 1, and on the third tick its caption is
        ' cleared and the timer stops. OK is made visible on every tick, even if anzeigen hid it.
        nagcounter -= 1
        btn_ok.alternativtext = nagcounter
        If nagcounter <= 0 Then
            btn_ok.alternativtext = ""
            t_nag.Stop()
        End If
        btn_ok.init_pics()

        btn_ok.Visible = True
        btn_ok.Refresh()
    End Sub
    Public Sub anzeigen(ByVal hinweis As String, ByVal modal As Boolean, Optional ByVal parameter As List(Of String) = Nothing, _
                        Optional ByVal ok As Boolean = True, Optional ByVal yes As Boolean = False, Optional ByVal no As Boolean = False, _
                        Optional ByVal text As Boolean = False, Optional ByVal wert As Boolean = False, Optional ByVal liste As Boolean = False)
        'anzeigetext anzeigen
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        btn_ok.Visible = ok
        btn_ja.Visible = yes
        btn_nein.Visible = no
        edt_text.Visible = text
        ud_wert.Visible = wert
        ud_liste.Visible = liste

        ' The width is fixed before the measured size is read, and the form is sized around that
        ' size: text measuring 500 by 200 gives a 530 by 300 form.
        ct_hinweis.Width = 600
        ct_hinweis.document = sprachmodul.sprache.translate(hinweis, parameter, True, True)
        Me.Width = ct_hinweis.abmessungen.x + 30
        Me.Height = ct_hinweis.abmessungen.y + 100
        ud_liste.a_textboxgröße = ct_hinweis.abmessungen.x - btn_ok.Width - 12

        ' A dialog that is already visible only gets new content and size, so it is not shown
        ' again and the timer does not restart.
        If Not Me.Visible Then
            If modal Then
                t_nag.Interval = 1000

                t_nag.Start()
                ShowDialog(My.Forms.mainwindow)


            Else
                Me.Show(My.Forms.mainwindow)
            End If
            Me.BringToFront()
        End If
        Me.Refresh()
    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub

    Private Sub dialog_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter only requests closing, so FormClosing still blocks it during the countdown.
        If e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub

    Private Sub edt_text_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles edt_text.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub

    Private Sub dialog_hinweis_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If edt_text.Visible Then
            edt_text.SelectAll()
        End If
    End Sub

    Private Sub dialog_hinweis_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If nagcounter > 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub btn_ja_Click(sender As System.Object, e As System.EventArgs) Handles btn_ja.Click
        yes = True
        Close()
    End Sub

    Private Sub btn_nein_Click(sender As System.Object, e As System.EventArgs) Handles btn_nein.Click
        yes = False
        Close()
    End Sub
End Class
