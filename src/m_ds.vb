''' <summary>
''' Helpers of the licence code (c_geometry): the hidden strings, the computer's serial and the
''' key of the encrypted data files.
''' </summary>
Module m_ds

    ''' <summary>
    ''' Hidden strings of the code. Nothing is decoded here: the text comes back as it was given, so
    ''' the emptied hidden strings stay empty and a plain value (such as the host setting) passes
    ''' through unchanged.
    ''' </summary>
    Public Function ds(ByVal s As String) As String
        Return s
    End Function

    ''' <summary>
    ''' Serial of this computer, the base of the licence id (c_geometry.c_i).
    ''' </summary>
    Public Function gdsn() As String
        Return mod_management.GetDriveSerialNumber()
    End Function

    ''' <summary>
    ''' Key and IV (8 bytes) of the DES-encrypted files (readfile/writefile with c = True).
    ''' open_gewindeliste shifts it on every call.
    ''' </summary>
    Public ck As Byte() = {83, 117, 201, 44, 129, 66, 240, 95}

End Module
