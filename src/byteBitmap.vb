Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Public Class bytebitmap

	Public bmp()() As Byte
	Public lx As Integer '		Bild allgemein
	Public ly As Integer
	Public bereich As minmax ' in Bild eingefügter Bereich (um Rand "rand" versetzt)
	Public rand As Integer ' wie viele Linien an den Rand gefügt werden
	Public auflösung As Double  'mm_pro_pixel

	Public Function räumbahnen(ByVal zustellung As Double) As List(Of linienstruktur)
		Dim result As New List(Of linienstruktur)
		zustellung = Math.Max(zustellung / auflösung, 1)
		Dim vonX As Integer = -1
		Dim indiziert As Integer = 0
		' The first pass row is shifted by bereich.min.y in pixels modulo the step, so pass rows
		' depend on the area's real position as well as on the step.
		For y As Integer = zustellung - (bereich.min.y / auflösung) Mod zustellung To ly - 1 Step zustellung

			For x As Integer = 0 To lx - 1
				If vonX = -1 AndAlso bmp(x)(y) = 255 Then vonX = x
				If vonX <> -1 AndAlso bmp(x)(y) = 0 Then
					Dim entfehler As Boolean = True
					' A run ends at a 0 pixel only if none of the next 5 pixels is 255, so gaps of
					' up to 5 pixels are merged into one pass.
					For keyer As Integer = 1 To 5
						If x + keyer < lx - 1 AndAlso bmp(x + keyer)(y) = 255 Then entfehler = False
					Next
					If entfehler Then
						Dim ll As linienstruktur = bitmapkoordinaten_2_kontur(linie_create(vonX, y, x, y))
						ll.int_tag = indiziert
						result.Add(ll)
						vonX = -1
					End If
				End If
			Next
			' Counts every stepped row, including rows with no pass, so int_tag is the row number
			' of each pass.
			indiziert += 1
		Next

		Return result
	End Function

	Public Sub draw_carve(ByVal kontur As c_kontur, ByVal r_minus As Double)
		Dim konturpixel = kontur_2_bitmapkoordinaten(kontur).interpolationskontur(1, 0, False)
		' r_minus comes in mm and is converted to pixels before it shrinks each radius.
		r_minus /= auflösung
		fillkreis(konturpixel.first.x, konturpixel.first.y, konturpixel.first.r - r_minus, 255)
		fillkreis(konturpixel.last.x, konturpixel.last.y, konturpixel.last.r - r_minus, 255)
		For i As Integer = 0 To konturpixel.count - 1
			drawkreis(konturpixel.p(i), konturpixel.p(i).r - r_minus, 255)
		Next
	End Sub

	Public Function getpixel(ByVal p As punktstruktur) As Byte
		limit_me(p.x, 0, lx - 1)
		limit_me(p.y, 0, ly - 1)
		Return bmp(p.x)(p.y)
	End Function

	Public Sub paint_rand(ByVal punkte As List(Of punktstruktur), ByVal r As Double)
		Dim rbit As Integer = r / auflösung
		For Each p As punktstruktur In punkte
			' Small radii are cleared pixel by pixel; from 10 pixels up, whole column slices are
			' cleared.
			If rbit < 10 Then
				clear_kreis_A(p.x, p.y, rbit)
			Else
				clear_kreis_B(p.x, p.y, rbit)
			End If
		Next
	End Sub


	Public Sub drawkreis(ByVal p As punktstruktur, ByVal r As Integer, ByVal wert As Byte)

		Dim X As Integer = p.x
		Dim Y As Integer = p.y

		' Nur zeichnen wenn der gesamte Kreis im Bild liegt.
		If r < 2 OrElse X - r < 0 OrElse Y - r < 0 OrElse X + r > lx - 1 OrElse Y + r > ly - 1 Then Exit Sub

		' The half-width table is rebuilt only when the radius changes.
		If geometrietabellen.last_sinacos <> r Then create_sinacos(r)

		Dim Letzter As Integer = 0
		Dim xplus As Integer
		Dim Aktuell As Integer

		For i = r To 0 Step -1

			Aktuell = geometrietabellen.sinacos(i)

			' Each row fills from the previous row's half-width to its own, so steep parts of the
			' ring have no holes.
			For xplus = Letzter To Aktuell

				bmp(X + xplus)(Y - i) = wert
				bmp(X + xplus)(Y + i) = wert
				bmp(X - xplus)(Y - i) = wert
				bmp(X - xplus)(Y + i) = wert

				' The extra pixels one step toward the centre make neighbouring ring pixels also
				' touch horizontally or vertically.
				bmp(X + xplus)(Y - i + 1) = wert
				bmp(X + xplus)(Y + i - 1) = wert
				bmp(X - xplus)(Y - i + 1) = wert
				bmp(X - xplus)(Y + i - 1) = wert

				bmp(X + xplus - 1)(Y - i) = wert
				bmp(X + xplus - 1)(Y + i) = wert
				bmp(X - xplus + 1)(Y - i) = wert
				bmp(X - xplus + 1)(Y + i) = wert

			Next

			Letzter = geometrietabellen.sinacos(i)
		Next

	End Sub

	Public Sub fillkreis(ByVal x As Integer, ByVal y As Integer, ByVal r As Integer, ByVal wert As Byte)

		' Nur zeichnen wenn der gesamte Kreis im Bild liegt.
		If r < 1 OrElse x - r < 0 OrElse y - r < 0 OrElse x + r > lx OrElse y + r > ly Then Exit Sub

		If r < 2 Then Exit Sub

		If geometrietabellen.last_sinacos <> r Then create_sinacos(r)

		For i As Integer = 0 To r
			For xplus As Integer = 0 To geometrietabellen.sinacos(i)
				bmp(x + xplus)(y - i) = wert
				bmp(x + xplus)(y + i) = wert
				bmp(x - xplus)(y - i) = wert
				bmp(x - xplus)(y + i) = wert
			Next
		Next

	End Sub

	''' <summary>
	''' fillkreis um den Punkt p (Bildkoordinaten), Radius und Mittelpunkt gerundet.
	''' </summary>
	Public Sub fillkreis(ByVal p As punktstruktur, ByVal r As Double, ByVal wert As Byte)
		fillkreis(CInt(p.x), CInt(p.y), CInt(r), wert)
	End Sub

	Public Sub clear_kreis_A(ByVal x As Integer, ByVal y As Integer, ByVal r As Integer)

		' Nur zeichnen wenn der gesamte Kreis im Bild liegt.
		If r < 1 OrElse x - r < 0 OrElse y - r < 0 OrElse x + r > lx OrElse y + r > ly Then Exit Sub

		If r < 2 Then Exit Sub

		If geometrietabellen.last_sinacos <> r Then create_sinacos(r)

		For i As Integer = 0 To r
			For xplus As Integer = 0 To geometrietabellen.sinacos(i)
				bmp(x + i)(y - xplus) = 0
				bmp(x + i)(y + xplus) = 0
				bmp(x - i)(y - xplus) = 0
				bmp(x - i)(y + xplus) = 0
			Next
		Next

	End Sub

	Public Sub clear_kreis_B(ByVal x As Integer, ByVal y As Integer, ByVal r As Integer)

		' Nur zeichnen wenn der gesamte Kreis im Bild liegt.
		If r < 1 OrElse x - r < 0 OrElse y - r < 0 OrElse x + r > lx OrElse y + r > ly Then Exit Sub

		If r < 2 Then Exit Sub

		If geometrietabellen.last_sinacos <> r Then create_sinacos(r)

		For i As Integer = 0 To r
			' Clears one contiguous slice per column, since bmp(x) holds a whole column.
			Array.Clear(bmp(x + i), y - geometrietabellen.sinacos(i), 2 * geometrietabellen.sinacos(i) + 1)
			Array.Clear(bmp(x - i), y - geometrietabellen.sinacos(i), 2 * geometrietabellen.sinacos(i) + 1)
		Next

	End Sub

	Public Function trace(ByVal rand As List(Of punktstruktur), Optional ByVal stopafterfirst As Boolean = False) As List(Of c_kontur)
		Dim result As New List(Of c_kontur)

		Dim aktKontur As New c_kontur
		For Each startpunkt As punktstruktur In rand

			' Only pixels marked 128 by get_randpixelliste are unvisited edge pixels; each pixel
			' added to a contour is set to 0 so it is never followed twice.
			If bmp(startpunkt.x)(startpunkt.y) <> 128 Then Continue For 'also 255 oder 0

			Dim bestKontur As New c_kontur
			Dim direction As Boolean = True

			bmp(startpunkt.x)(startpunkt.y) = 0 'markierung
			aktKontur.add(startpunkt, False)
			Do
				Do
					startpunkt = follow(startpunkt, 128)

					' follow returns x = 0 when no neighbour matches, and edge pixels never lie in
					' column 0.
					If startpunkt.x = 0 Then 'linie ende
						' A contour counts as closed only with more than 5 points and its ends
						' less than 3 pixels apart.
						If aktKontur.count > 5 Then
							If abstand_2d(aktKontur.first, aktKontur.last) < 3 Then
								'schliessen
								Exit Do
							End If
						End If

						' Keeps the longest contour seen so far before backing up, so a dead-end
						' branch cannot shorten the result.
						If aktKontur.count > bestKontur.count Then bestKontur = aktKontur.copy
						'auch wenn linie nicht geschlossen, checken ob die letzten teile nach links oder rechts ging
						If aktKontur.count > 1 Then


							If was_true(direction) Then
								'Anfang beim letzten mal startete --> aktuell zu ende -> drehen -> fortsetzen
								aktKontur = aktKontur.umdrehen
								startpunkt = aktKontur.last

							Else 'starten neu mit skip letzten
								' Backs up by dropping the last point and continuing from the one
								' before it.
								startpunkt = aktKontur.secondlast
								aktKontur.count -= 1
							End If
							Continue Do
						Else
							'gibts nichts neues mehr zu entdecken (deadend)
							Exit Do
						End If

					End If

					bmp(startpunkt.x)(startpunkt.y) = 0
					aktKontur.add(startpunkt, False)
				Loop

				If bestKontur.count > aktKontur.count Then
					If was_true(direction) Then
						'von ende aus weiterverfolgen
						aktKontur = bestKontur.umdrehen
						startpunkt = aktKontur.last

					Else
						' Contours of 5 points or fewer are dropped.
						If bestKontur.count > 5 Then result.Add(bestKontur) 'sonst rausstreichen
						Exit Do
					End If
				Else 'akt kontur jetzt bestKontur
					If abstand_2d(aktKontur.first, aktKontur.last) < 3 Then aktKontur.add(aktKontur.first, False) 'anfang und ende verbinden
					If aktKontur.count > 5 Then result.Add(aktKontur) 'sonst rausstreichen
					Exit Do
				End If
			Loop

			' Returns after the first start pixel that still carried 128, whether or not a contour
			' was kept.
			If stopafterfirst Then Return result

			aktKontur = New c_kontur

		Next
		Return result
	End Function

	Public Function get_randpixelliste() As List(Of punktstruktur)
		Dim result As New List(Of punktstruktur)

		Dim x1 As Integer = 1
		Dim y1 As Integer = 1
		Dim x2 As Integer = lx - 2
		Dim y2 As Integer = ly - 2
		Dim step_ As Integer = 35

		' Every 35th column or row is sampled from each side for the first one containing a 0
		' pixel; the bounds then step back one stride. Example: if the first sampled column with a
		' 0 is 106, x1 becomes 71.
		For x1 = 1 To lx - 2 Step step_
			For y As Integer = 1 To ly - 2
				If bmp(x1)(y) = 0 Then GoTo weiterx1
			Next
		Next
weiterx1:
		For y1 = 1 To ly - 2 Step step_
			For x As Integer = 1 To lx - 2
				If bmp(x)(y1) = 0 Then GoTo weitery1
			Next
		Next
weitery1:
		For x2 = lx - 2 To 1 Step -step_
			For y As Integer = 1 To ly - 2
				If bmp(x2)(y) = 0 Then GoTo weiterx2
			Next
		Next
weiterx2:
		For y2 = ly - 2 To 1 Step -step_
			For x As Integer = 1 To lx - 2
				If bmp(x)(y2) = 0 Then GoTo weitery2
			Next
		Next
weitery2:

		x1 = limit(x1 - step_, 1, lx - 2)
		y1 = limit(y1 - step_, 1, ly - 2)
		x2 = limit(x2 + step_, 1, lx - 2)
		y2 = limit(y2 + step_, 1, ly - 2)

		' Marking with 128 lets trace tell edge pixels from plain 0 and 255 pixels.
		For x As Integer = x1 To x2
			For y As Integer = y1 To y2
				If randpixel(x, y) Then
					result.Add(punkt_create(x, y, 0, 0))
					bmp(x)(y) = 128
				End If

			Next
		Next

		Return result
	End Function

	''' <summary>
	''' An edge pixel is a 0 pixel with at least one 4-neighbour of 255; x and y must lie in 1..lx-2
	''' and 1..ly-2.
	''' </summary>
	Public Function randpixel(ByVal x As Integer, ByVal y As Integer) As Boolean
		If bmp(x)(y) <> 0 Then Return False
		If bmp(x + 1)(y) = 255 Then Return True
		If bmp(x - 1)(y) = 255 Then Return True
		If bmp(x)(y + 1) = 255 Then Return True
		If bmp(x)(y - 1) = 255 Then Return True
		Return False
	End Function


	Private Function kontur_2_bitmapkoordinaten(ByVal kontur As c_kontur) As c_kontur
		Dim result As New c_kontur
		Dim p As punktstruktur
		For i As Integer = 0 To kontur.count - 1
			' Real to pixel: (value - min) / auflösung + rand. Example: min.x = 10, auflösung =
			' 0.1, rand = 22, x = 12.5 gives 47.
			p.x = (kontur.p(i).x - bereich.min.x) / auflösung + rand
			p.y = (kontur.p(i).y - bereich.min.y) / auflösung + rand
			p.r = kontur.p(i).r / auflösung
			result.add(p, False)
		Next
		Return result
	End Function

	Public Function bitmapkoordinaten_2_kontur(ByVal l As linienstruktur) As linienstruktur
		bitmapkoordinaten_2_kontur.p1 = bitmapkoordinaten_2_kontur(l.p1)
		bitmapkoordinaten_2_kontur.p2 = bitmapkoordinaten_2_kontur(l.p2)
	End Function

	Public Function bitmapkoordinaten_2_kontur(ByVal p As punktstruktur) As punktstruktur
		Return punkt_create(
		  (p.x - rand) * auflösung + bereich.min.x,
		  (p.y - rand) * auflösung + bereich.min.y, 0, 0)
	End Function

	Public Function bitmapkoordinaten_2_kontur(ByVal kontur As c_kontur) As c_kontur
		Dim result As New c_kontur
		Dim p As punktstruktur
		For i As Integer = 0 To kontur.count - 1
			p.x = (kontur.p(i).x - rand) * auflösung + bereich.min.x
			p.y = (kontur.p(i).y - rand) * auflösung + bereich.min.y
			result.add(p, False)
		Next
		Return result
	End Function

	Public Sub New()

	End Sub

	Public Sub New(ByVal bereich As minmax, ByVal auflösung As Double, ByVal rand As Double)
		Me.bereich = bereich
		Me.auflösung = auflösung
		' rand arrives in mm and becomes pixels plus 2; it must be set before lx and ly, which use
		' it. Example: 2 mm at 0.1 mm/pixel gives 22, and a 50 mm wide area gives lx = 544.
		Me.rand = rand / auflösung + 2
		lx = bereich.Delta.x / auflösung + 2 * Me.rand
		ly = bereich.Delta.y / auflösung + 2 * Me.rand
		redim_2d_bytearray(bmp, lx, ly)
	End Sub

	''' <summary>
	''' Leeres Bild lx mal ly mit rand Randpixeln, ein Pixel je Einheit.
	''' </summary>
	Public Sub New(ByVal lx As Integer, ByVal ly As Integer, ByVal rand As Double)
		Me.New(lx, ly, rand, 1)
	End Sub

	Public Sub New(ByVal lx As Integer, ByVal ly As Integer, ByVal rand As Double, ByVal auflösung As Double)

		Me.lx = lx
		Me.ly = ly
		Me.rand = rand
		Me.auflösung = auflösung
		redim_2d_bytearray(bmp, lx, ly)
	End Sub

	Public Sub New(ByVal b As Bitmap, Optional ByVal grayscale As Boolean = False)
		Dim x As Integer
		Dim y As Integer

		lx = b.Width
		ly = b.Height
		redim_2d_bytearray(bmp, lx - 1, ly - 1)

		Dim data As BitmapData = _
			b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)

		Dim stride As Integer = data.Stride

		Dim byteanzahlPRokanal As Integer = stride * data.Height
		Dim byt(byteanzahlPRokanal - 1) As Byte

		' Kopieren der Daten
		Marshal.Copy(data.Scan0, byt, 0, byteanzahlPRokanal)

		b.UnlockBits(data)

		If grayscale Then

			For y = 0 To ly - 1
				For x = 0 To lx - 1
					' CInt makes the sum Integer, because adding three Bytes in Byte arithmetic
					' would overflow.
					bmp(x)(y) = (CInt(byt(y * stride + x * 3)) + byt(y * stride + x * 3 + 1) + byt(y * stride + x * 3 + 2)) / 3
				Next
			Next

		Else

			For y = 0 To ly - 1
				For x = 0 To lx - 1
					' Pixels are read as 3 bytes each, and only the first byte of each pixel is
					' used.
					bmp(x)(y) = byt(y * stride + x * 3)
				Next
			Next

		End If
	End Sub

