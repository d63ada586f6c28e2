''' <summary>
''' Freie Lese-/Schreibhelfer für readfile/writefile: liest, wenn r gesetzt ist, sonst wird nach w
''' geschrieben. Dazu Dateiprüfung, Versionskopf und Zugriff auf die eingebetteten Ressourcen.
''' </summary>
Public Module m_io

    'zuletzt geöffnete Datei (readfile setzt und löscht sie), für Meldungen
    Public last_file As String = ""

#Region "io(r, w, wert)"
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As String)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As Boolean)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As Double)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As Integer)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As Byte)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub
    Public Sub io(ByVal r As readfile, ByVal w As writefile, ByRef value As punktstruktur)
        If r Is Nothing Then w.io(value) Else r.io(value)
    End Sub

    'Einheiten als ein Byte
    Public Sub io_byte(ByVal r As readfile, ByVal w As writefile, ByRef value As einheit)
        If r Is Nothing Then w.io(CByte(value)) Else r.io(value)
    End Sub

    'Kodierung als Int32
    Public Sub io_int32(ByVal r As readfile, ByVal w As writefile, ByRef value As encoders)
        If r Is Nothing Then
            w.io(CInt(value))
        Else
            value = r.readint32
        End If
    End Sub
#End Region

#Region "Versionen"
    ''' <summary>
    ''' Schreiben: v wird als Int32 geschrieben, Ergebnis True. Lesen: die Int32-Version wird gelesen
    ''' und muss zwischen min und v liegen.
    ''' </summary>
    Public Function io_version(ByVal r As readfile, ByVal w As writefile, ByVal v As Integer, ByVal min As Integer) As Boolean
        If r Is Nothing Then
            w.io(v)
            Return True
        End If
        Dim version As Integer = r.readint32
        Return version >= min AndAlso version <= v
    End Function

    ''' <summary>
    ''' Liest die Int32-Version und vergleicht sie mit v. Bei Abweichung und msg kommt eine Meldung.
    ''' </summary>
    Public Function versioncheck(ByVal f As readfile, ByVal v As Integer, Optional ByVal msg As Boolean = True) As Boolean
        Dim version As Integer = f.readint32
        If version = v Then Return True
        If msg Then hinweisbox("msg_file_error", strlist(last_file, "", ""), True)
        Return False
    End Function
#End Region

#Region "Dateien"
    Public Function File_Exists(ByVal dateiname As String) As Boolean
        If dateiname Is Nothing OrElse dateiname = "" Then Return False
        Return System.IO.File.Exists(dateiname)
    End Function
#End Region

#Region "Ressourcen"
    ''' <summary>
    ''' Byte()-Ressource nach Name, Nothing wenn es sie nicht gibt.
    ''' </summary>
    Public Function get_resource(ByVal name As String) As Byte()
        Return TryCast(My.Resources.ResourceManager.GetObject(name), Byte())
    End Function
    Public Function Get_Res_Str(ByVal name As String) As String
        Return My.Resources.ResourceManager.GetString(name)
    End Function
#End Region

End Module
