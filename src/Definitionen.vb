Module Definitionen
Public Structure voreinstellungen
'Voreinstellungen für Benutzer (Beispiel: nb der Klassenarbeit runden)
Dim nbrunden As Boolean 'nicht sicher: Wenn der User das nicht so toll findet ...
Dim nbnst As Byte 'nbs (nb schriftlich; sonstige: gewonnen durch Lernzielkontrollen,..)
End Structure
Public Structure klasse
'Deklaration einer Klassse
Dim kollegstufe As Boolean 'Wahr = Kollegstufe; Falsch = Klassenverband
Dim AA As Byte 'Partner-Schluessel
Dim Knummer As String 'Die Knummer der meisten Klassen
Dim kname As String
Dim jahrgang As String 'Muss nicht sein: In der Regel in Knummer enthalten
Dim fach As String
Dim Name As String 'Bezeichnung der Klasse (Präfix der Datei)
Dim kleiter As String 'Der Kleiter (nicht Name)
Dim NBspalten As schema 'Welche Spalten der Notenbuchführung tauchen auf
Dim count As Integer 'Anzahl der Schüler
Dim schüler() As schueler
Public top, left, width, height As Single
Dim State As Byte 'Hervorgehoben oder nicht? 0=Nein; 2,3=Hervorgehoben; 1=Anzeige-Errechneter Noten
End Structure
Public Structure spalte
Dim art As Byte 'Löschung, nur Anzeige, Zeugnisnote einer oder zweier Stunden
Dim wertung As Byte 'Anzahl des Gewichts
Dim Name As String 'Bezeichnung
Dim kommentar As String 'Ergaenzung
End Structure
Public Structure schema
 Dim count As Integer 'Anzahl der daraus erforderlichen Spalten
 Dim verhaeltnis As Byte 'ausschließlich, wenigste, oder oder
 Dim spalten As spalte() 'Spaltendefinitionen
End Structure
Public Structure note
 Dim wert As String
 Dim kommentar As String
 End Structure
Public Structure schueler
  Dim tag As Long 'Kurs-Nummer; Letzte Abfragenummer der Anwesenheit
  Dim Name As String
  Dim noten() As note 'ein Array
End Structure

'======== Haupt-Dateien =============
Public Function klasse_laden(ByRef k As klasse, ByVal fname As String) As Boolean
'hier wird eine Klasse aus der Datei in die variable Klasse geladen
    Dim ect, sct As Integer
    Dim sin As String
    Dim fs As New IO.FileStream(fname, IO.FileMode.Open)
    Dim sr As New IO.StreamReader(fs)
    Try

    sin = sr.ReadLine() '"Kennung"der Version
    k.fach = crypt(sin, False)
    sin = sr.ReadLine()
    k.kleiter = crypt(sin, False) 'der Kleiter
    sin = sr.ReadLine()
    k.count = CInt(crypt(sin, False))  'die Schülerzahl

    sin = sr.ReadLine()
    k.top = CSng(crypt(sin, False))
    sin = sr.ReadLine()
    k.left = CSng(crypt(sin, False))
    sin = sr.ReadLine()
    k.width = CSng(crypt(sin, False))
    sin = sr.ReadLine()
    k.height = CSng(crypt(sin, False))
    sin = sr.ReadLine()
    k.State = CByte(crypt(sin, False))
    sin = sr.ReadLine()
    k.Name = crypt(sin, False)

    sin = sr.ReadLine()
    k.NBspalten.count = CInt(crypt(sin, False))
    sin = sr.ReadLine()
    k.NBspalten.verhaeltnis = CByte(crypt(sin, False))
    sin = sr.ReadLine()
    k.AA = CByte(crypt(sin, False))
    sin = sr.ReadLine()
    k.kollegstufe = CBool_b(crypt(sin, False))
    sin = sr.ReadLine()
    k.jahrgang = crypt(sin, False)
    sin = sr.ReadLine()
    k.Knummer = crypt(sin, False)
    sin = sr.ReadLine()
    k.kname = crypt(sin, False)
    For sct = 0 To k.NBspalten.count - 1
        sin = sr.ReadLine()
        k.NBspalten.spalten(sct).art = CByte(crypt(sin, False))
        sin = sr.ReadLine()
        k.NBspalten.spalten(sct).Name = crypt(sin, False)
        sin = sr.ReadLine()
        k.NBspalten.spalten(sct).kommentar = crypt(sin, False)
        sin = sr.ReadLine()
        k.NBspalten.spalten(sct).wertung = CByte(crypt(sin, False))
    Next sct

    For ect = 0 To k.count - 1
        sin = sr.ReadLine()
        k.schüler(ect).Name = crypt(sin, False)
        sin = sr.ReadLine()
        k.schüler(ect).tag = CLng(crypt(sin, False))

        For sct = 0 To k.NBspalten.count - 1
            
            sin = sr.ReadLine()

            k.schüler(ect).noten(sct).wert = crypt(sin, False)

            sin = sr.ReadLine()
            k.schüler(ect).noten(sct).kommentar = crypt(sin, False)
        Next sct
    Next ect

    Finally
    sr.Close()
    fs.Close()
    sr.Dispose()
    fs.Dispose()
    End Try
    Return True
