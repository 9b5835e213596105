Imports System.IO

Public Class TabellenTests
    ''' <summary>
    ''' Data file of the current test, set by Starten and read back by Gesichert.
    ''' </summary>
    Private Datei As String

    ''' <summary>
    ''' Writes two visits, the first with one catch, and starts the form on them.
    ''' </summary>
    Private Function Starten() As MKFaenge
        Dim Pfad As String = Ordner()
        Datei = DatenDatei(Pfad, Pfad,
            NeuerBesuch("2.4.2009", "See", "8:00", "12:00", NeuerFang("8:34", "Hecht", 35, 600)),
            NeuerBesuch("1.4.2009", "Fluss", "7:00", "9:30"))
        Einstellungen(Datei, "See", "Fluss")
        Return Hilfe.Starten()
    End Function

    ''' <summary>
    ''' Reads the saved file afresh; the result must be 0, so a save that wrote an unreadable file
    ''' fails here.
    ''' </summary>
    Private Function Gesichert() As Besuche
        Dim Daten As New Besuche
        Assert.Equal(0, CSVDatei(Datei, Daten).LadenKomplett())
        Return Daten
    End Function

    Private Sub Klicken(ByVal Tabelle As DataGridView, ByVal Zeile As Integer, ByVal Spalte As Integer)
        ' Mouse down and up at the centre of the cell, as in a real click; DoEvents lets the
        ' grid's resulting events run.
        Dim Zelle As Rectangle = Tabelle.GetCellDisplayRectangle(Spalte, Zeile, False)
        Dim Maus As New MouseEventArgs(MouseButtons.Left, 1, Zelle.X + Zelle.Width \ 2, Zelle.Y + Zelle.Height \ 2, 0)
        Ausloesen(Tabelle, "OnMouseDown", Maus)
        Ausloesen(Tabelle, "OnMouseUp", Maus)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks into the row's cells, types or picks the values and leaves the row by a click, as
    ''' the user does.
    ''' </summary>
    Private Sub Eingeben(ByVal Tabelle As DataGridView, ByVal Zeile As Integer, ByVal ParamArray Werte() As Object)
        ' A Nothing skips its column and leaves that cell unchanged.
        For Spalte As Integer = 0 To Werte.Length - 1
            If Werte(Spalte) IsNot Nothing Then
                Klicken(Tabelle, Zeile, Spalte)
                Tabelle.BeginEdit(True)
                ' Combo columns take a SelectedItem, so the value must be one of their items, such
                ' as "Fluss" from the settings; other columns take typed text.
                If TypeOf Tabelle.EditingControl Is ComboBox Then
                    CType(Tabelle.EditingControl, ComboBox).SelectedItem = Werte(Spalte)
                Else
                    Tabelle.EditingControl.Text = Werte(Spalte)
                End If
            End If
        Next
        ' Leaving the row commits the edit. With 3 rows and Zeile 0, this clicks column 4 of row
        ' 2.
        Klicken(Tabelle, Tabelle.Rows.Count - 1 - Zeile, 4)
    End Sub

    <Fact>
    Public Sub EinNeuerBesuchWirdGesichertUndGeloescht()
        Dim Form As MKFaenge = Starten()
        Form.BuAddBesuch.PerformClick()
        ' A new visit appears in the top row, dated today.
        Assert.Equal(Now.ToShortDateString, Form.DGBesuche.Rows(0).Cells(0).Value)
        Eingeben(Form.DGBesuche, 0, "3.4.2009", "Fluss", "6:00", "9:00")
        Form.ToolStripButtonSichern.PerformClick()

        Dim Daten As Besuche = Gesichert()
        ' The two visits from the file plus the new one, with the new one first.
        Assert.Equal(3, Daten.Count)
        Assert.Equal("3.4.2009", Daten(0).Datum)
        Assert.Equal("Fluss", Daten(0).Gewaesser)
        Assert.Equal("9:00", Daten(0).Endezeit)
        Assert.Equal("2.4.2009", Daten(1).Datum)

        ' the last row goes; the visit above it, with its catch, is then the current one
        Klicken(Form.DGBesuche, 2, 0)
        Form.BuRemoveBesuch.PerformClick()
        ' With row 2 gone, the row above it, index 1, is current.
        Assert.Equal(1, Form.DGBesuche.CurrentCell.RowIndex)
        Assert.Equal("8:34", Form.DGFaenge.Rows(0).Cells(0).Value)
        Form.ToolStripButtonSichern.PerformClick()
        Assert.Equal(New String() {"3.4.2009", "2.4.2009"}, Gesichert().Cast(Of Besuch).Select(Function(b) b.Datum).ToArray())

        ' then the top row; the visit below it moves up and is current, with its catch
        Klicken(Form.DGBesuche, 0, 2)
        Form.BuRemoveBesuch.PerformClick()
        Assert.Equal(0, Form.DGBesuche.CurrentCell.RowIndex)
        Assert.Equal("8:34", Form.DGFaenge.Rows(0).Cells(0).Value)
        ' with the only visit gone, the catch grid is empty
        Form.BuRemoveBesuch.PerformClick()
        Assert.Equal(0, Form.DGFaenge.Rows.Count)
    End Sub

    <Fact>
    Public Sub FehlerInEinerBesuchszeileWerdenGelbMarkiertBisSieBehobenSind()
        Dim Form As MKFaenge = Starten()
        Form.BuAddBesuch.PerformClick()
        ' Only the start time is typed, as "8:3x", and the water is left empty.
        Eingeben(Form.DGBesuche, 0, Nothing, Nothing, "8:3x")

        ' Both faulty cells are yellow, while the date cell is not.
        Assert.Equal(Color.Yellow, Form.DGBesuche.Rows(0).Cells(1).Style.BackColor)
        Assert.Equal(Color.Yellow, Form.DGBesuche.Rows(0).Cells(2).Style.BackColor)
        Assert.NotEqual(Color.Yellow, Form.DGBesuche.Rows(0).Cells(0).Style.BackColor)
        Assert.Equal("Die Zeit hat ein falsches Format(8:34)", Form.TbDatei.Text)

        ' Once the water and the time are valid, the cell turns white and the status line shows
        ' the file name again.
        Eingeben(Form.DGBesuche, 0, Nothing, "See", "8:30")
        Assert.Equal(Color.White, Form.DGBesuche.Rows(0).Cells(1).Style.BackColor)
        Assert.Equal(Datei, Form.TbDatei.Text)
    End Sub

    <Fact>
    Public Sub EinNeuerFangBekommtDasGewichtAusDerKorpulenz()
        Dim Form As MKFaenge = Starten()
        Form.BuAddFisch.PerformClick()
        ' The new catch joins the first visit, which already had one, so the count is 2.
        Assert.Equal(2, Form.DGBesuche.Rows(0).Cells(4).Value)
        ' Länge 40 with Korpulenz 1,5: 40^3 * 1,5 / 100 = 960, down to whole hundreds
        Eingeben(Form.DGFaenge, 0, "10:05", "Hecht", 40)
        Assert.Equal(900, Form.DGFaenge.Rows(0).Cells(3).Value)

        Form.ToolStripButtonSichern.PerformClick()
        ' The new catch is saved first; its 900 g tells it apart from the file's 600 g Hecht.
        Dim Fang As Fang = Gesichert()(0).FaengeCol(0)
        Assert.Equal("Hecht", Fang.Fisch)
        Assert.Equal(900, Fang.Gewicht)
    End Sub
End Class
