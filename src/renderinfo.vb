Public Module renderinfo
    ''' <summary>
    ''' The field order must match read_renderinfo exactly, because the values are stored in
    ''' sequence.
    ''' </summary>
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
            ' Starts from an empty string so text is not Nothing when it is passed to the read
            ' call.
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
    End Structure
End Module
