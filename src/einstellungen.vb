' Program settings are kept as auto-properties with default values, and each property's Category
' attribute groups it under a heading when the object is shown in a property grid. A separate
' TypeConverter shows Boolean values as the German words "ja" and "nein". In the editor it offers
' these two words as a drop-down list, and it turns a chosen word back into True or False.
Imports System.ComponentModel

''' <summary>
''' Settings for colours, program generation, the tool list and contour detection, each starting at
''' the value written beside it.
''' </summary>
Public Class class_einstellungen
    <Category("Farben")>
    Public Property farbe_aktiv As Color = Color.Crimson
    <Category("Farben")>
    Public Property farbe_temporär As Color = Color.DodgerBlue
    <Category("Farben")>
    Public Property farbe_automatiktiefe As Color = Color.Gold
    <Category("Farben")>
    Public Property farbe_inaktiv As Color = Color.LightGray
    <Category("Farben")>
    Public Property farbe_tiefengradient1 As Color = Color.Blue
    <Category("Farben")>
    Public Property farbe_tiefengradient2 As Color = Color.Green

    ''' <summary>
    ''' This is an integer thickness, not a colour, but it is grouped under the colour heading.
    ''' </summary>
    <Category("Farben")>
    Public Property tempkonturdicke As Integer = 5

    <Category("Programmerzeugung")>
    Public Property abbremshöhe As Single = 0.5

    ''' <summary>
    ''' Every t_ value comes as a _min/_max pair; nothing in this class checks that a minimum stays
    ''' at or below its maximum.
    ''' </summary>
    <Category("Werkzeugliste")>
    Public Property t_nummer_min As Single = 1
    <Category("Werkzeugliste")>
    Public Property t_nummer_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_durchmesser_min As Single = 0.1
    <Category("Werkzeugliste")>
    Public Property t_durchmesser_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_zustellung_min As Single = 0.01
    <Category("Werkzeugliste")>
    Public Property t_zustellung_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_lvorschub_min As Single = 0.1
    <Category("Werkzeugliste")>
    Public Property t_lvorschub_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_zvorschub_min As Single = 0.1
    <Category("Werkzeugliste")>
    Public Property t_zvorschub_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_drehzahl_min As Single = 0
    <Category("Werkzeugliste")>
    Public Property t_drehzahl_max As Single = 1000000
    <Category("Werkzeugliste")>
    Public Property t_eintauchwinkel_min As Single = 1
    <Category("Werkzeugliste")>
    Public Property t_eintauchwinkel_max As Single = 90
    <Category("Werkzeugliste")>
    Public Property t_spitzenwinkel_min As Single = 10
    <Category("Werkzeugliste")>
    Public Property t_spitzenwinkel_max As Single = 180
    <Category("Werkzeugliste")>
    Public Property t_räumzustellung_min As Single = 5
    <Category("Werkzeugliste")>
    Public Property t_räumzustellung_max As Single = 95

    ''' <summary>
    ''' Both contour-detection values are Single tolerances, with defaults of 0.5 and 0.001.
    ''' </summary>
    <Category("Konturerkennung")>
    Public Property lückentoleranz As Single = 0.5
    <Category("Konturerkennung")>
    Public Property vorzugstoleranz As Single = 0.001

End Class

''' <summary>
''' Maps Boolean to "ja"/"nein" for display and maps text back to Boolean.
''' </summary>
Public Class ja_nein_konverter
    Inherits System.ComponentModel.TypeConverter

    ''' <summary>
    ''' Returning True lets the editor show the list from GetStandardValues as a drop-down.
    ''' </summary>
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The list is always exactly "ja" followed by "nein".
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim ja_nein() As String = New String() {"ja", "nein"}
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(New System.Collections.ArrayList(ja_nein))
    End Function

    ''' <summary>
    ''' Claims it can convert from any source type, so ConvertFrom is reached for every input.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal _
        culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' Anything that does not equal "ja" gives False, so unknown text never raises an error
        ' here.
        If value = "ja" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' Only Booleans are translated; any other value is returned unchanged, whatever
        ' destinationType asks for.
        If TypeOf value Is Boolean Then
            If value = True Then
                Return "ja"
            Else
                Return "nein"
            End If
        End If

        Return value
    End Function
End Class
