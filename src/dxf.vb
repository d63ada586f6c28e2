''' <summary>
''' Hold DXF block definitions and their inserts; an insert refers to its block by number.
''' </summary>
Public Structure s_block
    Dim name As String
    Dim basepoint As stuct_punkt.s_punkt
End Structure
Public Structure s_insert
    Dim block As Int32 ' Blocknummer
    Dim shift As stuct_punkt.s_punkt
    Dim scale As stuct_punkt.s_punkt
    Dim rotation As Double
End Structure
