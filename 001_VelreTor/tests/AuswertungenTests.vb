''' <summary>
''' Starts the main form on five visits at See and Fluss, opens each evaluation dialog from its
''' toolbar button and checks the table the dialog has filled. ImDialog is armed before the click,
''' because the click shows the dialog modally and only returns once the timer's action has pressed
''' OK. The action keeps the dialog's table in a local variable so the assertions can read it
''' afterwards. Zelle and Summe reduce a cell or a sum to its first two values: count and weight in
''' the catch list, visits and hours in the visit list.
''' </summary>
Public Class AuswertungenTests
    ''' <summary>
    ''' Reads row Zeile and column Spalte of the table and reduces the cell to its two values
    ''' through Summe.
    ''' </summary>
    Private Function Zelle(ByVal Tabelle As PVTabelleCl, ByVal Zeile As Integer, ByVal Spalte As Integer) As Integer()
        Return Summe(Tabelle(Zeile).Spalten(Spalte).Werte)
    End Function

    ''' <summary>
    ''' Only the first two values are taken, one for each of the two value names the tests check.
    ''' </summary>
    Private Function Summe(ByVal Werte As Wertecl) As Integer()
        Return New Integer() {Werte(0), Werte(1)}
    End Function

    Private Function Starten(ByVal Pfad As String) As MKFaenge
        ' Catches at See: Hecht 900 + 500 = 1400 g. At Fluss: Zander 1200 g. The three visits
        ' without catches only count in the visit list.
        Einstellungen(DatenDatei(Pfad, Pfad,
            NeuerBesuch("2.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900), NeuerFang("9:10", "Hecht", 35, 500)),
            NeuerBesuch("1.4.2009", "Fluss", "7:00", "8:00", NeuerFang("7:15", "Zander", 45, 1200)),
            NeuerBesuch("31.3.2009", "See", "18:00", "20:00"),
            NeuerBesuch("30.3.2009", "Fluss", "15:00", ""),
            NeuerBesuch("29.3.2009", "See", "", "")), "See", "Fluss")
        Return Hilfe.Starten()
    End Function

    <Fact>
    Public Sub DieFanglisteZaehltUndWiegtJeFischartUndGewaesser()
        Dim Form As MKFaenge = Starten(Ordner())
        Dim Tabelle As PVTabelleCl = Nothing
        ImDialog(Of Fangliste)(Sub(d)
                                   Tabelle = d.PvTabelleCtl1.Tabelle
                                   d.OK_Button.PerformClick()
                               End Sub)
        ' Opens Fangliste modally; the action set up above closes it with OK.
        Form.ToolStripButtonFangliste.PerformClick()

        Assert.Equal(New Object() {"Anzahl", "Gewicht"}, Tabelle.Wertenamen.ToArray())
        Assert.Equal(2, Tabelle.Count)
        Assert.Equal("Hecht", Tabelle(0).Zeilenname)
        Assert.Equal("Zander", Tabelle(1).Zeilenname)
        Assert.Equal("See", Tabelle(0).Spalten(0).Spaltenname)
        Assert.Equal("Fluss", Tabelle(0).Spalten(1).Spaltenname)
        ' Hecht at See: 2 catches, 900 + 500 = 1400 g.
        Assert.Equal({2, 1400}, Zelle(Tabelle, 0, 0))
        ' Hecht was never caught at Fluss, so that cell reads 0 and 0.
        Assert.Equal({0, 0}, Zelle(Tabelle, 0, 1))
        Assert.Equal({1, 1200}, Zelle(Tabelle, 1, 1))
        Assert.Equal({2, 1400}, Summe(Tabelle(0).SummenDerZeile.Werte))
        Assert.Equal({1, 1200}, Summe(Tabelle(1).SummenDerZeile.Werte))
        Assert.Equal({1, 1200}, Summe(Tabelle.SummeDerSpalten.Spalten(1).Werte))
        ' Grand total: 3 catches, 1400 + 1200 = 2600 g.
        Assert.Equal({3, 2600}, Summe(Tabelle.SummeDerSpalten.SummenDerZeile.Werte))
    End Sub

    <Fact>
    Public Sub DieBesuchslisteZaehltBesucheUndStundenJeGewaesser()
        Dim Form As MKFaenge = Starten(Ordner())
        Dim Tabelle As PVTabelleCl = Nothing
        ImDialog(Of Besuchsliste)(Sub(d)
                                      Tabelle = d.PvTabelleCtl1.Tabelle
                                      d.OK_Button.PerformClick()
                                  End Sub)
        Form.ToolStripButtonBesuche.PerformClick()

        ' a visit without end or without any time counts with 0 hours
        Assert.Equal("See", Tabelle(0).Zeilenname)
        ' See: 8:00–12:00 is 4 h and 18:00–20:00 is 2 h, while 29.3. has no times; so 3 visits and
        ' 6 hours.
        Assert.Equal({3, 6}, Zelle(Tabelle, 0, 0))
        Assert.Equal("Fluss", Tabelle(1).Zeilenname)
        ' Fluss: 7:00–8:00 is 1 h, and 15:00 without an end adds 0; so 2 visits and 1 hour.
        Assert.Equal({2, 1}, Zelle(Tabelle, 1, 0))
        ' Both waters together: 3 + 2 = 5 visits, 6 + 1 = 7 hours.
        Assert.Equal({5, 7}, Summe(Tabelle.SummeDerSpalten.SummenDerZeile.Werte))
    End Sub
End Class