#Region "Bitmap_verschönern"

	''' <summary>
	''' Turns 0 pixels to 255 when non-zero pixels lie within 2 on both sides horizontally or
	''' vertically, and repeats until a full pass changes nothing.
	''' </summary>
	Public Sub verfeinern()
		Dim gemacht As Integer
		Do
			gemacht = 0
			For x As Integer = 2 To bmp.Length - 3
				For y As Integer = 2 To bmp(x).Length - 3

					If bmp(x)(y) = 0 Then 'China Muster am besten mit x y 2 4 5 

						If (bmp(x - 1)(y) <> 0 OrElse bmp(x - 2)(y) <> 0) AndAlso _
										(bmp(x + 1)(y) <> 0 OrElse bmp(x + 2)(y) <> 0) Then
							bmp(x)(y) = 255
							gemacht += 1
						End If

					End If

					If bmp(x)(y) = 0 Then

						If (bmp(x)(y - 1) <> 0 OrElse bmp(x)(y - 2) <> 0) AndAlso _
										(bmp(x)(y + 1) <> 0 OrElse bmp(x)(y + 2) <> 0) Then
							bmp(x)(y) = 255
							gemacht += 1
						End If

					End If

				Next
			Next

		Loop Until gemacht = 0

	End Sub

#End Region

