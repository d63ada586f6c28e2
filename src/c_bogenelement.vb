''' <summary>
''' One path segment: either a straight move from lastp to p, or, when bogen is set, an arc around
''' mitte of radius r from angle a1 to a2 in degrees, clockwise when uhrzeiger is set. The arc
''' constructor normalizes the angles so that a counterclockwise arc has a2 at or above a1 and a
''' clockwise arc has a1 at or above a2. The transforms move points and angles together, and
''' opensave both loads and saves the fields.
''' </summary>
Public Class c_bogenelement
    Public p, lastp, mitte As s_punkt, bogen, uhrzeiger As Boolean, r, a1, a2 As Double
    Sub New()
    End Sub
    Sub New(p As s_punkt, lastp As s_punkt)
        Me.p = p
        Me.lastp = lastp
        bogen = False
    End Sub
    Sub New(p As s_punkt, lastp As s_punkt, mitte As s_punkt, uhrzeiger As Boolean)
        Me.p = p
        Me.lastp = lastp
        Me.mitte = mitte
        bogen = True
        Me.uhrzeiger = uhrzeiger
        r = abstand_2d(p, mitte)
        a1 = linienwinkel(mitte, lastp)
        a2 = linienwinkel(mitte, p)
        ' For a counterclockwise arc from 350 to 10 degrees, a2 becomes 370, giving a span of 20
        ' instead of 340. The clockwise case raises a1 the same way.
        If Not uhrzeiger AndAlso a1 > a2 Then a2 += 360
        If uhrzeiger AndAlso a2 > a1 Then a1 += 360
    End Sub
    ''' <summary>
    ''' Builds an arc from centre, radius and angles alone; p and lastp stay unset and the direction
    ''' is always clockwise.
    ''' </summary>
    Sub New(mitte As s_punkt, r As Double, a1 As Double, a2 As Double)
        Me.mitte = mitte
        bogen = True
        uhrzeiger = True
        Me.r = r
        Me.a1 = a1
        Me.a2 = a2
    End Sub
    Sub New(f As binaryfile)
        opensave(f)
    End Sub
    Function copy() As c_bogenelement
        copy = New c_bogenelement
        copy.p = p
        copy.lastp = lastp
        copy.mitte = mitte
        copy.bogen = bogen
        copy.uhrzeiger = uhrzeiger
        copy.r = r
        copy.a1 = a1
        copy.a2 = a2
    End Function
    ''' <summary>
    ''' One routine serves both loading and saving, so the field order here is the file layout and
    ''' must stay the same.
    ''' </summary>
    Sub opensave(f As binaryfile)
        f.io(p)
        f.io(lastp)
        f.io(mitte)
        f.io(bogen)
        f.io(uhrzeiger)
        f.io(r)
        f.io(a1)
        f.io(a2)
    End Sub
    Function länge() As Double
        If bogen Then
            Return umfang(r) / 360 * anglespan()
        Else
            Return abstand_2d(p, lastp)
        End If
    End Function
    Function anglespan() As Double
        Return Math.Abs(a2 - a1)
    End Function
    Function teilstück(rest As Double) As c_bogenelement
        teilstück = Me.copy
        If Not bogen Then
            teilstück.p = p_interp_pos(lastp, p, rest)
        Else
            If uhrzeiger Then
                ' rest is a length from the start: with a 90-degree span and rest half of länge(),
                ' a2 lands 45 degrees from a1.
                teilstück.a2 = a1 - rest / länge() * anglespan()
            Else
                teilstück.a2 = a1 + rest / länge() * anglespan()
            End If
            teilstück.p = p_winkel_abstand(mitte, teilstück.a2, r)
        End If
    End Function
    Function umdrehen() As c_bogenelement
        umdrehen = copy()
        umdrehen.p = lastp
        umdrehen.lastp = p
        ' Swapping ends and angles while flipping the direction keeps the normalization, since a
        ' counterclockwise arc with a2 above a1 becomes a clockwise one with a1 above a2.
        umdrehen.a2 = a1
        umdrehen.a1 = a2
        umdrehen.uhrzeiger = Not uhrzeiger
    End Function
    Sub prog(ByVal z As Double, ByVal schnell As Boolean)
        If bogen Then
            cnc.g23(Me, z, schnell)
        Else
            cnc.g01xyz(p, z, schnell)
        End If
    End Sub
    Sub rotate(ByVal rm As rm_2d)
        p = rm.rotate(p, True)
        lastp = rm.rotate(lastp, True)
        mitte = rm.rotate(mitte, True)
        a1 += rm.winkel
        a2 += rm.winkel
    End Sub
    Sub scale(ByVal f As Double, ByVal center As s_punkt)
        p_scale_me(p, f, center)
        p_scale_me(lastp, f, center)
        p_scale_me(mitte, f, center)
        r *= f
    End Sub
    Sub shift(ByVal x As Double, ByVal y As Double)
        p_shift_me(p, x, y)
        p_shift_me(lastp, x, y)
        p_shift_me(mitte, x, y)
    End Sub
End Class
