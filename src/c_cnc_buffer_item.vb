''' <summary>
''' Holds one motion segment queued for the controller. The constructor keeps delta, line number,
''' accel/decel flag, length and feed f as given. It derives the direction byte from delta, one add
''' value per axis X through Z from that axis's delta and the length, and the PWM byte from rpm, all
''' through controller helpers.
''' </summary>
Public Class c_cnc_buffer_item
    Public dir As Byte
    Public accel_decel As Byte
    Public length As Integer
    Public add(2) As Byte
    Public delta As c_splitpunkt
    Public zeilennummer As Integer = -1
    Public pwm As Byte
    Public f As Double
    'Pro Konstruktor wird ein Startwert f übergeben
    Sub New(ByVal delta As c_splitpunkt, ByVal zeilennummer As Integer, ByVal accel_decel As Byte, ByVal length As Integer, ByVal rpm As Double, ByVal f As Double)
        Me.delta = delta
        Me.zeilennummer = zeilennummer
        dir = controller.dirbyte(delta)
        Me.accel_decel = accel_decel
        Me.length = length
        For axes As axis = axis.X To axis.Z
            add(axes) = controller.addierwert(Me.delta(axes), length)
        Next
        pwm = controller.rpm2pwm(rpm)
        Me.f = f
    End Sub
End Class
