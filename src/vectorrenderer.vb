' Holds a list of typed contours with their render info, loads it from a file, saves it back and
' draws it into a bitmap. The constructor and save share one record layout: an item count, then
' for each item its type, its render info and its contour, so both must change together.
' render_bmp stores the design size in designgrösse before it calls render.
Partial Public Class vectorrenderer

    Public Enum farben
        calleza = 0
        hellgrau = 1
        dunkelgrau = 2
        schwarz = 3
        weiss = 4
        blau = 5
        braun = 6
    End Enum


    Public Structure s_renderitem
        Dim typ As enumerationen.kt
        Dim kontur As class_konturen
        Dim renderinfo As renderinfo.s_renderinfo
    End Structure

    Public konturen As New List(Of s_renderitem)


    Sub New(ByVal f As readfile, Optional dateiname As String = "")

        ' With no reader the list stays empty and nothing is closed.
        If f Is Nothing Then Exit Sub

        ' A count of zero or less adds no items.
        For lap = 1 To f.readint32

            Dim r As s_renderitem

            r.typ = f.readint32
            r.renderinfo = renderinfo.read_renderinfo(f)

            r.kontur = New class_konturen
            r.kontur.read(f)

            konturen.Add(r)

        Next

        ' The constructor closes the reader it was given, so the caller must not use it
        ' afterwards.
        f.close()

    End Sub


    Sub save(ByVal dateiname As String)

        Dim f As New writefile(dateiname)

        f.io(konturen.Count)

        For Each kontur In konturen

            f.io(kontur.typ)
            renderinfo.write_renderinfo(f, kontur.renderinfo)
            kontur.kontur.write(f)

        Next

        f.close()

    End Sub


    Function render_bmp(ByVal width As Integer, ByVal height As Integer, ByVal aktiv As Boolean, Optional ByVal rotation As Single = 0, Optional ByVal designbreite As Single = 0, Optional ByVal designhöhe As Single = 1) As Bitmap

        ' The caller receives this bitmap and is responsible for disposing it.
        Dim bmp As New Bitmap(width, height)
        Dim gr As Graphics = Graphics.FromImage(bmp)

        gr.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        designgrösse = New SizeF(designbreite, designhöhe)

        render(gr, height, 1, aktiv, rotation, False)

        gr.Dispose()

        render_bmp = bmp
        Exit Function

    End Function


End Class
