Imports Microsoft.WindowsCE.Forms

''' <summary>
''' Checks the unsaved-changes question (Panel2) and screen rotation. Tests that save first copy the
''' shipped book with Kopie, so the sample stays unchanged.
''' </summary>
Public Class SpeichernTests
    ' Close, exit and open, each with what the program shows once the action is carried out.
    Private Shared ReadOnly Aktionen As (Menue As Func(Of Form1, MenuItem), Danach As Func(Of Form1, Boolean))() = {
        (Function(f) f.MenuItem3, Function(f) Not f.nf.Visible AndAlso Not f.MenuItem3.Enabled AndAlso f.MenuItem1.Enabled),
        (Function(f) f.MenuItem5, Function(f) f.IsDisposed),
        (Function(f) f.MenuItem2, Function(f) f.TreeView1.Visible AndAlso f.Controls.GetChildIndex(f.TreeView1) = 0)}

    <Fact>
    Sub Speichern_schreibt_Note_und_Kommentar_und_loescht_die_Markierung()
        ' The saved file is read back from disk. The grade 5 is stored as "5 ", and the comment is
        ' in book column 2.
        Dim f = Oeffnen(Kopie("Gespeichert"))
        NoteEingeben(f, 0, 1, "5")
        f.nf.CurrentCell = New DataGridCell(0, 3)
        f.MenuItem7.PerformClick()
        f.TextBox1.Text = "krank"
        f.Button1.PerformClick()
        f.MenuItem10.PerformClick()
        Dim k = Laden("Gespeichert")
        Assert.Equal("5 ", k.schüler(0).noten(0).wert)
        Assert.Equal("krank", k.schüler(0).noten(2).kommentar)
        Assert.False(Feld(f, "speichern"))
        f.Dispose()
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Sub Ja_speichert_Nein_verwirft_und_dann_folgt_die_Aktion(ja As Boolean)
        ' A fresh copy is made for each action, so answering No leaves the original "2 " on disk.
        ' The question appears before the action, even before the book list for open.
        For Each a In Aktionen
            Dim f = Oeffnen(Kopie("Frage"))
            NoteEingeben(f, 0, 1, "5")
            a.Menue(f).PerformClick()
            Assert.True(f.Panel2.Visible)
            Assert.False(f.TreeView1.Visible Or f.Laden_abbrechen.Visible)
            If ja Then f.Button4.PerformClick() Else f.Button5.PerformClick()
            Assert.True(a.Danach(f))
            Assert.Equal("", f.MenuItem16.Text)
            Assert.Equal(If(ja, "5 ", "2 "), Laden("Frage").schüler(0).noten(0).wert)
            f.Dispose()
        Next
    End Sub

    <Fact>
    Sub Abbrechen_kehrt_zum_offenen_ungespeicherten_Buch_zurueck()
        ' Button6 returns to the open book unsaved, so the shipped file is not written.
        Dim f = Oeffnen(Beispiel)
        NoteEingeben(f, 0, 1, "5")
        f.MenuItem3.PerformClick()
        Assert.False(f.nf.Enabled)
        f.Button6.PerformClick()
        Assert.False(f.Panel2.Visible)
        Assert.True(f.nf.Visible And f.nf.Enabled)
        Assert.Equal("7a (Mathematik)", f.MenuItem16.Text)
        Assert.True(Feld(f, "speichern"))
        f.Dispose()
    End Sub

    <Fact>
    Sub Ohne_Aenderungen_handeln_Schliessen_Ende_und_Oeffnen_sofort()
        ' With no unsaved change, each action runs at once, without the question.
        For Each a In Aktionen
            Dim f = Oeffnen(Beispiel)
            a.Menue(f).PerformClick()
            Assert.False(f.Panel2.Visible)
            Assert.True(a.Danach(f))
            f.Dispose()
        Next
    End Sub

    <Fact>
    Sub Drehen_nur_mit_offenem_Buch_und_zurueck_beim_Verlassen()
        Dim f As New Form1
        f.Show()
        ' OnDeactivate is protected and is reached by reflection. It puts the shared orientation
        ' back to Angle0 before the no-book check.
        Aufrufen(f, GetType(Form), "OnDeactivate", EventArgs.Empty)
        f.MenuItem16.PerformClick()
        Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
        f.Dispose()
        f = Oeffnen(Beispiel)
        Dim folge As New List(Of ScreenOrientation)
        For i = 1 To 4
            ' Each click turns 0 → 90 → 270 → 0, starting from Angle0.
            f.MenuItem16.PerformClick()
            folge.Add(SystemSettings.ScreenOrientation)
        Next
        Assert.Equal("Angle90 Angle270 Angle0 Angle90", String.Join(" ", folge))
        Aufrufen(f, GetType(Form), "OnDeactivate", EventArgs.Empty)
        Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
        f.MenuItem16.PerformClick()
        f.MenuItem3.PerformClick()
        ' With no book open, the click leaves the orientation at 90. Only exiting turns it back to
        ' 0.
        f.MenuItem16.PerformClick()
        Assert.Equal(ScreenOrientation.Angle90, SystemSettings.ScreenOrientation)
        f.MenuItem5.PerformClick()
        Assert.Equal(ScreenOrientation.Angle0, SystemSettings.ScreenOrientation)
    End Sub
End Class
