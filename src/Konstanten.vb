' Holds program-wide constants, tolerances, sentinel values, hex editor sizes, a fixed en-US
' culture for number formatting, and two shared StringFormat objects that init_konstanten must set
' up before text is drawn with them.
Imports System.Globalization.CultureInfo
Imports System.Drawing.StringFormat


Public Module konstanten

#Region "Numberstyles"
    Public Const numberstyle As Globalization.NumberStyles = Globalization.NumberStyles.Float
    ''' <summary>
    ''' False turns off the user's regional overrides, so numbers always use the plain en-US
    ''' separators.
    ''' </summary>
    Public EN_US As New Globalization.CultureInfo("en-US", False)
#End Region

    Public Const c_auto As Double = 999999999
    Public Const c_toleranz_mehrdeutig As Double = 8
    Public Const c_toleranz_halbautomatik As Double = 0.02
    Public Const c_toleranz_automatik As Double = 0.1

    Public Const c_unbewegt As Double = -999999999
    Public Const c_tab As Single = -1000000000
    Public Const c_fractionmarker = 0.0000000001

#Region "Werte für den Hexeditor"
    Public Const h_headers As Integer = 20
    Public Const h_rows As Integer = 20
#End Region

#Region "Arbeitsbetrag im Frontmodus"
    Public Bremshöhe As Double = 0.5
#End Region

    Public Sub init_konstanten()
        ' Until this runs, both formats keep the default near alignment, so text drawn with them
        ' is neither right-aligned nor centered.
        rechtsbündig.Alignment = Drawing.StringAlignment.Far
        zentriert.Alignment = Drawing.StringAlignment.Center
    End Sub

    Public c_Flash_Block_Size As Integer = 128

    Public max_tools_visible As Integer = 10
    Public rechtsbündig As New Drawing.StringFormat
    Public zentriert As New Drawing.StringFormat

End Module
