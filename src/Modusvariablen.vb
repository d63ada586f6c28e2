Public Module Modusvariablen
    Public modus_gravur As e_gravurmodus = e_gravurmodus.none
    ''' <summary>
    ''' The engraving side under its older name: e_gravurmodus and otyp number alike
    ''' (direct = ohne, left = links, right = rechts).
    ''' </summary>
    Public ReadOnly Property gravurmodus As enumerationen.otyp
        Get
            Return CType(modus_gravur, enumerationen.otyp)
        End Get
    End Property
    Public modus_text As e_textmodus = e_textmodus.none
    Public modus_objekte As e_objektmodus = e_objektmodus.none
    Public modus_align As e_alignmodus = e_alignmodus.none
    Public andockposition As punktstruktur
End Module
