''' <summary>
''' Tracks whether the program runs as shareware by storing a machine-derived id and a registration
''' key in the license file. registrieren accepts either an offline key containing "Reg_", checked
''' locally against a number derived from the drive serial, or another key, checked by a web
''' request. On success, registrierung_erfolgreich sets the state and writes the file through
''' opensave. read() reloads that file and clears shareware only for a matching id with a non-empty
''' key. The stream-based read/write pair carry progs_created tagged with computer_id.
''' </summary>
Public Class c_lizenz
    Public shareware As Boolean = True
    Public id As Integer = 0
    Private key As String = ""


    Sub opensave(r As readfile, w As writefile)
        ' One routine serves both directions, with exactly one of r and w set; a failed version
        ' check leaves id and key unchanged.
        If Not io_version(r, w, 8000, False) Then Exit Sub

        io(r, w, id)
        io(r, w, key)

        If r Is Nothing Then
            w.close()
        Else
            r.close()
        End If
    End Sub

    Sub read()
        If Not System.IO.File.Exists(f_lizenz) Then Exit Sub

        opensave(New readfile(f_lizenz), Nothing)

        ' An empty stored key forces shareware again even when the id matched.
        If id = computer_product_version_id() Then shareware = False
        If key = "" Then
            shareware = True
            id = 0
        End If
    End Sub



    Function computer_id() As Integer
        computer_id = 0
        Dim s As String = GetDriveSerialNumber()
        ' Weighted sum of character codes by position, so the first character has weight zero:
        ' "AB" gives 65*0 + 66*1 = 66.
        For i As Integer = 0 To s.Length - 1
            computer_id += Asc(s.Chars(i)) * i
        Next
    End Function
    Function computer_product_version_id() As Integer
        computer_product_version_id = computer_id() * 8 - 34 + 133
    End Function

    Function offline_id() As String
        ' The "02" and "08" prefix matches the product and version sent to the server.
        offline_id = Format(2, "00") & Format(8, "00") & ((computer_product_version_id() * 3 + 7) * 5 - 1330).ToString
    End Function

    Function decode_offlinekey(offlinekey As String) As Integer
        decode_offlinekey = (((str2int(offlinekey.Replace("Reg_", ""), 0) + 13) / 7 - 24) / 8 / 8)
    End Function


    Sub registrieren(key As String)
        If key Is Nothing OrElse key.Length < 2 Then hinweisbox("msg_license_unknown", Nothing, True) : Exit Sub
        ' Typing "id" in any case shows the offline id instead of registering.
        If key.ToLower = "id" Then hinweisbox("msg_license_id", strlist(offline_id, Nothing, Nothing), True) : Exit Sub


        ' "Reg_" anywhere in the key selects the local check.
        If key.IndexOf("Reg_") >= 0 Then
            If decode_offlinekey(key) = computer_product_version_id() Then
                registrierung_erfolgreich(key)
            Else
                hinweisbox("msg_license_unknown", Nothing, True)
            End If
        Else
            Try
                Dim client = New Net.WebClient
                Dim response As String = client.DownloadString(host & "regserver.php?id=" & key & "&product=" & 2 & "&version=" & 8 & "&computer=" & GetDriveSerialNumber())

                If response = "ok" Then
                    registrierung_erfolgreich(key)
                ElseIf response = "unknown" Then
                    hinweisbox("msg_license_unknown", Nothing, True)
                ElseIf response = "old version" Then
                    hinweisbox("msg_license_old", Nothing, True)
                Else
                    ' Unexpected responses and failed requests both show the offline id.
                    hinweisbox("msg_license_offline", strlist(offline_id, Nothing, Nothing), True)
                End If
            Catch ex As Exception
                hinweisbox("msg_license_offline", strlist(offline_id, Nothing, Nothing), True)
            End Try
        End If
    End Sub

    Private Sub registrierung_erfolgreich(key As String)
        shareware = False
        id = computer_product_version_id()
        Me.key = key

        opensave(Nothing, New writefile(f_lizenz))
        hinweisbox("msg_license_ok", Nothing, True)
    End Sub


    Sub read(r As readfile)
        Dim compid As Integer : r.io(compid)
        Dim prevcreated As Integer : r.io(prevcreated)
        ' The counter is merged, keeping the larger value, only when it was written on this
        ' computer.
        If compid = computer_id() Then progs_created = larger(progs_created, prevcreated, Double.MinValue, Double.MinValue)
    End Sub

    Sub write(w As writefile)
        w.io(computer_id())
        w.io(progs_created)
    End Sub
End Class
