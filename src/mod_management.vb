''' <summary>
''' Computer id, developer switch and the shareware reminders.
''' </summary>
Module mod_management

    ''' <summary>
    ''' A fixed id of this computer. Windows reads the drive serial; here the machine id of the
    ''' system serves, or the computer name where there is none.
    ''' </summary>
    Public Function GetDriveSerialNumber() As String
        For Each datei As String In New String() {"/etc/machine-id", "/var/lib/dbus/machine-id"}
            Try
                If System.IO.File.Exists(datei) Then
                    Dim s As String = System.IO.File.ReadAllText(datei).Trim
                    If s <> "" Then Return s
                End If
            Catch ex As Exception
            End Try
        Next
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' Developer switch (admin menu, no reminders). Always False for users.
    ''' </summary>
    Public Function myself() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' New install id for SID.
    ''' </summary>
    Public Function make_guid() As String
        Return Guid.NewGuid.ToString
    End Function

    ''' <summary>
    ''' Shareware reminder: while unregistered, dialog_hinweis is shown modal and its OK button counts
    ''' down from 5 (t_nag) before it can be closed. The number of programs created is shown as
    ''' parameter.
    ''' </summary>
    Public Sub nagscreen(ByVal anzahl As Double)
        If Not geometrie.sw Then Exit Sub
        If dialog_hinweis.Visible Then Exit Sub
        dialog_hinweis.nagcounter = 5
        dialog_hinweis.anzeigen("msg_nagscreen", True, strlist(CStr(anzahl), Nothing, Nothing))
    End Sub

    ''' <summary>
    ''' Periodic licence check of the menu commands (mainwindow.menues): unregistered, the reminder
    ''' is shown.
    ''' </summary>
    Public Sub ic()
        nagscreen(progs_created)
    End Sub

End Module