End Function 'hat funktioniert; laden
Public Function klasse_speichern(ByRef k As klasse, ByVal fname As String) As Boolean
    Dim ect, sct As Integer
    Dim sin As String


    Dim fs As New IO.FileStream(fname, IO.FileMode.Create)
    Dim sw As New IO.StreamWriter(fs)

    sin = crypt(k.fach, True) 'Um die Lesbarkeit von vorn herein zu entfernen, wird direkt verschlüsselt.
    sw.WriteLine(sin)
    sin = crypt(k.kleiter, True)
    sw.WriteLine(sin)
    sin = crypt(k.count.ToString, True)
    sw.WriteLine(sin)

    sin = crypt(k.top.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.left.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.width.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.height.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.State.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.Name, True)
    sw.WriteLine(sin)
    sin = crypt(k.NBspalten.count.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.NBspalten.verhaeltnis.ToString, True)
    sw.WriteLine(sin)
    sin = crypt(k.AA.ToString, True)
    sw.WriteLine(sin)
    If k.kollegstufe Then sin = "Wahr" Else sin = "Falsch"
    sin = crypt(sin, True)
    sw.WriteLine(sin)

    sin = crypt(k.jahrgang, True)
    sw.WriteLine(sin)
    sin = crypt(k.Knummer, True)
    sw.WriteLine(sin)
    sin = crypt(k.kname, True)
    sw.WriteLine(sin)

    For sct = 0 To k.NBspalten.count - 1 'wobei -1 weiß Gott die beste Lösung ist.
        sin = crypt(k.NBspalten.spalten(sct).art.ToString, True)
        sw.WriteLine(sin)
        sin = crypt(k.NBspalten.spalten(sct).Name, True)
        sw.WriteLine(sin)
        sin = crypt(k.NBspalten.spalten(sct).kommentar, True)
        sw.WriteLine(sin)
        sin = crypt(k.NBspalten.spalten(sct).wertung.ToString, True)
        sw.WriteLine(sin)
    Next sct
    For ect = 0 To k.count - 1
        sin = crypt(k.schüler(ect).Name, True)
        sw.WriteLine(sin)
        sin = crypt(k.schüler(ect).tag.ToString, True)
        sw.WriteLine(sin)
        For sct = 0 To k.NBspalten.count - 1 'bedeutet: bis zum letzten sct
            sin = crypt(k.schüler(ect).noten(sct).wert, True)
            sw.WriteLine(sin)
            sin = crypt(k.schüler(ect).noten(sct).kommentar, True)
            sw.WriteLine(sin)
        Next sct
    Next ect
    sw.Close()
    fs.Close()
    sw.Dispose()
    fs.Dispose()
    Return True
End Function 'läuft; speichern

'======== zur Verschlüsselung

Private Function crypt(ByVal s As String, ByVal f As Boolean) As String
    Dim sin As String = ""
    Dim sout As String = ""


    Dim ct As Integer

    If f Then 'soll verschlüsselt werden
        For ct = Len(s) To 1 Step -1
            sin = Hex((AscW(Mid(s, ct, 1)) + (ct - 1)) Mod 256) 'damit es nicht so häßlich wird
            If Len(sin) = 1 Then sin = "0" & Right(sin, 1)
            sout = sout & sin
        Next ct
    Else 'soll entschlüsselt werden
        For ct = Len(s) - 1 To 1 Step -2
            Dim i As Integer = CInt(CDec("&H" & Mid(s, ct, 2)) - CInt((Len(s) - ct - 1) / 2))
            If i < 0 Then i = i + 256
            sout = sout & Chr(i)
        Next ct
    End If
    crypt = sout
End Function
Private Function CBool_b(ByVal a As String) As Boolean
    If LCase(a) = "true" Or LCase(a) = "wahr" Then
        Return True
    Else
        Return False
    End If
End Function
End Module
