''' <summary>
''' Stores a 3D point as mutable x, y and z, indexable by axis and convertible to and from
''' punktstruktur.
''' </summary>
Public Class split_punkt
    Public x As Double = 0
    Public y As Double = 0
    Public z As Double = 0
    Sub New()
    End Sub
    Sub New(x As Double, y As Double, z As Double)
        Me.x = x
        Me.y = y
        Me.z = z
    End Sub

    ''' <summary>
    ''' An axis other than X, Y or Z reads as 0 and writes to it are ignored.
    ''' </summary>
    Default Property dp(achse As axis) As Double
        Get
            Select Case achse
                Case axis.X
                    Return x
                Case axis.Y
                    Return y
                Case axis.Z
                    Return z
            End Select
        End Get
        Set(value As Double)
            Select Case achse
                Case axis.X
                    x = value
                Case axis.Y
                    y = value
                Case axis.Z
                    z = value
            End Select
        End Set
    End Property
    '.......................................................
    Public Property p As punktstruktur
        Get
            Return punkt_create(x, y, z)
        End Get
        Set(value As punktstruktur)
            x = value.x
            y = value.y
            z = value.z
        End Set
    End Property

    Function steps_2_mm() As punktstruktur
        ' Treats the stored coordinates as controller steps and converts each one through
        ' controller.steps2mm for its own axis.
        Return punkt_create(controller.steps2mm(x, axis.X), controller.steps2mm(y, axis.Y), controller.steps2mm(z, axis.Z))
    End Function
    '.......................................................
    Function copy() As split_punkt
        ' Returns an independent instance, so changing the copy leaves the original alone.
        Return New split_punkt(x, y, z)
    End Function
End Class