#Region "nachvornguckn"

	''' <summary>
	''' Returns the rightmost column containing farbe, or 0 if there is none.
	''' </summary>
	Public Function find_end(ByVal farbe As Byte) As Integer
		For x = lx - 1 To 0 Step -1
			For y = 0 To ly - 1
				If bmp(x)(y) = farbe Then
					Return x
				End If
			Next
		Next
	End Function

	''' <summary>
	''' Returns the leftmost column containing farbe, or 0 if there is none.
	''' </summary>
	Public Function find_start(ByVal farbe As Byte) As Integer
		For x = 0 To lx - 1
			For y = 0 To ly - 1
				If bmp(x)(y) = farbe Then
					Return x
				End If
			Next
		Next
	End Function

	Public Function follow(ByVal p As punktstruktur, ByVal value As Byte) As punktstruktur

		Dim X As Integer = p.x
		Dim Y As Integer = p.y

		' Direct neighbours come before diagonals, and the ring at distance 2 is tried last, so
		' one-pixel gaps are jumped only when nothing closer exists. X and Y must be at least 2
		' away from the raster edge.
		If bmp(X + 1)(Y) = value Then Return punkt_create(X + 1, Y, 0, 0)
		If bmp(X)(Y + 1) = value Then Return punkt_create(X, Y + 1, 0, 0)
		If bmp(X - 1)(Y) = value Then Return punkt_create(X - 1, Y, 0, 0)
		If bmp(X)(Y - 1) = value Then Return punkt_create(X, Y - 1, 0, 0)

		If bmp(X + 1)(Y + 1) = value Then Return punkt_create(X + 1, Y + 1, 0, 0)
		If bmp(X - 1)(Y + 1) = value Then Return punkt_create(X - 1, Y + 1, 0, 0)
		If bmp(X - 1)(Y - 1) = value Then Return punkt_create(X - 1, Y - 1, 0, 0)
		If bmp(X + 1)(Y - 1) = value Then Return punkt_create(X + 1, Y - 1, 0, 0)

		' Schleifenziehung
		If bmp(X + 2)(Y) = value Then Return punkt_create(X + 2, Y, 0, 0)

		If bmp(X + 2)(Y + 1) = value Then Return punkt_create(X + 2, Y + 1, 0, 0)
		If bmp(X + 2)(Y + 2) = value Then Return punkt_create(X + 2, Y + 2, 0, 0)
		If bmp(X + 1)(Y + 2) = value Then Return punkt_create(X + 1, Y + 2, 0, 0)

		If bmp(X)(Y + 2) = value Then Return punkt_create(X, Y + 2, 0, 0)
		If bmp(X - 1)(Y + 2) = value Then Return punkt_create(X - 1, Y + 2, 0, 0)

		If bmp(X - 2)(Y + 2) = value Then Return punkt_create(X - 2, Y + 2, 0, 0)
		If bmp(X - 2)(Y + 1) = value Then Return punkt_create(X - 2, Y + 1, 0, 0)

		If bmp(X - 2)(Y) = value Then Return punkt_create(X - 2, Y, 0, 0)

		If bmp(X - 2)(Y - 1) = value Then Return punkt_create(X - 2, Y - 1, 0, 0)
		If bmp(X - 2)(Y - 2) = value Then Return punkt_create(X - 2, Y - 2, 0, 0)

		If bmp(X - 1)(Y - 2) = value Then Return punkt_create(X - 1, Y - 2, 0, 0)
		If bmp(X)(Y - 2) = value Then Return punkt_create(X, Y - 2, 0, 0)
		If bmp(X + 1)(Y - 2) = value Then Return punkt_create(X + 1, Y - 2, 0, 0)

		If bmp(X + 2)(Y - 2) = value Then Return punkt_create(X + 2, Y - 2, 0, 0)
		If bmp(X + 2)(Y - 1) = value Then Return punkt_create(X + 2, Y - 1, 0, 0)

		'Wenn gar nichts gefunden wurde
		Return punkt_create(0)

	End Function

