Imports System.IO

Public Class BilderTests
    <Fact>
    Public Sub DasBildEinesFangesWirdGezeigtKleinUndGross()
        Dim Pfad As String = Ordner()
        ' Bild writes a 20×10 JPEG that carries this EXIF date.
        Bild(Path.Combine(Pfad, "fang.jpg"), "2009:04:02 08:34:00")
        Einstellungen(DatenDatei(Pfad, Pfad,
            NeuerBesuch("2.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900, "fang.jpg"))), "See")
        ' The settings name the data file, so the form loads it and shows the first catch with its
        ' picture.
        Dim Form As MKFaenge = Starten()

        ' A width of 20 is the width of the bitmap Bild wrote, so the file itself was loaded and
        ' not a placeholder.
        Assert.Equal(20, Form.PbBild.Image.Width)
        Assert.True(Form.BuAnzeigewechsel.Visible)
        ' Each click toggles the picture box, here first to 770 wide and then back to 160.
        Form.BuAnzeigewechsel.PerformClick()
        Assert.Equal(770, Form.PbBild.Width)
        Form.BuAnzeigewechsel.PerformClick()
        Assert.Equal(160, Form.PbBild.Width)
    End Sub

    <Fact>
    Public Sub EinFehlendesBildZeigtDasFehlerbild()
        Dim Pfad As String = Ordner()
        Einstellungen(DatenDatei(Pfad, Pfad,
            NeuerBesuch("2.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900, "fehlt.jpg"))), "See")
        Dim Form As MKFaenge = Starten()

        Assert.Equal(1, Form.DGFaenge.Rows.Count)
        ' For a missing file, the picture box shows the very ErrorImage object it holds, while the
        ' catch row is still listed.
        Assert.Same(Form.PbBild.ErrorImage, Form.PbBild.Image)
    End Sub

    <Fact>
    Public Sub OhneDatendateiFindetDieSucheKeinBild()
        ' With no settings file there is no data file and no picture folder to search.
        Einstellungen(Nothing)
        Dim Form As MKFaenge = Starten()
        Form.BuAddBesuch.PerformClick()
        Form.BuAddFisch.PerformClick()
        ' Setting CurrentCell raises no CellClick, so OnCellClick is called the way a real click
        ' into the picture column (column 6) would call it.
        Form.DGFaenge.CurrentCell = Form.DGFaenge.Rows(0).Cells(6)
        Ausloesen(Form.DGFaenge, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
        Form.BuBildSuchen.PerformClick()
        ' The search reports its result in LaDatum.
        Assert.Equal("kein Bild gefunden", Form.LaDatum.Text)
    End Sub

    <Fact>
    Public Sub DieSucheLiestJedesBildNachSeinemEigenenDatumseintrag()
        Dim Pfad As String = Ordner()
        Bild(Path.Combine(Pfad, "kamera.jpg"), "2009:04:01 08:34:00")
        ' one picture without any date, one whose date is its only tag
        Call New Bitmap(20, 10).Save(Path.Combine(Pfad, "ohnedatum.jpg"), Imaging.ImageFormat.Jpeg)
        ' With NurDatum True, the file's only EXIF tag is the date.
        Bild(Path.Combine(Pfad, "nurdatum.jpg"), "2009:04:01 09:00:00", True)
        Einstellungen(DatenDatei(Pfad, Pfad,
            NeuerBesuch("1.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900))), "See")
        Dim Form As MKFaenge = Starten()
        Form.DGFaenge.CurrentCell = Form.DGFaenge.Rows(0).Cells(6)
        Ausloesen(Form.DGFaenge, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
        Form.CbFilter.Text = "gleiches Datum"
        Form.BuBildSuchen.PerformClick()
        Dim Gefunden As New List(Of String)
        ' Three steps may repeat or wrap, so the names are collected and made distinct;
        ' ohnedatum.jpg must never turn up.
        For i As Integer = 1 To 3
            Gefunden.Add(Path.GetFileName(Form.PbBild.ImageLocation))
            Form.BuNaechstes.PerformClick()
        Next
        ' Sorted, so the order of the search does not matter.
        Assert.Equal({"kamera.jpg", "nurdatum.jpg"}, Gefunden.Distinct().OrderBy(Function(b) b).ToArray())
    End Sub

    <Fact>
    Public Sub DieSucheFindetBilderNachDemAufnahmedatumUndDerDoppelklickUebernimmtEines()
        Dim Pfad As String = Ordner()
        ' Taken the day before the visit on 1.4.2009; gleich.jpg is on the same day and neu.jpg on
        ' the day after.
        Bild(Path.Combine(Pfad, "alt.jpg"), "2009:03:31 18:00:00")
        Bild(Path.Combine(Pfad, "gleich.jpg"), "2009:04:01 08:34:00")
        Bild(Path.Combine(Pfad, "neu.jpg"), "2009:04:02 07:00:00")
        Einstellungen(DatenDatei(Pfad, Pfad,
            NeuerBesuch("1.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 40, 900))), "See")
        Dim Form As MKFaenge = Starten()
        ' a click into the picture column shows the search
        Form.DGFaenge.CurrentCell = Form.DGFaenge.Rows(0).Cells(6)
        Ausloesen(Form.DGFaenge, "OnCellClick", New DataGridViewCellEventArgs(6, 0))
        Assert.True(Form.BuBildSuchen.Visible)

        Form.CbFilter.Text = "gleiches Datum"
        Form.BuBildSuchen.PerformClick()
        ' "gleiches Datum" matches only the picture from the visit's own day.
        Assert.Equal(Path.Combine(Pfad, "gleich.jpg"), Form.PbBild.ImageLocation)
        ' Starten set the German culture, so the expected text is built with the same
        ' Date.ToString.
        Assert.Equal(New Date(2009, 4, 1, 8, 34, 0).ToString, Form.LaDatum.Text)

        ' the default filter: the visit's day and later, one after the other
        Form.CbFilter.Text = "neueres Datum"
        Form.BuBildSuchen.PerformClick()
        Dim Erstes As String = Form.PbBild.ImageLocation
        Form.BuNaechstes.PerformClick()
        Assert.Equal({"gleich.jpg", "neu.jpg"}, {Erstes, Form.PbBild.ImageLocation}.Select(Function(b) Path.GetFileName(b)).OrderBy(Function(b) b).ToArray())

        Form.CbFilter.Text = "alle"
        ' "alle" covers all three pictures; whichever one is shown after two steps is the one
        ' taken.
        Form.BuBildSuchen.PerformClick()
        Form.BuNaechstes.PerformClick()
        Form.BuNaechstes.PerformClick()
        Dim Genommen As String = Path.GetFileName(Form.PbBild.ImageLocation)
        ' The double click writes the shown file name into cell 6 of the catch and hides the
        ' search button.
        Ausloesen(Form.PbBild, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(Genommen, Form.DGFaenge.Rows(0).Cells(6).Value)
        Assert.False(Form.BuBildSuchen.Visible)
        Form.ToolStripButtonSichern.PerformClick()
        ' Bild is the last field of a Fang line, so the saved line ends with the separator
        ' followed by the name.
        Assert.Contains(";" & Genommen, File.ReadAllText(Path.Combine(Pfad, "Faenge.csv")))
    End Sub
End Class
