''' <summary>
''' Maps an encoders value to the matching .NET text encoding.
''' </summary>
Public Module text_encoders
    Public Function get_encoder(ByVal encoder As encoders) As System.Text.Encoding
        Select Case encoder
            Case encoders.ASCII : Return System.Text.Encoding.ASCII
            Case encoders.UTF7 : Return System.Text.Encoding.UTF7
            Case encoders.UTF8 : Return System.Text.Encoding.UTF8
            Case encoders.UTF32 : Return System.Text.Encoding.UTF32
            ' Any value without its own case falls back to ASCII.
            Case Else : Return System.Text.Encoding.ASCII
        End Select
    End Function
End Module