#End Region

	''' <summary>
	''' True only if the outer 4 rows and columns on every side contain no 0 pixel.
	''' </summary>
	Public Function check_border() As Boolean
		For i = 0 To 3
			For x = 0 To lx - 1
				If bmp(x)(0 + i) = 0 OrElse bmp(x)(ly - 1 - i) = 0 Then
					Return False
				End If
			Next
			For y = 0 To ly - 1
				If bmp(0 + i)(y) = 0 OrElse bmp(lx - 1 - i)(y) = 0 Then
					Return False
				End If
			Next
		Next

		Return True
	End Function

	Public Sub save(ByVal dateiname As String, Optional ByVal farbe As Byte = &HFF)

		If Not myself() Then Exit Sub

		Dim b As New Bitmap(lx, ly, PixelFormat.Format24bppRgb)
		' Lockbits zum direkten Zugriff auf das Array von Rgb-Werten, die Bitdaten
		Dim dD As BitmapData = _
		 b.LockBits(New Rectangle(0, 0, lx, ly), ImageLockMode.ReadWrite, PixelFormat.Format24bppRgb)
		Dim ioffset As Integer = dD.Stride
		Dim allebytes As Integer = ioffset * dD.Height
		Dim rgbValues(allebytes - 1) As Byte
		Marshal.Copy(dD.Scan0, rgbValues, 0, allebytes)

		For i = 0 To b.Width - 1
			For j = 0 To b.Height - 1
				Dim pf As Byte = Me.bmp(i)(j)
				' Writes the same value to all three channels, which gives a gray image.
				rgbValues(j * ioffset + i * 3) = pf 'BGR
				rgbValues(j * ioffset + i * 3 + 1) = pf 'BGR
				rgbValues(j * ioffset + i * 3 + 2) = pf
			Next
		Next

		Marshal.Copy(rgbValues, 0, dD.Scan0, allebytes)
		b.UnlockBits(dD)
		b.Save("i:\" & Format(bmp_counter, "0000") & "_" & dateiname & ".png")
		b.Dispose()
		bmp_counter += 1
	End Sub

#Region "Ränder (Schriften, STL-Ebenen)"

	''' <summary>
	''' Wie get_randpixelliste, aber über das ganze Bild (2 Pixel Abstand zum Bildrand für follow):
	''' 0-Pixel mit einem 255-Nachbarn werden mit 128 markiert und zurückgegeben. Graue Pixel (die
	''' geglättete Kante einer Schrift) zählen vorher bis zur Hälfte als 0, darüber als 255.
	''' </summary>
	Public Function get_räumrandpixelliste() As List(Of punktstruktur)
		Dim result As New List(Of punktstruktur)
		For x As Integer = 0 To lx - 1
			For y As Integer = 0 To ly - 1
				bmp(x)(y) = If(bmp(x)(y) < 128, CByte(0), CByte(255))
			Next
		Next
		For x As Integer = 2 To lx - 3
			For y As Integer = 2 To ly - 3
				If randpixel(x, y) Then
					result.Add(punkt_create(x, y, 0, 0))
					bmp(x)(y) = 128
				End If
			Next
		Next
		Return result
	End Function

	''' <summary>
	''' STL-Ebene: 128 = Material dieser Ebene, 0 = frei. Randpixel sind 128-Pixel mit einem
	''' 0-Nachbarn (4er-Nachbarschaft), 2 Pixel Abstand zum Bildrand für follow.
	''' </summary>
	Public Function get_schrupprandpixelliste() As List(Of punktstruktur)
		Dim result As New List(Of punktstruktur)
		For x As Integer = 2 To lx - 3
			For y As Integer = 2 To ly - 3
				If bmp(x)(y) = 128 AndAlso (bmp(x + 1)(y) = 0 OrElse bmp(x - 1)(y) = 0 OrElse bmp(x)(y + 1) = 0 OrElse bmp(x)(y - 1) = 0) Then
					result.Add(punkt_create(x, y, 0, 0))
				End If
			Next
		Next
		Return result
	End Function

	''' <summary>
	''' Wie get_schrupprandpixelliste, aber nur Ränder zu einem freien Nachbarn, unter dem das Modell
	''' liegt (bm2 > Single.MinValue): ausserhalb des Modells gibt es nichts zu schlichten.
	''' </summary>
	Public Function get_schlichtrandpixelliste(ByVal bm2()() As Single) As List(Of punktstruktur)
		Dim result As New List(Of punktstruktur)
		For x As Integer = 2 To lx - 3
			For y As Integer = 2 To ly - 3
				If bmp(x)(y) = 128 AndAlso (freier_modellpixel(bm2, x + 1, y) OrElse freier_modellpixel(bm2, x - 1, y) OrElse _
				  freier_modellpixel(bm2, x, y + 1) OrElse freier_modellpixel(bm2, x, y - 1)) Then
					result.Add(punkt_create(x, y, 0, 0))
				End If
			Next
		Next
		Return result
	End Function

	Private Function freier_modellpixel(ByVal bm2()() As Single, ByVal x As Integer, ByVal y As Integer) As Boolean
		Return bmp(x)(y) = 0 AndAlso bm2(x)(y) > Single.MinValue
	End Function

	''' <summary>
	''' Markiert die Randpixel mit 255, dem Wert, dem trace folgt.
	''' </summary>
	Public Sub markiere_rand(ByVal l As List(Of punktstruktur))
		For Each p As punktstruktur In l
			bmp(p.x)(p.y) = 255
		Next
	End Sub

	''' <summary>
	''' Nimmt um jedes Randpixel einen Kreis weg (auf 0), so dass der nächste Rand breite Pixel weiter
	''' innen liegt; das Randpixel selbst immer.
	''' </summary>
	Public Sub entferne_rand(ByVal l As List(Of punktstruktur), ByVal breite As Single)
		Dim r As Integer = CInt(breite) - 1
		For Each p As punktstruktur In l
			bmp(p.x)(p.y) = 0
			For dx As Integer = -r To r
				For dy As Integer = -r To r
					If dx * dx + dy * dy <= r * r AndAlso p.x + dx >= 0 AndAlso p.y + dy >= 0 AndAlso p.x + dx < lx AndAlso p.y + dy < ly Then
						bmp(p.x + dx)(p.y + dy) = 0
					End If
				Next
			Next
		Next
	End Sub

	''' <summary>
	''' Verfolgt die mit markiere_rand markierten Pixel (255) zu Konturen und hängt sie an
	''' stl.rohkonturen an, in mm: (Pixel - rand) * präzision. Schruppen: alle Punkte auf Höhe z;
	''' schlichten: auf der Fräserhöhe bm2 des Pixels. Konturen bis 5 Punkte und solche, die nicht
	''' länger als durchmesser sind, entfallen.
	''' </summary>
	Public Sub trace(ByVal bm2()() As Single, ByVal l As List(Of punktstruktur), ByVal z As Single, ByVal präzision As Single, ByVal schlichten As Boolean, ByVal durchmesser As Single)
		For Each startpunkt As punktstruktur In l
			If bmp(startpunkt.x)(startpunkt.y) <> 255 Then Continue For
			bmp(startpunkt.x)(startpunkt.y) = 0

			' Erst in die eine Richtung, dann vom Start aus in die andere.
			Dim vorwärts As c_kontur = verfolge(startpunkt)
			Dim kontur As c_kontur = verfolge(startpunkt).umdrehen
			kontur.add(startpunkt, False)
			kontur.add(vorwärts, False)
			If kontur.count <= 5 Then Continue For
			If abstand_2d(kontur.first, kontur.last) < 3 Then kontur.add(kontur.first, False)

			For i As Integer = 0 To kontur.count - 1
				If schlichten Then
					kontur.punkte(i).z = bm2(kontur.punkte(i).x)(kontur.punkte(i).y)
				Else
					kontur.punkte(i).z = z
				End If
			Next
			kontur.shift_scalexy(punkt_create(-rand, -rand, 0, 0), präzision)
			If kontur.länge > durchmesser Then stl.rohkonturen.Add(kontur)
		Next
	End Sub

	''' <summary>
	''' Folgt ab p den 255-Pixeln, bis keiner mehr anschliesst; besuchte Pixel werden 0.
	''' </summary>
	Private Function verfolge(ByVal p As punktstruktur) As c_kontur
		Dim result As New c_kontur
		Do
			p = follow(p, 255)
			If p.x = 0 Then Return result
			bmp(p.x)(p.y) = 0
			result.add(p, False)
		Loop
	End Function

#End Region

#Region "V-Carve"

	''' <summary>
	''' Prüfbild der V-Carve: farbe_teil (128) = zu schnitzende Fläche, farbe_carve (64) = schon von
	''' einem Kreis abgedeckt, 0 = ausserhalb. Koordinaten sind Pixel.
	''' </summary>
	Public Function inside(ByVal p As punktstruktur) As Boolean
		Return getpixel(p) <> 0
	End Function

	Public Function abgedeckt(ByVal p As punktstruktur) As Boolean
		Return getpixel(p) = farbe_carve
	End Function

	''' <summary>
	''' True, wenn die Strecke von p1 bis vor p2 ganz in der Fläche liegt (p2 liegt auf dem Rand).
	''' </summary>
	Public Function verbindbar(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur) As Boolean
		Dim n As Integer = ceiling(abstand_2d(p1, p2))
		For i As Integer = 0 To n - 1
			If Not inside(punkt_create(p1.x + (p2.x - p1.x) * i / n, p1.y + (p2.y - p1.y) * i / n, 0, 0)) Then Return False
		Next
		Return True
	End Function

	''' <summary>
	''' Linienbild: zeichnet die Strecke mit 255, Pixel ausserhalb des Bildes entfallen.
	''' </summary>
	Public Sub drawline(ByVal p1 As punktstruktur, ByVal p2 As punktstruktur)
		Dim n As Integer = ceiling(abstand_2d(p1, p2))
		For i As Integer = 0 To n
			Dim t As Double = 0
			If n > 0 Then t = i / n
			Dim x As Integer = p1.x + (p2.x - p1.x) * t
			Dim y As Integer = p1.y + (p2.y - p1.y) * t
			If x >= 0 AndAlso y >= 0 AndAlso x < lx AndAlso y < ly Then bmp(x)(y) = 255
		Next
	End Sub

	''' <summary>
	''' Linienbild: True, wenn eine schon gezeichnete Linie p oder eines seiner 8 Nachbarpixel trifft.
	''' </summary>
	Public Function doppelkontur_gründlich(ByVal p As punktstruktur) As Boolean
		For dx As Integer = -1 To 1
			For dy As Integer = -1 To 1
				If getpixel(punkt_create(p.x + dx, p.y + dy, 0, 0)) = 255 Then Return True
			Next
		Next
		Return False
	End Function

#End Region


End Class
