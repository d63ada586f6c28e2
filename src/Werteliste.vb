Imports System.Math


Public Class Werteliste
#Region "variables"
    ''' <summary>
    ''' Add compares each new value against these starting values.
    ''' </summary>
    Public Dbl_Value As Double = Double.MinValue, Str_Value As String = "xxxxxxxxxxx", Count As Integer = 0
#End Region
#Region "constructor"
#End Region
#Region "functions"
    Public Sub Add(v As Double)
        ' Each call adds at most one to Count.
        If (Bedingungen.was_different_d(Dbl_Value, v)) Then Count += 1
    End Sub
    Public Sub Add(s As String)
        If (Stringfunktionen.Was_Different(Str_Value, s)) Then Count += 1
    End Sub
    ''' <summary>
    ''' Nimmt v nur auf, wenn das Objekt ausgewählt ist.
    ''' </summary>
    Public Sub Add(v As Double, selected As Boolean)
        If selected Then Add(v)
    End Sub
    ''' <summary>
    ''' Der zuletzt aufgenommene Wert; bei Count = 1 der gemeinsame Wert aller.
    ''' </summary>
    Public ReadOnly Property value As Double
        Get
            Return Dbl_Value
        End Get
    End Property
#End Region
End Class
