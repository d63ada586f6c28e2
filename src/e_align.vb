''' <summary>
''' Alignment of a my_checkbox's box, same numbers as e_checkboxalign.
''' </summary>
Public Enum e_align
    left
    right
    center
End Enum
