''' <summary>
''' Sammlung der aktuellen Pfade (modul_paint.aktuelle_pfade); nur deklariert.
''' </summary>
Public Class paramlist_collection
End Class
