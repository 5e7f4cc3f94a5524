''' <summary>
''' Helpers for the tests: books written into Daten through klasse_speichern, and Form1 driven as
''' a user would, through its menus, its grid and the grade overlay ip.
''' </summary>
Module Hilfen
    Public ReadOnly Daten As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Form1).Assembly.CodeBase).LocalPath), "Daten")
    Public Const Beispiel As String = "7a Mathematik"

    ''' <summary>Writes a book with one column per art (2 written, 1 oral) and one row of grades per student.</summary>
    Function BuchSchreiben(name As String, arten As Byte(), wertungen As Byte(), noten As String()(), Optional verhaeltnis As Byte = 2, Optional kollegstufe As Boolean = False, Optional kname As String = "") As String
        Dim k As klasse
        k.Name = name : k.fach = "Test" : k.kname = kname : k.kollegstufe = kollegstufe
        k.NBspalten.count = arten.Length : k.NBspalten.verhaeltnis = verhaeltnis
        ReDim k.NBspalten.spalten(arten.Length - 1)
        For c = 0 To arten.Length - 1
            k.NBspalten.spalten(c).Name = "S" & c : k.NBspalten.spalten(c).art = arten(c) : k.NBspalten.spalten(c).wertung = wertungen(c)
        Next
        k.count = noten.Length
        ReDim k.schüler(noten.Length - 1)
        For s = 0 To noten.Length - 1
            k.schüler(s).Name = "Schüler " & s
            ReDim k.schüler(s).noten(arten.Length - 1)
            For c = 0 To arten.Length - 1
                k.schüler(s).noten(c).wert = noten(s)(c)
            Next
        Next
        klasse_speichern(k, Path.Combine(Daten, name & ".dat"))
        Return name
    End Function

    ''' <summary>A copy of the shipped book, for tests that save.</summary>
    Function Kopie(name As String) As String
        File.Copy(Path.Combine(Daten, Beispiel & ".dat"), Path.Combine(Daten, name & ".dat"), True)
        Return name
    End Function

    Function Laden(name As String) As klasse
        Dim k As klasse
        ReDim k.NBspalten.spalten(49)
        ReDim k.schüler(44)
        For i = 0 To 44
            ReDim k.schüler(i).noten(49)
        Next
        klasse_laden(k, Path.Combine(Daten, name & ".dat"))
        Return k
    End Function

    ''' <summary>Starts Form1 in German and picks the book in Datei > Notenbuch öffnen.</summary>
    Function Oeffnen(buch As String) As Form1
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim f As New Form1
        f.Show()
        f.MenuItem2.PerformClick()
        For Each n As TreeNode In f.TreeView1.Nodes(0).Nodes
            If n.Text = buch Then f.TreeView1.SelectedNode = n
        Next
        Return f
    End Function

    ''' <summary>Note ändern on a cell, the entry typed into ip and confirmed with Enter.</summary>
    Sub NoteEingeben(f As Form1, zeile As Integer, spalte As Integer, eingabe As String)
        f.nf.CurrentCell = New DataGridCell(zeile, spalte)
        f.MenuItem8.PerformClick()
        f.ip.Text = eingabe
        Taste(f.ip, Keys.Enter)
    End Sub

    Sub Taste(c As Control, key As Keys)
        Aufrufen(c, GetType(Control), "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Sub Aufrufen(o As Object, typ As Type, methode As String, e As EventArgs)
        typ.GetMethod(methode, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(o, {e})
    End Sub

    ''' <summary>A private field of Form1, such as the book k or the unsaved flag speichern.</summary>
    Function Feld(f As Form1, name As String) As Object
        Return GetType(Form1).GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
    End Function

    Function Wert(f As Form1, zeile As Integer, spalte As Integer) As String
        Return CType(Feld(f, "k"), klasse).schüler(zeile).noten(spalte).wert
    End Function
End Module
