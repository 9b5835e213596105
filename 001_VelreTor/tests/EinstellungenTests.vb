''' <summary>
''' Drives FoEinstellungen through its EditListbox controls the way a user would, and checks where
''' the entries end up: the main form's lists and the dialog's einst. Each dialog is handled by
''' ImDialog, which is armed before the toolbar click that opens it modally. The dialog is kept in a
''' variable so that einst can be read after it has closed. A second opening checks that the lists
''' appear once and that the fish entries come back with their Korpulenz.
''' </summary>
Public Class EinstellungenTests
    ''' <summary>
    ''' Types each entry and clicks add, which goes through the same Hinzufuegen as Enter; an empty
    ''' entry reaches Hinzufuegen and is ignored there.
    ''' </summary>
    Private Sub Eingeben(ByVal Liste As EditListbox, ByVal ParamArray Eintraege() As String)
        For Each Eintrag As String In Eintraege
            Liste.TbEingabe.Text = Eintrag
            Liste.BuHinzufuegen.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub DieListenDesDialogsGehenInDieEinstellungenUndDieAuswahlDerTabellen()
        ' Without a settings file the dialog starts with empty lists.
        Einstellungen(Nothing)
        Dim Form As MKFaenge = Starten()
        Dim Dialog As FoEinstellungen = Nothing
        ImDialog(Of FoEinstellungen)(
            Sub(d)
                Dialog = d
                Assert.Equal("Gewässer", d.ElbGewaesser.LaName.Text)
                Eingeben(d.ElbGewaesser, "See", "Fluss")
                ' The part after the semicolon is the Korpulenz with a German decimal comma; the
                ' main form lists only the name.
                Eingeben(d.ElbFischarten, "Hecht;1,5", "Zander; 1,2", "Aal")
                ' an empty text adds nothing
                Eingeben(d.ElbKoeder, "Wurm", "", "Blinker", "Made")
                ' With the empty text skipped, the list is Wurm, Blinker, Made, so index 1 deletes
                ' Blinker.
                d.ElbKoeder.LbEintraege.SelectedIndex = 1
                d.ElbKoeder.BuLoeschen.PerformClick()
                d.BuOK.PerformClick()
            End Sub)
        Form.ToolStripEinstellungen.PerformClick()

        Assert.Equal(New Object() {"See", "Fluss"}, Form.ClGewaesser.Items.Cast(Of Object).ToArray())
        Assert.Equal(New Object() {"Hecht", "Zander", "Aal"}, Form.ClFischart.Items.Cast(Of Object).ToArray())
        Assert.Equal(New Object() {"Wurm", "Made"}, Form.ClKoeder.Items.Cast(Of Object).ToArray())
        Assert.Equal(1.5!, Dialog.einst.Fische(0).Korpulenz)
        Assert.Equal(1.2!, Dialog.einst.Fische(1).Korpulenz)
        ' without a factor the Korpulenz is 1
        Assert.Equal(1.0!, Dialog.einst.Fische(2).Korpulenz)

        ' opened again, the dialog shows the lists once
        Dim Gewaesser As Object() = Nothing
        Dim Fischarten As Object() = Nothing
        ImDialog(Of FoEinstellungen)(
            Sub(d)
                Gewaesser = d.ElbGewaesser.LbEintraege.Items.Cast(Of Object).ToArray()
                Fischarten = d.ElbFischarten.LbEintraege.Items.Cast(Of Object).ToArray()
                ' Cancel, so that this second look changes nothing.
                d.BuCancel.PerformClick()
            End Sub)
        Form.ToolStripEinstellungen.PerformClick()
        Assert.Equal(New Object() {"See", "Fluss"}, Gewaesser)
        ' Fish come back as name, semicolon, space and factor; Aal shows the default factor 1.
        Assert.Equal(New Object() {"Hecht; 1,5", "Zander; 1,2", "Aal; 1"}, Fischarten)
    End Sub

    <Fact>
    Public Sub EineVolleListeUndEinAbgebrochenerOrdnerdialogBleibenErhalten()
        Dim Pfad As String = Ordner()
        ' 31 water names, all of which must survive.
        Dim Gewaesser As String() = Enumerable.Range(1, 31).Select(Function(i) "Gewässer " & i).ToArray()
        ' All 31 names are written into the settings file.
        Einstellungen(DatenDatei(Pfad, Pfad), Gewaesser)
        Dim Form As MKFaenge = Starten()
        Assert.Equal(Gewaesser, Form.ClGewaesser.Items.Cast(Of String).ToArray())

        Dim Liste As String() = Nothing
        Dim Katalog As String = Nothing
        ImDialog(Of FoEinstellungen)(
            Sub(d)
                Liste = d.ElbGewaesser.LbEintraege.Items.Cast(Of String).ToArray()
                ' Armed before BuAuswahl opens the folder dialog, which is then closed at once.
                ImDialog(Of Windows.Forms.Form)(Sub(Ordnerwahl) Ordnerwahl.Close())
                d.BuAuswahl.PerformClick()
                Katalog = d.TbBilderKatalog.Text
                d.BuOK.PerformClick()
            End Sub)
        Form.ToolStripEinstellungen.PerformClick()
        Assert.Equal(Gewaesser, Liste)
        ' After the cancelled folder dialog, the picture folder is still Pfad, the folder written
        ' into the data file.
        Assert.Equal(Pfad, Katalog)
        ' After OK, the main form still lists all 31 waters.
        Assert.Equal(Gewaesser, Form.ClGewaesser.Items.Cast(Of String).ToArray())
    End Sub
End Class
