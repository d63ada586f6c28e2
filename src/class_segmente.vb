''' <summary>
''' Keeps a list of contour segments, each a point contour paired with an arc/line contour at the
''' same index. Points go into the open segment at index count until add_segment closes it, so both
''' arrays hold count closed entries plus one open slot. write stores only the closed entries.
''' </summary>
Public Class class_segmente

    Public konturen(0) As class_konturen
    Public bogenkonturen(0) As class_bogenkontur

    Public count As Integer

    Public Sub New()
        count = 0
        konturen(0) = New class_konturen
        bogenkonturen(0) = New class_bogenkontur
    End Sub


    ''' <summary>
    ''' Slots 0..count-1 are read. The extra slot holds a new empty open segment.
    ''' </summary>
    Public Sub read(sr As readfile, maxsize As Integer)
        count = sr.readint32
        ReDim konturen(count)
        ReDim bogenkonturen(count)
        For i = 0 To count - 1
            konturen(i) = New class_konturen
            konturen(i).read(sr)
            bogenkonturen(i) = New class_bogenkontur
            bogenkonturen(i).read(sr)
        Next
        konturen(count) = New class_konturen
        bogenkonturen(count) = New class_bogenkontur
    End Sub

    Public Sub write(bw As writefile)
        bw.io(count)
        For i = 0 To count - 1
            konturen(i).write(bw)
            bogenkonturen(i).write(bw)
        Next
    End Sub

    Public Sub add(punkt As punktstruktur, segment As Integer)
        konturen(segment).add(punkt, True)
    End Sub

    Public Sub add(punkt As punktstruktur)
        konturen(count).add(punkt, True)
    End Sub


    Public Sub add_segment()
        ' An empty open segment is not closed, so repeated calls never create empty entries.
        If konturen(count).count = 0 Then Return
        count += 1
        ' Both arrays grow together to keep their indexes aligned, to upper bound count+100.
        If UBound(konturen) < count Then
            ReDim Preserve konturen(count + 100)
            ReDim Preserve bogenkonturen(count + 100)
        End If
        konturen(count) = New class_konturen
        bogenkonturen(count) = New class_bogenkontur
    End Sub


End Class
