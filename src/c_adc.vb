''' <summary>
''' The controller's analog inputs: per input the reference voltage, unit, number format, the
''' two-point calibration (voltage V1 shows value W1, V2 shows W2) and the visible range, as
''' dlg_adckonfigurator edits them and my_adc shows them.
''' </summary>
Public Class c_adc_einstellungen
    Public Const anzahl As Integer = 5
    Public Name() As String = {"A0", "A1", "A2", "A3", "A4"}
    Public Vref() As Double = {5, 5, 5, 5, 5}
    Public Visible(anzahl - 1) As Boolean
    Public Unit() As String = {"V", "V", "V", "V", "V"}
    Public Format() As String = {"0.00", "0.00", "0.00", "0.00", "0.00"}
    Public V1(anzahl - 1) As Double
    Public W1(anzahl - 1) As Double
    Public V2() As Double = {5, 5, 5, 5, 5}
    Public W2() As Double = {5, 5, 5, 5, 5}
    Public Visible_Range_Min(anzahl - 1) As Double
    Public Visible_Range_Max() As Double = {5, 5, 5, 5, 5}
End Class

''' <summary>
''' The last raw readings of the analog inputs, as fractions of 65536 of Vref.
''' </summary>
Public Class c_adc_zustand
    Public ADC(c_adc_einstellungen.anzahl - 1) As Integer
End Class
