Public Class postprozessor
    'kreise und bögen
    Public kreise_verwenden As Boolean = True 'ist der postprozessor in der lage kreisinterpolation auszugeben (kreise/bögen)
    ''' <summary>
    ''' kreise_verwenden, this one and nullpunkt_maschinentisch are public fields, not properties.
    ''' The property grid only lists properties, so these three cannot be edited there, but save and
    ''' open still store them.
    ''' </summary>
    Public kreise_relativ As Boolean = True 'handelt es sich um relative koordinaten? bislang IMMER relativ

    ''' <summary>
    ''' The property grid sorts categories alphabetically, so the two-digit prefix on each category
    ''' name sets the order in which the groups appear. A new group needs a prefix that places it
    ''' where it belongs.
    ''' </summary>
    <ComponentModel.Category("01_Kreise und Bögen")> _
    Public Property kreise_auflösung As Single = 0.1 'die genauigkeit der umrechnung von kreisen in polygone: wieweit dürfen sich das dreieck am ecklträger & exakter kreis maximal unterscheiden (in "mm")

    'nullpunkt
    Public nullpunkt_maschinentisch As Boolean = False 'ist der nullpunkt auf dem maschinentisch?

    <ComponentModel.Category("02_Nullpunkt"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property nullpunkt_dicke_abfragen As Boolean = True 'kann aktuell nicht abgefragt werden

    'kommandos
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_reihenfolge As Byte = 1 'byte sagt, wielange positionier-/fahrkommandos ausgegeben werden

    ''' <summary>
    ''' The defaults are the common G-code words for rapid move, linear move and clockwise and
    ''' counterclockwise arcs. Another machine dialect only needs these strings changed.
    ''' </summary>
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_positionieren As String = "G00" 'kommando, wenn motoren ausgeschaltet bewegt werden sollen
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_linear_fahren As String = "G01" 'kommando, wenn motoren an bewegt werden sollen
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_uhrzeigersinn As String = "G02" 'kommando, wenn drehrichtung uhrzeigersinn ist
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_gegen_uhrzeigersinn As String = "G03" 'kommando, wenn drehrichtung gegen uhrzeigersinn ist
    ''' <summary>
    ''' The Boolean settings in this class are shown and edited in the grid through
    ''' ja_nein_konverter instead of the default Boolean display.
    ''' </summary>
    <ComponentModel.Category("03_Kommandos"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property cmd_hoch_runter As Boolean = False 'ziehen wir für jeden fräsdurchgang den fräser neu an? oder nach dem komplettdurchlauf?

    ''' <summary>
    ''' cmd_hoch and cmd_runter default to empty strings, so a fresh object carries no raise or
    ''' lower command until one is entered.
    ''' </summary>
    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_hoch As String = "" 'kommando zum hochfahren

    <ComponentModel.Category("03_Kommandos")> _
    Public Property cmd_runter As String = "" 'kommando zum runterfahren
    <ComponentModel.Category("03_Kommandos"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property cmd_zeilenumbruch As Boolean = False 'soll bei gleichen fahrkommandos wie oben ein zeilenumbruch eigefügt werden? (bei alle2, unisketch)
    <ComponentModel.Category("03_Kommandos"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property cmd_wiederholen As Boolean = True 'soll bei gleichen fahrkommandos wie oben getrennt werden? (bei alle2, unisketch)

    'formatierung
    <ComponentModel.Category("04_Formatierung")> _
    Public Property encoder As enumerationen.encoders = enumerationen.encoders.UTF8 'encoider (meist UTF8)

    ''' <summary>
    ''' The default separator is a single space. An empty string would put command words and
    ''' coordinates next to each other with nothing between them.
    ''' </summary>
    <ComponentModel.Category("04_Formatierung")> _
    Public Property trennzeichen As String = " " 'das normale trennzeichen zwischen 2 befehlen, bei alle2 " ", bei unisketch ";"

    ''' <summary>
    ''' The editor is named by its assembly-qualified string, so the type is resolved only when the
    ''' grid opens it. The multiline editor lets separators that contain line breaks be typed in.
    ''' </summary>
    <ComponentModel.Category("04_Formatierung"), ComponentModel.Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property trennzeichenmatrix As String = "" 'das zu benutzende trennzeichen zwischen einem letzten buchstaben und der folgenden zeile, bei alle2 "", bei sketchup";"

    <ComponentModel.Category("04_Formatierung"), ComponentModel.Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property zeichen_ersetzen As String = "" 'zu ersetzende zeichen, bei essie=20

    ''' <summary>
    ''' Kept as a String, so any text can be entered, and it is written to the file as a String.
    ''' </summary>
    <ComponentModel.Category("04_Formatierung")> _
    Public Property dezimalpunkt As String = "." 'wie werden dezimaltrennzeichen ausgeschrieben? entweder "." oder ",".

    <ComponentModel.Category("04_Formatierung")> _
    Public Property zeilenende As String = "" 'was kommt am zeilenende?

    'koordinaten
    <ComponentModel.Category("05_X-Achse")> _
    Public Property x_reihenfolge As Byte = 2 'byte sagt, wielange koordinaten ausgegeben werden

    <ComponentModel.Category("05_X-Achse")> _
    Public Property x_name As String = "X"  'name für die ausgabe
    ''' <summary>
    ''' Single, like the other _skalierung values and kreise_auflösung, and written to the file with
    ''' that type. Changing it to another numeric type changes the file layout.
    ''' </summary>
    <ComponentModel.Category("05_X-Achse")> _
    Public Property x_skalierung As Single = 1.0 'sagt, in welchem verhältnis die X-koordinaten skaliert werden sollen (meist =1)
    <ComponentModel.Category("05_X-Achse")> _
    Public Property x_format As String = "" 'abgabeformat

    ''' <summary>
    ''' The _startwert values default to empty strings in every block.
    ''' </summary>
    <ComponentModel.Category("05_X-Achse")> _
    Public Property x_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.Category("05_X-Achse"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property x_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.Category("05_X-Achse"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property x_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden?
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("05_X-Achse")> _
    Public Property x_ausgeben As Boolean = True


    <ComponentModel.Category("06_Y-Achse")> _
    Public Property y_reihenfolge As Byte = 3 'byte sagt, wielange koordinaten ausgegeben werden
    <ComponentModel.Category("06_Y-Achse")> _
    Public Property y_name As String = "Y" 'name für die ausgabe
    <ComponentModel.Category("06_Y-Achse")> _
    Public Property y_skalierung As Single = 1.0 'sagt, in welchem verhältnis die Y-koordinaten skaliert werden sollen (meist =1)
    <ComponentModel.Category("06_Y-Achse")> _
    Public Property y_format As String = "" 'abgabeformat
    <ComponentModel.Category("06_Y-Achse")> _
    Public Property y_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.Category("06_Y-Achse"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property y_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.Category("06_Y-Achse"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property y_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden?
    <ComponentModel.Category("06_Y-Achse"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property y_ausgeben As Boolean = True

    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_reihenfolge As Byte = 4 'byte sagt, wielange koordinaten ausgegeben werden
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_name As String = "Z" 'name für die ausgabe
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_skalierung As Single = 1.0 'sagt, in welchem verhältnis die Z-koordinaten skaliert werden sollen (meist =1)
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_format As String = "" 'abgabeformat
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("07_Z-Achse")> _
    Public Property z_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("07_Z-Achse")> _
    Public Property z_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden?
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("07_Z-Achse")> _
    Public Property z_ausgeben As Boolean = True

    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("07_Z-Achse")> _
    Public Property z_hoch_runter As Boolean = False 'ziehen wir für jeden fräsdurchgang den fräser neu an? oder nach dem komplettdurchlauf?
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_oben As String = "" 'die position, zu der der fräser hochfährt
    ''' <summary>
    ''' z_oben and z_unten are Strings, not numbers, so the grid accepts any text for them.
    ''' </summary>
    <ComponentModel.Category("07_Z-Achse")> _
    Public Property z_unten As String = "" 'maximal - die position, zu der der fräser runterfährt


    <ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_reihenfolge As Byte = 5 'byte sagt, wielange koordinaten ausgegeben werden
    <ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_name As String = "I" 'name für die ausgabe
    <ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_skalierung As Single = 1.0 'sagt, in welchem verhältnis die I-koordinaten skaliert werden sollen (meist =1)
    <ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_format As String = "" 'abgabeformat
    <ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("08_I-Koordinate")> _
    Public Property i_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.Category("08_I-Koordinate"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property i_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden? (bei alle2, unisketch)

    <ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_reihenfolge As Byte = 6 'byte sagt, wielange koordinaten ausgegeben werden
    <ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_name As String = "J" 'name für die ausgabe
    <ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_skalierung As Single = 1.0 'sagt, in welchem verhältnis die J-koordinaten skaliert werden sollen (meist =1)
    <ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_format As String = "" 'abgabeformat
    <ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("09_J-Koordinate")> _
    Public Property j_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden? (bei alle2, unisketch)

    'vorschub
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_reihenfolge As Byte = 7
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_name As String = "F"
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_skalierung As Single = 1.0
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_format As String = ""
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("10_Vorschub")> _
    Public Property f_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.Category("10_Vorschub"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property f_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden?
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("10_Vorschub")> _
    Public Property f_ausgeben As Boolean = True
    ''' <summary>
    ''' f_max is a String and exists only in the feed block. It is stored right after f_ausgeben.
    ''' </summary>
    <ComponentModel.Category("10_Vorschub")> _
    Public Property f_max As String = ""

    <ComponentModel.Category("11_Drehzahl")> _
    Public Property s_reihenfolge As Byte = 8
    <ComponentModel.Category("11_Drehzahl")> _
    Public Property s_name As String = "S"
    <ComponentModel.Category("11_Drehzahl")> _
    Public Property s_skalierung As Single = 1.0
    <ComponentModel.Category("11_Drehzahl")> _
    Public Property s_format As String = ""
    <ComponentModel.Category("11_Drehzahl")> _
    Public Property s_startwert As String = "" 'wird statt des wertes ausgegegeben, falls wert=0
    <ComponentModel.Category("11_Drehzahl"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property s_zeilenumbruch As Boolean = False 'soll auch ohne wertänderung ein neues kommando ausgegeben werden
    <ComponentModel.Category("11_Drehzahl"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property s_wiederholen As Boolean = False 'soll auch ohne wertänderung ausgegeben werden?
    <ComponentModel.TypeConverter(GetType(ja_nein_konverter)), _
        ComponentModel.Category("11_Drehzahl")> _
    Public Property s_ausgeben As Boolean = True


    ''' <summary>
    ''' Line numbering is off by default because n_ausgeben starts as False. n_start and
    ''' n_schrittweite are Integers and are written to the file as Integers.
    ''' </summary>
    <ComponentModel.Category("12_Zeilennummerierung")> _
    Public Property n_name As String = "N"
    <ComponentModel.Category("12_Zeilennummerierung")> _
    Public Property n_format As String = ""
    ''' <summary>
    ''' Every default in this class applies only to a new object. open overwrites every setting it
    ''' reads.
    ''' </summary>
    <ComponentModel.Category("12_Zeilennummerierung")> _
    Public Property n_start As Integer = 1
    <ComponentModel.Category("12_Zeilennummerierung")> _
    Public Property n_schrittweite As Integer = 1
    <ComponentModel.Category("12_Zeilennummerierung"), ComponentModel.TypeConverter(GetType(ja_nein_konverter))> _
    Public Property n_ausgeben As Boolean = False 'ausgabe einer laufenden zeilennummer


    ''' <summary>
    ''' Writes every setting, including the plain fields the property grid does not show. The order
    ''' is the file layout and must match open step by step. A new setting has to be added at the
    ''' same position in both methods.
    ''' </summary>
    Public Sub save(ByVal f As writefile)
        f.io(kreise_verwenden)
        f.io(kreise_relativ)
        f.io(kreise_auflösung)
        f.io(nullpunkt_maschinentisch)
        f.io(nullpunkt_dicke_abfragen)
        f.io(cmd_reihenfolge)
        f.io(cmd_positionieren)
        f.io(cmd_linear_fahren)
        f.io(cmd_uhrzeigersinn)
        f.io(cmd_gegen_uhrzeigersinn)
        f.io(cmd_hoch_runter)
        f.io(cmd_hoch)
        f.io(cmd_runter)
        f.io(cmd_zeilenumbruch)
        f.io(cmd_wiederholen)
        ' The encoder goes into the file as its Integer value, not as the enum, so open must read
        ' it with readint32 to keep the sizes in step.
        f.io(CInt(encoder))
        f.io(trennzeichen)
        f.io(trennzeichenmatrix)
        f.io(zeichen_ersetzen)
        f.io(dezimalpunkt)
        f.io(zeilenende)

        f.io(x_reihenfolge)
        f.io(x_name)
        f.io(x_skalierung)
        f.io(x_format)
        f.io(x_startwert)
        f.io(x_zeilenumbruch)
        f.io(x_wiederholen)
        f.io(x_ausgeben)

        f.io(y_reihenfolge)
        f.io(y_name)
        f.io(y_skalierung)
        f.io(y_format)
        f.io(y_startwert)
        f.io(y_zeilenumbruch)
        f.io(y_wiederholen)
        f.io(y_ausgeben)

        f.io(z_reihenfolge)
        f.io(z_name)
        f.io(z_skalierung)
        f.io(z_format)
        f.io(z_startwert)
        f.io(z_zeilenumbruch)
        f.io(z_wiederholen)
        f.io(z_ausgeben)
        f.io(z_hoch_runter)
        f.io(z_oben)
        f.io(z_unten)

        f.io(i_reihenfolge)
        f.io(i_name)
        f.io(i_skalierung)
        f.io(i_format)
        f.io(i_startwert)
        f.io(i_zeilenumbruch)
        f.io(i_wiederholen)

        f.io(j_reihenfolge)
        f.io(j_name)
        f.io(j_skalierung)
        f.io(j_format)
        f.io(j_startwert)
        f.io(j_zeilenumbruch)
        f.io(j_wiederholen)

        f.io(f_reihenfolge)
        f.io(f_name)
        f.io(f_skalierung)
        f.io(f_format)
        f.io(f_startwert)
        f.io(f_zeilenumbruch)
        f.io(f_wiederholen)
        f.io(f_ausgeben)
        f.io(f_max)

        f.io(s_reihenfolge)
        f.io(s_name)
        f.io(s_skalierung)
        f.io(s_format)
        f.io(s_startwert)
        f.io(s_zeilenumbruch)
        f.io(s_wiederholen)
        f.io(s_ausgeben)

        f.io(n_name)
        f.io(n_format)
        f.io(n_start)
        f.io(n_schrittweite)
        ' n_ausgeben is the last value in the file. Settings appended after it change the layout
        ' for both save and open.
        f.io(n_ausgeben)

    End Sub

    ''' <summary>
    ''' Reads the values in exactly the order and with exactly the types that save writes them,
    ''' since the file holds them one after another with nothing to tell them apart. Any change here
    ''' must be made in save at the same position, or every following value is read into the wrong
    ''' setting.
    ''' </summary>
    Public Sub open(ByVal f As readfile)
        f.io(kreise_verwenden)
        f.io(kreise_relativ)
        f.io(kreise_auflösung)
        f.io(nullpunkt_maschinentisch)
        f.io(nullpunkt_dicke_abfragen)
        f.io(cmd_reihenfolge)
        f.io(cmd_positionieren)
        f.io(cmd_linear_fahren)
        f.io(cmd_uhrzeigersinn)
        f.io(cmd_gegen_uhrzeigersinn)
        f.io(cmd_hoch_runter)
        f.io(cmd_hoch)
        f.io(cmd_runter)
        f.io(cmd_zeilenumbruch)
        f.io(cmd_wiederholen)
        ' Mirrors the CInt in save: the enum is stored as a 32-bit integer and read back with
        ' readint32. CType does not check that the number is a defined encoders member, so an
        ' unknown stored number ends up in encoder unchanged.
        encoder = CType(f.readint32, enumerationen.encoders)
        f.io(trennzeichen)
        f.io(trennzeichenmatrix)
        f.io(zeichen_ersetzen)
        f.io(dezimalpunkt)
        f.io(zeilenende)

        f.io(x_reihenfolge)
        f.io(x_name)
        f.io(x_skalierung)
        f.io(x_format)
        f.io(x_startwert)
        f.io(x_zeilenumbruch)
        f.io(x_wiederholen)
        f.io(x_ausgeben)

        f.io(y_reihenfolge)
        f.io(y_name)
        f.io(y_skalierung)
        f.io(y_format)
        f.io(y_startwert)
        f.io(y_zeilenumbruch)
        f.io(y_wiederholen)
        f.io(y_ausgeben)

        f.io(z_reihenfolge)
        f.io(z_name)
        f.io(z_skalierung)
        f.io(z_format)
        f.io(z_startwert)
        f.io(z_zeilenumbruch)
        f.io(z_wiederholen)
        f.io(z_ausgeben)
        f.io(z_hoch_runter)
        f.io(z_oben)
        f.io(z_unten)

        f.io(i_reihenfolge)
        f.io(i_name)
        f.io(i_skalierung)
        f.io(i_format)
        f.io(i_startwert)
        f.io(i_zeilenumbruch)
        f.io(i_wiederholen)

        f.io(j_reihenfolge)
        f.io(j_name)
        f.io(j_skalierung)
        f.io(j_format)
        f.io(j_startwert)
        f.io(j_zeilenumbruch)
        f.io(j_wiederholen)

        f.io(f_reihenfolge)
        f.io(f_name)
        f.io(f_skalierung)
        f.io(f_format)
        f.io(f_startwert)
        f.io(f_zeilenumbruch)
        f.io(f_wiederholen)
        f.io(f_ausgeben)
        f.io(f_max)

        f.io(s_reihenfolge)
        f.io(s_name)
        f.io(s_skalierung)
        f.io(s_format)
        f.io(s_startwert)
        f.io(s_zeilenumbruch)
        f.io(s_wiederholen)
        f.io(s_ausgeben)

        f.io(n_name)
        f.io(n_format)
        f.io(n_start)
        f.io(n_schrittweite)
        f.io(n_ausgeben)

    End Sub

End Class
