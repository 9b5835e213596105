Public Class DateiTests
    <Fact>
    Public Sub OeffnenSichertInDieDatendateiAuchWennDieStatuszeileEineMeldungZeigt()
        Dim Pfad As String = Ordner()
        ' without a picture folder the status line shows a message instead of the file name
        Dim Datei As String = DatenDatei(Pfad, "", NeuerBesuch("2.4.2009", "See", "8:00", "12:00"))
        Einstellungen(Datei, "See")
        Dim Form As MKFaenge = Starten()
        Form.BuAddBesuch.PerformClick()
        ImDialog(Of Windows.Forms.Form)(Sub(Dialog) Dialog.Close())
        Form.ToolStripButtonOeffnen.PerformClick()

        Dim Daten As New Besuche
        Assert.Equal(0, CSVDatei(Datei, Daten).LadenKomplett())
        Assert.Equal(2, Daten.Count)
    End Sub
End Class
