''' <summary>
''' Liest oder schreibt alle öffentlichen Felder eines Objekts in der Reihenfolge ihrer Deklaration:
''' liest, wenn r gesetzt ist, sonst wird nach w geschrieben. Enums gehen als Int32.
''' </summary>
Public Module io_wrapper

    ''' <summary>
    ''' Reading and writing visit the same fields in the same order, so adding, removing or
    ''' reordering a public field changes the file layout.
    ''' </summary>
    Public Sub io_class(ByVal r As readfile, ByVal w As writefile, ByVal o As Object)
        ' Only public instance fields are stored; properties and private or shared fields are left
        ' out.
        For Each fi As System.Reflection.FieldInfo In o.GetType.GetFields(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)
            Dim t As Type = fi.FieldType
            If r Is Nothing Then
                Dim v As Object = fi.GetValue(o)
                ' Enums are tested first because an enum field's type is not Integer itself.
                If t.IsEnum Then
                    w.io(CInt(v))
                ElseIf t Is GetType(String) Then
                    w.io(CStr(v))
                ElseIf t Is GetType(Double) Then
                    w.io(CDbl(v))
                ElseIf t Is GetType(Boolean) Then
                    w.io(CBool(v))
                ElseIf t Is GetType(Integer) Then
                    w.io(CInt(v))
                ElseIf t Is GetType(Byte) Then
                    ' A field of any other type is skipped on both write and read, so it takes no
                    ' file space and keeps its value.
                    w.io(CByte(v))
                End If
            Else
                If t.IsEnum Then
                    ' Enum.ToObject turns the stored Int32 back into the field's enum type, even
                    ' for a number with no named member.
                    fi.SetValue(o, [Enum].ToObject(t, r.readint32))
                ElseIf t Is GetType(String) Then
                    fi.SetValue(o, r.readstring)
                ElseIf t Is GetType(Double) Then
                    fi.SetValue(o, r.readdouble)
                ElseIf t Is GetType(Boolean) Then
                    fi.SetValue(o, r.readboolean)
                ElseIf t Is GetType(Integer) Then
                    fi.SetValue(o, r.readint32)
                ElseIf t Is GetType(Byte) Then
                    fi.SetValue(o, r.br.ReadByte)
                End If
            End If
        Next
    End Sub

End Module
