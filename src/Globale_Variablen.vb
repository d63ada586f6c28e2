Namespace Globale_Variablen
    ''' <summary>
    ''' The newer code reaches some globals as Globale_Variablen.X: these are the same instances
    ''' that modul_mainwindow and m_modus hold (a namespace, so the bare names stay unambiguous).
    ''' </summary>
    Public Module globale_variablen_zugriff
        Public ReadOnly Property pp As c_postprozessor
            Get
                Return modul_mainwindow.pp
            End Get
        End Property

        Public ReadOnly Property Controller As class_controller
            Get
                Return modul_mainwindow.controller
            End Get
        End Property

        Public Property modus As progmode
            Get
                Return m_modus.modus
            End Get
            Set(value As progmode)
                m_modus.modus = value
            End Set
        End Property
    End Module
End Namespace
