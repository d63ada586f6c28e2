''' <summary>
''' Render information (line colour, fill colour, line width and text) is saved and loaded by
''' passing each field, in a fixed order, to the io method of a writefile or readfile object.
''' Reading must follow the same order as writing. The read path sets text to "" before reading it.
''' opensave on the structure picks the direction: it writes itself when w is set, and otherwise
''' reads a copy from r and takes over its fields.
''' </summary>
Public Module renderinfo
    Public Sub write_renderinfo(f As writefile, ByVal renderinfo As s_renderinfo)
        With renderinfo
            f.io(.linienfarbe)
            f.io(.füllfarbe)
            f.io(.linienbreite)
            f.io(.text)
        End With
    End Sub

    Public Function read_renderinfo(f As readfile) As s_renderinfo
        Dim renderinfo As s_renderinfo

        With renderinfo
            f.io(.linienfarbe)
            f.io(.füllfarbe)
            f.io(.linienbreite)
            .text = ""
            f.io(.text)
        End With

        Return renderinfo
    End Function

    Structure s_renderinfo
        Dim linienfarbe As Integer
        Dim füllfarbe As Integer
        Dim linienbreite As Single
        Dim text As String

        ''' <summary>
        ''' Schreibt nach w, wenn w gesetzt ist, sonst liest es aus r; Reihenfolge wie
        ''' write_renderinfo/read_renderinfo.
        ''' </summary>
        Sub opensave(ByVal r As readfile, ByVal w As writefile)
            If w IsNot Nothing Then
                write_renderinfo(w, Me)
            Else
                Dim gelesen As s_renderinfo = read_renderinfo(r)
                linienfarbe = gelesen.linienfarbe
                füllfarbe = gelesen.füllfarbe
                linienbreite = gelesen.linienbreite
                text = gelesen.text
            End If
        End Sub
    End Structure
End Module
