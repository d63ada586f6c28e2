''' <summary>
''' Converts model coordinates to bitmap grid positions: x and y are divided by Präzision, rounded
''' and offset by rand, while z and the normal stay. For example, x 1.23, Präzision 0.1 and rand 5
''' give 17. vertex_2_bitmap applies this to all three corners.
''' </summary>
Public Module stlumrechnung

    Function punkt_2_bitmap(p As punktstruktur, Präzision As Single, rand As Integer) As punktstruktur
        punkt_2_bitmap.x = round(p.x / Präzision) + rand
        punkt_2_bitmap.y = round(p.y / Präzision) + rand
        punkt_2_bitmap.z = p.z
    End Function

    Function vertex_2_bitmap(v As STLModul.Vertex, Präzision As Single, rand As Integer) As STLModul.Vertex
        vertex_2_bitmap = New STLModul.Vertex
        With vertex_2_bitmap
            .p1 = punkt_2_bitmap(v.p1, Präzision, rand)
            .p2 = punkt_2_bitmap(v.p2, Präzision, rand)
            .p3 = punkt_2_bitmap(v.p3, Präzision, rand)
            .n = v.n
        End With
    End Function

End Module
