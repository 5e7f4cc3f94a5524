''' <summary>
''' Checks how grades, comments and results are entered and shown for an open book. Each test opens
''' a book with Oeffnen, sets nf.CurrentCell and then clicks a menu item, because the menu acts on
''' the current cell. It then reads back both the grid and the private book k. Grid column c shows
''' book column c-1, since grid column 0 holds the student names. Kolleg writes a fresh upper-school
''' book, while the other tests use the shipped sample.
''' </summary>
Public Class NotenTests
    Private Shared Function Kolleg() As String
        ' One student, one written column (07) and two oral columns (10, 12), all with weight 1
        ' and the default ratio 2.
        Return BuchSchreiben("Kolleg", {2, 1, 1}, {1, 1, 1}, {({"07", "10", "12"})}, kollegstufe:=True, kname:="Grundkurs")
    End Function

    <Fact>
    Sub Note_aendern_speichert_die_normalisierte_Note_in_Buch_und_Grid()
        Dim f = Oeffnen(Beispiel)
        f.nf.CurrentCell = New DataGridCell(1, 2)
        f.MenuItem8.PerformClick()
        Assert.True(f.ip.Visible)
        ' The overlay opens over the cell's bounds with the cell's current grade already filled
        ' in.
        Assert.Equal("4", f.ip.Text)
        Assert.Equal(f.nf.GetCellBounds(1, 2).Location, f.ip.Location)
        ' Each entry is stored as two characters: a minus moves behind the digit, a plus moves in
        ' front, a leading zero becomes a trailing blank, and two blanks clear the grade.
        For Each fall In {({"-3", "3-"}), ({"2+", "+2"}), ({"03", "3 "}), ({"  ", "  "})}
            NoteEingeben(f, 1, 2, fall(0))
            Assert.False(f.ip.Visible)
            Assert.Equal(fall(1), Wert(f, 1, 1))
            Assert.Equal(fall(1), f.nf(1, 2))
        Next
        Assert.True(Feld(f, "speichern"))
        f.Dispose()
    End Sub

    <Fact>
    Sub Falsche_Note_laesst_das_Feld_offen_und_das_Buch_unveraendert()
        Dim f = Oeffnen(Beispiel)
        ' Out-of-range digits, doubled signs, letters and lone signs are all refused, so the
        ' overlay stays open and book column 0 keeps 3-.
        For Each eingabe In {"7", "++", "x", "-", "+"}
            NoteEingeben(f, 1, 1, eingabe)
            Assert.True(f.ip.Visible)
            Assert.Equal("3-", Wert(f, 1, 0))
        Next
        ' Typed straight into the grid, a grade is not taken: the grid is read-only.
        Dim spalte = CType(f.nf.TableStyles(0).GridColumnStyles(1), DataGridTextBoxColumn)
        ' Editing the cell directly and committing with EndEdit changes neither the grid nor the
        ' book, and the unsaved flag stays False.
        f.nf.BeginEdit(spalte, 1)
        spalte.TextBox.Text = "9"
        f.nf.EndEdit(spalte, 1, False)
        Assert.Equal("3-", f.nf(1, 1))
        Assert.Equal("3-", Wert(f, 1, 0))
        Assert.False(Feld(f, "speichern"))
        f.Dispose()
    End Sub

    <Fact>
    Sub Kollegstufe_nimmt_0_bis_15_Punkte_ohne_Vorzeichen()
        Dim f = Oeffnen(Kolleg())
        ' Points 15 and 03 are kept as typed. +5 and 16 are refused, so the previous 03 stays.
        For Each fall In {({"15", "15"}), ({"03", "03"}), ({"+5", "03"}), ({"16", "03"})}
            NoteEingeben(f, 0, 1, fall(0))
            Assert.Equal(fall(1), Wert(f, 0, 0))
        Next
        f.Dispose()
    End Sub

    <Fact>
    Sub Kommentar_eingeben_Heute_Fertig_und_Abbrechen()
        Dim f = Oeffnen(Beispiel)
        ' Grid column 3 is book column 2, the first oral column. Button3 appends today's date,
        ' Button2 discards the text, and Button1 stores it and sets the unsaved flag.
        f.nf.CurrentCell = New DataGridCell(1, 3)
        f.MenuItem7.PerformClick()
        Assert.True(f.Panel1.Visible)
        Assert.Equal("Müller Jörg", f.Label1.Text)
        Assert.Equal("Spalte Mdl 1", f.Label2.Text)
        f.TextBox1.Text = "Referat "
        f.Button3.PerformClick()
        Assert.Equal("Referat " & Date.Today.ToString("dd.MM.yyyy"), f.TextBox1.Text)
        f.Button2.PerformClick()
        Assert.False(f.Panel1.Visible)
        Assert.Equal("", CType(Feld(f, "k"), klasse).schüler(1).noten(2).kommentar)
        Assert.False(Feld(f, "speichern"))
        f.MenuItem7.PerformClick()
        f.TextBox1.Text = "gut"
        f.Button1.PerformClick()
        Assert.False(f.Panel1.Visible)
        Assert.Equal("gut", CType(Feld(f, "k"), klasse).schüler(1).noten(2).kommentar)
        Assert.True(Feld(f, "speichern"))
        ' Column 0 holds names, so the comment panel does not open there.
        f.nf.CurrentCell = New DataGridCell(2, 0)
        f.MenuItem7.PerformClick()
        Assert.False(f.Panel1.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Sub Ergebnis_nach_Verhaeltnis_0_1_und_2_und_fehlender_Teil()
        ' Written 2- (counted as 2) weight 2 and 3 weight 1 give 2.33; oral 3 gives 3.00.
        For Each fall In {({"0", "3,00"}), ({"1", "2,66"}), ({"2", "2,55"})}
            ' Ratio 0 gives the oral average alone. Ratio 1 gives (2.33+3)/2 = 2.67, and ratio 2
            ' gives (2×2.33+3)/3 = 2.56. The expected 2,66 and 2,55 show the value cut to two
            ' places, not rounded. Student 1 has no oral grade, so everything but the written part
            ' reads ---.
            Dim f = Oeffnen(BuchSchreiben("Verhaeltnis" & fall(0), {2, 2, 1}, {2, 1, 1}, {({"2-", "3 ", "3 "}), ({"2 ", "3 ", "  "})}, CByte(fall(0))))
            f.nf.CurrentCell = New DataGridCell(0, 1)
            f.MenuItem13.PerformClick()
            Assert.True(f.Panel3.Visible)
            Assert.Equal("Ergebnisse für Schüler 0", f.Label5.Text)
            Assert.Equal({"2,33", "3,00", fall(1), "3"}, {f.Label9.Text, f.Label10.Text, f.Label11.Text, f.Label12.Text})
            Assert.True(f.Label12.Visible)
            f.Button7.PerformClick()
            Assert.False(f.Panel3.Visible)
            f.nf.CurrentCell = New DataGridCell(1, 1)
            f.MenuItem13.PerformClick()
            Assert.Equal({"2,33", "---", "---", "---"}, {f.Label9.Text, f.Label10.Text, f.Label11.Text, f.Label12.Text})
            f.Dispose()
        Next
    End Sub

    <Fact>
    Sub Ergebnis_in_der_Kollegstufe_als_Punkte_ohne_Notenzeile()
        ' The written part is 07, the oral part is (10+12)/2 = 11, and the total with ratio 2 is
        ' (2×7+11)/3 = 8.33, shown as 08.
        Dim f = Oeffnen(Kolleg())
        f.nf.CurrentCell = New DataGridCell(0, 1)
        f.MenuItem13.PerformClick()
        Assert.Equal({"07", "11", "08"}, {f.Label9.Text, f.Label10.Text, f.Label11.Text})
        Assert.False(f.Label12.Visible Or f.Label13.Visible)
        f.Dispose()
    End Sub

    <Fact>
    Sub Nur_muendliche_Noten_blendet_die_schriftlichen_Spalten_aus()
        Dim f = Oeffnen(Beispiel)
        Dim spalten = f.nf.TableStyles(0).GridColumnStyles
        ' MenuItem14 toggles: the first click sets the written columns to width 0, and the second
        ' restores all columns to 60.
        f.MenuItem14.PerformClick()
        Assert.True(f.MenuItem14.Checked)
        Assert.Equal({0, 0, 60, 60}, {spalten(1).Width, spalten(2).Width, spalten(3).Width, spalten(4).Width})
        f.MenuItem14.PerformClick()
        Assert.Equal({60, 60, 60, 60}, {spalten(1).Width, spalten(2).Width, spalten(3).Width, spalten(4).Width})
        f.Dispose()
    End Sub
End Class
