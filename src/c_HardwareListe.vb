''' <summary>
''' Loads the board list from resource strings and maps a typed board name onto one entry. The
''' constructor builds each c_Hardwareinfo from a resource key, in a fixed order. Setting Hardware
''' searches that list by every name of each entry, keeps the match in Selected and rewrites the
''' text to the entry's display name. Get_Item finds an entry by firmware instead.
''' </summary>
Public Class c_Hardwareliste
    Private _Hardware As String = ""
    Public Items As New List(Of c_Hardwareinfo)
    Public Selected As New c_Hardwareinfo

    Sub New()
        Dim hlist = {"HW_C1", "HW_Klemmen_Nano", "HW_LPT_Nano", "HW_C2", "HW_Mega", "HW_Nano", "HW_UNO", "HW_C3", "HW_GRBL_Safe", "HW_GRBL_08", "HW_GRBL_09", "HW_C4", "HW_Bob_E3", "HW_GoCNC", "HW_MDLCNC1", "HW_MDLCNC2", "HW_XPro"}
        For Each hw In hlist
            Items.Add(New c_Hardwareinfo(Get_Res_Str(hw)))
        Next
    End Sub

    Function Get_Item(ByVal FW As e_FW) As c_Hardwareinfo
        For Each HF In Items
            If HF.Firmware = FW Then Return HF
        Next
        ' Returns Nothing when no entry has this firmware; otherwise the first match in list order
        ' is returned.
        Return Nothing
    End Function

    Property Hardware As String
        Get
            Return _Hardware
        End Get
        Set(value As String)
            ' An empty value is ignored, so the text and Selected both keep their previous values.
            If value = "" Then Exit Property
            _Hardware = value
            ' Selected starts empty each time, so a name that matches nothing leaves Selected with
            ' firmware none while _Hardware keeps the text as given.
            Selected = New c_Hardwareinfo
            For Each H In Items
                For Each c In {H.Name_DE, H.Name_EN, H.Altname1, H.Altname2}
                    ' Both sides pass through str_clean, and the first match wins, going through
                    ' entries in list order and then the German, English and two other names.
                    If str_clean(c) = str_clean(_Hardware) Then
                        Selected = H
                        ' The stored text becomes the matched entry's German or English name,
                        ' chosen by computer_deutsch().
                        _Hardware = iftrue(computer_deutsch(), H.Name_DE, H.Name_EN)
                        Exit Property
                    End If
                Next
            Next
        End Set
    End Property

End Class

''' <summary>
''' One board of the hardware list. The resource text holds its fields separated by ";": German
''' name, English name, two other names, and the firmware (an e_fw name); missing fields stay empty
''' and the firmware none.
''' </summary>
Public Class c_Hardwareinfo
    Public Firmware As e_fw = e_fw.none
    Public Name_DE As String = ""
    Public Name_EN As String = ""
    Public Altname1 As String = ""
    Public Altname2 As String = ""

    Sub New()
    End Sub

    Sub New(ByVal resource As String)
        Dim felder() As String = (resource & "").Split(";"c)
        If felder.Length > 0 Then Name_DE = felder(0).Trim
        If felder.Length > 1 Then Name_EN = felder(1).Trim
        If felder.Length > 2 Then Altname1 = felder(2).Trim
        If felder.Length > 3 Then Altname2 = felder(3).Trim
        If felder.Length > 4 AndAlso [Enum].IsDefined(GetType(e_fw), felder(4).Trim) Then Firmware = [Enum].Parse(GetType(e_fw), felder(4).Trim)
    End Sub
End Class
