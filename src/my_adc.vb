''' <summary>
''' Shows one ADC channel as a horizontal bar with an OK band, a shaded marker band, a value needle
''' and a caption. The second constructor copies the channel's name, visible range, format and unit
''' from Controller.ADCs by Index and adds the control to its parent. Setting Value converts a raw
''' reading to user units, widens the markers and repaints. Me_Paint then maps every quantity to
''' pixels through Position.
''' </summary>
Public Class my_adc : Inherits c_PicBase
    Private Index As Int32 = 0
    Private Name_Str As String = ""
    Private Min As Double = 0.0
    Private Max As Double = 0.0
    Private OK_Min As Double = 0.0
    Private OK_Max As Double = 0.0
    Private Format As String = ""
    Private Unit As String = ""
    Private Marker_Min As Double
    Private Marker_Max As Double

    'berechnet die pixelposition aus der physischen position:
    Private Function Position(ByVal V As Double) As Int32
        ' A zero visible span would divide by zero, so every quantity is then drawn at pixel 0.
        If Max - Min = 0 Then Return 0
        ' Example: Width 200, Min 0, Max 10, V 2.5 gives 200/10*2.5 = 50; values outside Min..Max
        ' land outside 0..Width.
        Return CInt(Me.Width / (Max - Min) * (V - Min))
    End Function

    ''' <summary>Leerer Konstruktor für den Designer</summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Parent As Control, ByVal Sprachtag As String, ByVal Index As Int32)
        MyBase.New()
        Me.sprachtag = Sprachtag
        Me.Index = Index
        With Globale_Variablen.Controller.ADCs
            Name_Str = .Name(Index)
            Min = .Visible_Range_Min(Index)
            Max = .Visible_Range_Max(Index)
            ' The OK band starts as the whole visible range.
            OK_Min = Min
            OK_Max = Max
            Format = .Format(Index)
            Unit = .Unit(Index)
            ' Markers start inverted, so any later value lies at or below Marker_Min and at or
            ' above Marker_Max.
            Marker_Min = Max
            Marker_Max = Min
        End With
        Parent.Controls.Add(Me)
    End Sub

    Sub Loc_Size(ByVal X As Int32, ByVal Y As Int32, ByVal L As Int32, ByVal H As Int32)
        Me.Visible = False
        Me.Location = New System.Drawing.Point(X, Y)
        Me.Size = New System.Drawing.Size(L, H)
        Me.Visible = True
    End Sub

    Private _Value As Double = 0.0
    Public Property Value() As Double
        Get
            Return _Value
        End Get
        Set(ByVal V As Double)
            ' V is a raw reading, rounded to Int32 and converted, so the getter returns user units
            ' rather than what was set.
            Dim V_User As Double = Controller.Raw2User(CInt(V), Index)
            ' Invalid results and changes under 0.001 return early, which skips the marker update
            ' and the repaint.
            If Double.IsNaN(V_User) OrElse Double.IsInfinity(V_User) OrElse Math.Abs(V_User - _Value) < 0.001 Then Exit Property
            _Value = V_User
            iflower(_Value, Marker_Min)
            iflarger(_Value, Marker_Max)
            Me.Refresh()
        End Set
    End Property

    Private Sub Me_Paint(ByVal sender As System.Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim P_OK_Min As Int32 = Position(OK_Min)
        Dim P_OK_Max As Int32 = Position(OK_Max)

        ' The marker band is widened by 3 pixels on each side.
        Dim P_Marker_Min = Position(Marker_Min) - 3
        Dim P_Marker_Max = Position(Marker_Max) + 3

        e.Graphics.FillPath(iftrue(in_range(_Value, OK_Min, OK_Max), brush_callezablau, brush_callezarot), round_box(P_OK_Min, 0, P_OK_Max - P_OK_Min, Me.Height - 1, 3))
        Using Marker_Brush As New SolidBrush(Color.FromArgb(64, 0, 0, 0))
            e.Graphics.FillPath(Marker_Brush, round_box(P_Marker_Min, 0, P_Marker_Max - P_Marker_Min, Me.Height - 1, 6))
        End Using

        e.Graphics.DrawPath(Pens.Black, round_box(0, 0, Me.Width - 1, Me.Height - 1, 3))

        ' The needle is 6 pixels wide and centred on the value's pixel.
        e.Graphics.FillPath(Brushes.Gray, round_box(Position(_Value) - 3, 0, 6, Me.Height - 1, 3))
        e.Graphics.DrawPath(Pens.Black, round_box(Position(_Value) - 3, 0, 6, Me.Height - 1, 3))

        Dim S As String = Name_Str & ": " & Strings.Format(_Value, Format) & Unit
        Dim S_Size As SizeF = e.Graphics.MeasureString(S, Font_SBI)
        ' The caption is centred vertically using its measured height.
        e.Graphics.DrawString(S, Font_SBI, Brushes.Black, 0, (Me.Height - S_Size.Height) / 2)
    End Sub

End Class
