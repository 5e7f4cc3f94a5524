<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time, since they share Application state, the Daten files and the stored
''' screen orientation.
''' </summary>
Public Class ProgrammTests
    <Fact>
    Sub Start_zeigt_das_Hauptfenster_mit_Datei_und_Hilfe()
        ' Main runs the message loop until its form closes. Once the loop is idle, the handler
        ' records the first open form and closes it, which lets Main return.
        Dim gesehen As String = ""
        Dim h As EventHandler = Sub(s, e)
                                    ' Idle fires repeatedly, so only the first call records
                                    ' anything.
                                    If gesehen <> "" Then Exit Sub
                                    Dim f As Form = Application.OpenForms(0)
                                    gesehen = f.GetType.Name & "|" & f.Text & "|" & f.Visible & "|" & f.Menu.MenuItems(0).Text & "|" & f.Menu.MenuItems(1).Text
                                    f.Close()
                                End Sub
        ' Forms left open by a failed test would stand before the program's own.
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
        AddHandler Application.Idle, h
        Try
            Form1.Main()
        Finally
            ' The handler is removed even on failure, so later tests' idle events do not call it.
            RemoveHandler Application.Idle, h
        End Try
        Assert.Equal("Form1|W-Noten Pocket|True|Datei|Hilfe", gesehen)
    End Sub

    <Fact>
    Sub Notenbuch_oeffnen_zeigt_das_gewaehlte_Buch_im_Grid()
        ' Opening hides the book list and shows the grid. The close and save menus become enabled.
        Dim f = Oeffnen(Beispiel)
        Assert.False(f.TreeView1.Visible)
        Assert.True(f.nf.Visible)
        Assert.Equal("7a (Mathematik)", f.MenuItem16.Text)
        Assert.Equal("Müller Jörg", f.nf(1, 0))
        Assert.Equal("3-", f.nf(1, 1))
        Dim spalten = f.nf.TableStyles(0).GridColumnStyles
        Assert.Equal({"Name", "Sch 1", "Sch 2", "Mdl 1", "Mdl 2"}, Enumerable.Range(0, spalten.Count).Select(Function(i) spalten(i).HeaderText))
        Assert.True(f.MenuItem3.Enabled And f.MenuItem10.Enabled)
        f.Dispose()
    End Sub

    <Fact>
    Sub Abbrechen_schliesst_die_Liste()
        Dim f As New Form1
        f.Show()
        f.MenuItem2.PerformClick()
        Assert.True(f.TreeView1.Visible)
        Assert.Contains(Beispiel, f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Cancelling hides both the list and the cancel button and enables MenuItem1 and MenuItem6
        ' again.
        f.Laden_abbrechen.PerformClick()
        Assert.False(f.TreeView1.Visible Or f.Laden_abbrechen.Visible)
        Assert.True(f.MenuItem1.Enabled And f.MenuItem6.Enabled)
        f.Dispose()
    End Sub

    <Fact>
    Sub Gespeichertes_Buch_kommt_unveraendert_zurueck()
        ' Laden sizes the arrays for 50 columns and 45 students before reading, so the book has
        ' unused spare entries beyond its counts.
        Dim k = Laden(Beispiel)
        ' Umlauts, a comment containing a date and non-default numbers are set, to check that each
        ' field survives saving and reloading.
        k.kleiter = "Frau Größ" : k.jahrgang = "2026/27" : k.Knummer = "Q11" : k.kname = "Grundkurs"
        k.kollegstufe = True : k.AA = 3 : k.State = 2 : k.NBspalten.verhaeltnis = 1
        k.schüler(3).tag = 7 : k.schüler(3).noten(2).kommentar = "Äußerung 16.12.2026"
        k.NBspalten.spalten(1).kommentar = "Übung"
        klasse_speichern(k, Path.Combine(Daten, "Rueckweg.dat"))
        Dim g = Laden("Rueckweg")
        Assert.Equal({k.fach, k.kleiter, k.Name, k.jahrgang, k.Knummer, k.kname}, {g.fach, g.kleiter, g.Name, g.jahrgang, g.Knummer, g.kname})
        Assert.Equal({k.count, k.NBspalten.count, k.NBspalten.verhaeltnis, k.AA, k.State, k.schüler(3).tag}, {g.count, g.NBspalten.count, g.NBspalten.verhaeltnis, g.AA, g.State, g.schüler(3).tag})
        Assert.True(g.kollegstufe)
        ' Only used columns and students are compared, and each grade and column structure is
        ' compared as a whole value.
        For c = 0 To k.NBspalten.count - 1
            Assert.Equal(k.NBspalten.spalten(c), g.NBspalten.spalten(c))
            For s = 0 To k.count - 1
                Assert.Equal(k.schüler(s).Name, g.schüler(s).Name)
                Assert.Equal(k.schüler(s).noten(c), g.schüler(s).noten(c))
            Next
        Next
    End Sub

    <Fact>
    Sub Hilfe_zeigt_wnoten_htm_und_zurueck_blendet_sie_aus()
        Dim f As New Form1
        f.Show()
        ' While help is shown, MenuItem6 reads zurück and MenuItem1 is disabled. A second click
        ' undoes both.
        f.MenuItem6.PerformClick()
        Assert.True(f.WebBrowser1.Visible)
        Assert.Equal("zurück", f.MenuItem6.Text)
        Assert.False(f.MenuItem1.Enabled)
        ' Mono's WebBrowser has no engine here and keeps no Url, so the page is checked beside the program.
        Assert.True(File.Exists(Path.Combine(Daten, "..", "wnoten.htm")))
        f.MenuItem6.PerformClick()
        Assert.False(f.WebBrowser1.Visible)
        Assert.Equal("Hilfe", f.MenuItem6.Text)
        Assert.True(f.MenuItem1.Enabled)
        f.Dispose()
    End Sub
End Class
