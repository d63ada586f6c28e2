Imports System.IO
Imports System.Security.Cryptography
Imports System.Net
Imports Calleza.mod_management
''' <summary>
''' Keeps the licence state by comparing a number derived from the drive serial with an id stored in
''' lizenz.dat or set by a successful registration, and clears shareware when they match.
''' registrieren checks keys containing "Reg_" arithmetically on this machine and sends all other
''' keys to a licence server by web request. A success stores the id and key and writes the file. A
''' second read/write pair stores runcount with computer_id in a file supplied by the caller.
''' </summary>
Public Class class_lizenz

    Public shareware As Boolean = True
    Public id As Integer = 0
    Public key As String = ""


#Region "Shareware allgemein"

    Sub read()
        ' A missing or unreadable file, or a failed check of the header value 1000 that write puts
        ' first, leaves shareware True.
        If Not File.Exists(dir_daten & "\lizenz.dat") Then Exit Sub
        Dim f As New readfile(dir_daten & "\lizenz.dat")
        If f.invalid Then Exit Sub
        If versioncheck(f, 1000, False) Then
            f.io(id)
            f.io(key)
            ' The stored id must equal the one computed now, so a file written on a machine with a
            ' different drive serial leaves shareware set.
            If id = computer_product_version_id() Then
                shareware = False
            End If
        End If
        f.close()
    End Sub

    Sub write()
        Dim f As New writefile(dir_daten & "\lizenz.dat")
        f.io(1000)
        f.io(id)
        f.io(key)
        f.close()
    End Sub

#End Region



    Function computer_id() As Integer
        ' Each character code is weighted by its index, so the first character counts zero times:
        ' "AB" gives 65 * 0 + 66 * 1 = 66.
        Dim i As Integer = 0
        Dim text As String = mod_management.GetDriveSerialNumber()
        Dim l As Integer
        For l = 0 To text.Length - 1
            i += Asc(text.Chars(l)) * l
        Next
        computer_id = i
    End Function

    Function computer_product_version_id() As Integer
        ' Example: computer_id 66 gives 66 * 7 - 34 + 133 = 561.
        computer_product_version_id = computer_id() * 7 - 34 + 133
    End Function


    Function offline_id() As String
        ' Two fixed two-digit fields followed by the derived number: for 561, (1683 + 7) * 5 -
        ' 1330 = 7120, giving "02077120".
        offline_id = Format(2, "00") & Format(7, "00") & ((computer_product_version_id() * 3 + 7) * 5 - 1330).ToString()
    End Function


    Function decode_offlinekey(offlinekey As String) As Integer
        Try
            ' Val reads the leading digits left after "Reg_" is removed; only the Case 2 formula
            ' is ever evaluated, and any exception leaves the result at 0.
            Dim i As Integer = Val(offlinekey.Replace("Reg_", ""))
            Select Case 2
                Case 1
                    decode_offlinekey = ((i + 27) / 13 - 14) / 3 / 7
                Case 2
                    decode_offlinekey = ((i + 13) / 7 - 24) / 8 / 7
                Case 3
                    decode_offlinekey = ((i + 15) / 8 - 56) / 3 / 7
            End Select
        Catch ex As Exception

        End Try
    End Function


    Sub registrieren(key As String)
        If key = "" Then
            hinweisbox("hw_lizenz_unbekannt", Nothing)
            Exit Sub
        End If

        ' "Reg_" anywhere in the key selects the offline check, with no server request.
        If key.IndexOf("Reg_") >= 0 Then
            If decode_offlinekey(key) = computer_product_version_id() Then
                registrierung_erfolgreich(key)
            Else
                hinweisbox("hw_lizenz_unbekannt", Nothing)
            End If
        Else
            Dim txt As String = ""
            Try
                Dim x As New WebClient
                ' Any exception leaves txt empty, which falls through to the offline message.
                txt = x.DownloadString("http://www.licenseserver.example/regserver.php?id=" & key & "&product=" & 2 & "&version=" & 7 & "&computer=" & GetDriveSerialNumber())
            Catch ex As Exception

            End Try


            Select Case txt
                Case "ok"
                    registrierung_erfolgreich(key)
                Case "unknown"
                    hinweisbox("hw_lizenz_unbekannt", Nothing)
                Case "invalid"
                    hinweisbox("hw_lizenz_ungültig", Nothing)
                Case "old version"
                    hinweisbox("hw_lizenz_alt", Nothing)
                ' An empty or unrecognised reply shows the offline id, which the offline route
                ' uses.
                Case Else
                    hinweisbox("hw_lizenz_offline", strlist(offline_id(), "", ""))
            End Select
        End If
    End Sub


    Private Sub registrierung_erfolgreich(key As String)
        shareware = False
        ' The id is computed on this machine, so read accepts the file here on later starts.
        id = computer_product_version_id()
        Me.key = key
        write()
        hinweisbox("hw_lizenz_ok", Nothing)
    End Sub

    Function keyhash(key As String) As String
        keyhash = ""
        Dim md5 As New MD5CryptoServiceProvider
        ' MD5 of the upper-cased key plus a fixed suffix; Hex writes bytes below 16 with one
        ' digit, so the length of the result varies.
        Dim s As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(key.ToUpper() & "SALT_PLACEHOLDER"))

        For Each b As Byte In s
            keyhash += Hex(b)
        Next

    End Function


    Sub read(f As readfile)
        Dim id, cnt As Integer
        ' Both values are read before the shareware test so the caller's file position is the same
        ' either way.
        f.io(id)
        f.io(cnt)

        If Not shareware Then Exit Sub

        If id = computer_id() Then
            ' On this computer runcount can only grow to the larger of the stored and current
            ' counts; a count stored for another id is ignored.
            runcount = larger(runcount, cnt)
        End If
    End Sub

    Sub write(f As writefile)
        ' Writes values in the order read(f) reads them.
        f.io(computer_id()) 'die ID
        f.io(runcount)
    End Sub

End Class
