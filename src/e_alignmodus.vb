''' <summary>
''' Bezugspunkt beim Ausrichten: l/m/r (links, Mitte, rechts) mit o/m/u (oben, Mitte, unten); die
''' Namen sind die Tags der Buttons btn_align_* ([Enum].Parse).
''' </summary>
Public Enum e_alignmodus
    none
    lo
    mo
    ro
    lm
    mm
    rm
    lu
    mu
    ru
End Enum
