Imports System.IO

Public Class CSVTests
    <Fact>
    Public Sub SichernUndLadenGibtBesucheUndFaengeInIhrerReihenfolgeZurueck()
        Dim Pfad As String = Ordner()
        ' NeuerFang leaves Zurueckgesetzt at its default, so setting it here checks that a True
        ' flag survives saving and loading.
        Dim Fang As Fang = NeuerFang("8:34", "Hecht", 40, 900, "fang.jpg")
        Fang.Zurueckgesetzt = True
        ' "/bilder" is stored only as text; nothing checks that such a folder exists.
        Dim Gesichert As String = DatenDatei(Pfad, "/bilder",
            NeuerBesuch("2.4.2009", "Fluss", "7:00", "", NeuerFang("7:15", "Zander", 45, 1200), Fang),
            NeuerBesuch("1.4.2009", "See", "8:00", "12:00"))

        Dim Daten As New Besuche
        ' This extra visit must be gone after loading, which proves that LadenKomplett clears
        ' Daten first.
        Daten.Add(New Besuch)
        Assert.Equal(0, CSVDatei(Gesichert, Daten).LadenKomplett())

        Assert.Equal("/bilder", Daten.Bilderkatalog)
        Assert.Equal(2, Daten.Count)
        Assert.Equal("2.4.2009", Daten(0).Datum)
        Assert.Equal("Fluss", Daten(0).Gewaesser)
        Assert.Equal("7:00", Daten(0).Startzeit)
        ' An empty end time is written as an empty field and read back as "".
        Assert.Equal("", Daten(0).Endezeit)
        Assert.Equal(2, Daten(0).FaengeCol.Count)
        ' Zander was passed before the Hecht, and the catches keep that order.
        Assert.Equal("Zander", Daten(0).FaengeCol(0).Fisch)
        Dim Geladen As Fang = Daten(0).FaengeCol(1)
        Assert.Equal("8:34", Geladen.Uhrzeit)
        Assert.Equal("Hecht", Geladen.Fisch)
        Assert.Equal(40, Geladen.Laenge)
        Assert.Equal(900, Geladen.Gewicht)
        ' "Wurm" comes from NeuerFang, which sets every test catch's bait to it.
        Assert.Equal("Wurm", Geladen.Koeder)
        Assert.True(Geladen.Zurueckgesetzt)
        Assert.Equal("fang.jpg", Geladen.Bild)
        Assert.Equal("See", Daten(1).Gewaesser)
        ' A visit without catches still gets an empty FaengeCol rather than Nothing.
        Assert.Equal(0, Daten(1).FaengeCol.Count)
    End Sub

    <Fact>
    Public Sub OhneDateinamenWirdNichtsGeschriebenUndNichtsGelesen()
        Dim Daten As New Besuche
        Daten.Add(New Besuch)
        CSVDatei("", Daten).SpeichernKomplett()
        ' Both an empty name and a missing file return 1, and Daten is cleared before that check.
        Assert.Equal(1, CSVDatei("", Daten).LadenKomplett())
        Assert.Equal(1, CSVDatei(Path.Combine(Ordner(), "fehlt.csv"), Daten).LadenKomplett())
        Assert.Equal(0, Daten.Count)
    End Sub

    ''' <summary>
    ''' The cases are an unknown record name, a Besuch line with five fields, a flag that CBool
    ''' cannot parse and a Fang line whose length is not a number.
    ''' </summary>
    <Theory>
    <InlineData("Besuche;1.4.2009;See;8:00;12:00;False")>
    <InlineData("Besuch;1.4.2009;See;8:00;12:00")>
    <InlineData("Besuch;1.4.2009;See;8:00;12:00;vielleicht")>
    <InlineData("Fang;8:34;Hecht;vierzig;900;Wurm;False;")>
    Public Sub EineFehlerhafteZeileGibt2(ByVal Zeile As String)
        Dim Gesichert As String = Path.Combine(Ordner(), "Faenge.csv")
        ' Lines are read from the end, so the valid visit is read first; the bad line before it
        ' must still stop the load with 2.
        File.WriteAllLines(Gesichert, New String() {"Bilderkatalog;", Zeile, "Besuch;2.4.2009;See;8:00;12:00;False"})
        Assert.Equal(2, CSVDatei(Gesichert, New Besuche).LadenKomplett())
    End Sub
End Class
