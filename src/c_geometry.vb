''' <summary>
''' Keeps the registration state: a number derived from the result of gdsn, a stored key and the
''' flag sw, which stays True until registration succeeds. The key file f_l is read at start and
''' written after a successful unlock through the one opensave routine. r checks a key either
''' offline against cpi or online through a web request. The read and write overloads taking a
''' stream add the c_i value and progs_created to project files.
''' </summary>
Public Class c_geometry
    Sub opensave(ByVal r As readfile, ByVal w As writefile)
        ' The same routine serves reading and writing: only one of r or w is passed, and io fills
        ' or writes each field in this fixed order, after which the stream that was used is
        ' closed.
        If io_version(r, w, 8000, 8000) Then
            io(r, w, i)
            io(r, w, lizenzschluessel)
            If r Is Nothing Then w.close() Else r.close()
        End If
    End Sub
    Sub read()    'Message_Noinfo
        If System.IO.File.Exists(f_l) Then
            opensave(New readfile(f_l, True), Nothing)
            ' Registration counts only when the stored number equals the value computed on this
            ' machine now; otherwise sw stays True.
            If i = cpi() Then sw = False
        End If
    End Sub
    ''' <summary>
    ''' Sum of each character code of gdsn times its position, plus 23; for "AB" that is 23 + 65·0 +
    ''' 66·1 = 89.
    ''' </summary>
    Function c_i() As Integer    'Message_Noinfo
        Dim l As Integer = 23
        Dim n As String = gdsn()
        For ix As Integer = 0 To n.Length - 1 Step 1
            l += Asc(n(ix)) * ix
        Next
        Return l
    End Function
    Function cpi() As Integer    'Message_Noinfo
        Return c_i() * 9
    End Function
    Function oi() As String     ' Message_Noinfo
        ' With cpi = 801: (801·4 + 8333)·3 − 729 = 33882, giving "020933882".
        Return "0209" + ((cpi() * 4 + 8333) * 3 - 729).ToString
    End Function
    Function doc(ByVal offlinekey As String) As Double     'Message_Noinfo
        ' After "Reg_" is stripped, the rest is read as an integer (0 if it cannot be read), then
        ' computes ((n + 288) / 5 − 3) / 18 / 9 and rounds to four decimals, so r accepts only
        ' keys whose result equals cpi exactly.
        Return Math.Round((((s2i(offlinekey.Replace("Reg_", ""), 0) + 288) / 5 - 3) / 18) / 9, 4)
    End Function
    Public sw As Boolean = True
    Public i As Integer = 0 ' Message_Noinfo
    Dim lizenzschluessel As String = ""

#Region "registrieren"
    Sub r(ByVal s As String)     'Message_Noinfo
        ' Null or shorter than four characters is rejected before any network access.
        If s Is Nothing OrElse s.Length < 4 Then hinweisbox(ds(""), Nothing, True) : Exit Sub
        If s.IndexOf(ds("")) >= 0 Then
            ' Any network failure here is swallowed, so the offline comparison below still runs
            ' without a connection.
            Try
                Dim l As New System.Net.WebClient
                If l.DownloadString(ds(host) + ds("")) = ds("") Then hinweisbox(ds(""), Nothing, True) : Exit Sub
            Catch ex As Exception
            End Try
            If doc(s) = cpi() Then freischalten(s) : Exit Sub
            hinweisbox(ds(""), Nothing, True) : Exit Sub
        End If
        Try
            Dim l As New System.Net.WebClient
            Dim c$ = ""
            For ix As Integer = 0 To s.Length - 1
                ' Expected reply: the decimal character codes of the key joined without
                ' separators, e.g. "AB" gives "6566".
                c += CStr(AscW(s.Chars(ix)))
            Next
            Dim b$ = l.DownloadString(ds(host) + ds("") + s + ds("") + CStr(9) + ds("") + gdsn)
            If b = c Then
                freischalten(s)
            ElseIf b = ds("") Then
                hinweisbox(ds(""), Nothing, True)
            ElseIf b = ds("") Then
                hinweisbox(ds(""), Nothing, True)
            ElseIf b = "" Then
                ' This branch and any exception pass the oi request code to the message box.
                hinweisbox(ds(""), strlist(oi, Nothing, Nothing), True)
            End If
        Catch ex As Exception
            hinweisbox(ds(""), strlist(oi, Nothing, Nothing), True)
        End Try
    End Sub

    Private Sub freischalten(ByVal s As String)     'Message_Noinfo
        sw = False
        ' Storing cpi in i makes the check in read succeed the next time the key file is loaded.
        i = cpi()
        lizenzschluessel = s
        ' opensave closes the writer itself once both fields are written.
        opensave(Nothing, New writefile(f_l, True))
        hinweisbox(ds(""), Nothing, True)
    End Sub

    Sub read(ByVal r As readfile)     'Message_Noinfo
        ' The local i hides the field i; only the project file value is compared here.
        Dim i As Integer
        r.io(i)
        Dim p As Integer
        r.io(p)
        ' The count is taken only from files written for the same c_i value and with project file
        ' version 9000 or newer, and it is merged through larger.
        If i = c_i() AndAlso projectfileversion >= 9000 Then
            progs_created = larger(progs_created, p, Double.MinValue, Double.MinValue)
        End If
    End Sub
    Sub write(ByVal w As writefile)
        ' Written in the order read(r) reads it back: c_i first, then progs_created.
        w.io(c_i)
        w.io(progs_created)
    End Sub
#End Region
End Class
