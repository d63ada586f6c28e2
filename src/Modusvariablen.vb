Public Module Modusvariablen
    Public modus_gravur As e_gravurmodus = e_gravurmodus.none
    Public modus_text As e_textmodus = e_textmodus.none
    Public modus_objekte As e_objektmodus = e_objektmodus.none
    Public modus_align As e_alignmodus = e_alignmodus.none
    Public andockposition As punktstruktur
End Module
