Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub OhneDateienNenntDieStatuszeileDieFehlendeDatei()
        ' Without a settings file the form has no data file to load.
        Einstellungen(Nothing)
        Dim Form As MKFaenge = Starten()
        Assert.Equal("MkFänge", Form.Text)
        ' Instead of a file name, the status line shows this message.
        Assert.Equal("Datei ist nicht vorhanden.", Form.TbDatei.Text)
        Assert.Equal(0, Form.DGBesuche.Rows.Count)
    End Sub

    <Fact>
    Public Sub ZeigtDieBesucheDerDateiUndDieFaengeDesErsten()
        Dim Pfad As String = Ordner()
        Dim Datei As String = DatenDatei(Pfad, Pfad,
            NeuerBesuch("2.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900), NeuerFang("9:10", "Hecht", 35, 600)),
            NeuerBesuch("1.4.2009", "Fluss", "7:00", "9:30"))
        ' These settings name the data file just written.
        Einstellungen(Datei, "See", "Fluss")
        Dim Form As MKFaenge = Starten()
        Assert.Equal(Datei, Form.TbDatei.Text)
        Assert.Equal(2, Form.DGBesuche.Rows.Count)
        Assert.Equal("2.4.2009", Form.DGBesuche.Rows(0).Cells(0).Value)
        Assert.Equal("See", Form.DGBesuche.Rows(0).Cells(1).Value)
        ' Cell 4 of a visit row holds its number of catches, here 2.
        Assert.Equal(2, Form.DGBesuche.Rows(0).Cells(4).Value)
        Assert.Equal("Fluss", Form.DGBesuche.Rows(1).Cells(1).Value)
        ' The catch grid shows the first visit's catches in file order, 8:34 first and then the
        ' 600 g one.
        Assert.Equal(2, Form.DGFaenge.Rows.Count)
        Assert.Equal("8:34", Form.DGFaenge.Rows(0).Cells(0).Value)
        Assert.Equal(600, Form.DGFaenge.Rows(1).Cells(3).Value)
    End Sub
End Class
