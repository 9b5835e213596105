' Keeps a logbook of fishing visits and the catches made on each, shown in two linked grids and
' stored in a semicolon-separated CSV file. The path of that file and the pick lists for waters,
' fish species and baits live in the settings file Faenge.xml. On load the settings and the
' logbook are read, the combo columns filled and the first visit's catches shown; entering a visit
' row refills the catch grid from that visit's collection. Grid edits reach the model FB only when
' a row is validated, and the ClearRowBesuche and ClearRowFaenge flags switch that off while code
' clears or removes rows. Modified records unsaved changes, and DatenSichern uses it to ask before
' closing or starting a new file. Pictures for a catch are searched through Bilder in the folder
' FB.Bilderkatalog, and the catch keeps only the file name.
Imports System.IO
Imports System.Drawing
Public Class MKFaenge
    ''' <summary>
    ''' The logbook in memory: the visits, each with its catches in FaengeCol, plus the picture
    ''' folder Bilderkatalog. Rows of DGBesuche are looked up in FB by their grid row index, and
    ''' rows of DGFaenge in the current visit's FaengeCol the same way.
    ''' </summary>
    Dim FB As New Besuche
    ''' <summary>
    ''' Read from and written to Faenge.xml, a path relative to the current directory. It holds the
    ''' data file path Datei and the arrays behind the three combo columns; the DataError handlers
    ''' add entries to these arrays in place.
    ''' </summary>
    Dim einst As New Einstellungen
    ''' <summary>
    ''' Reads and writes FB. Laden points it at FB and sets the separator, and each
    ''' SpeichernKomplett writes the whole logbook to Filename.
    ''' </summary>
    Dim CSVDaten As New CSV
    ''' <summary>
    ''' True after any stored edit, added or removed row; the save buttons and a completed load set
    ''' it back to False.
    ''' </summary>
    Dim Modified As Boolean = False

    Dim Bilder As BilderCl
    ''' <summary>
    ''' DatenSichern asks about unsaved changes, and only Cancel in that prompt keeps the form open.
    ''' </summary>
    Private Sub MKFaenge_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim cancel As Boolean
        Call DatenSichern(cancel)
        If cancel = True Then
            e.Cancel = True
            Exit Sub
        End If
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' The order matters: Laden takes its file from einst.Datei, and the combo lists are filled
    ''' before the grids so that stored values can be matched against them. A value that is still
    ''' missing raises DataError, whose handlers add it to the settings.
    ''' </summary>
    Private Sub MKFaenge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ret As Integer
        ' A nonzero result only produces a message; loading goes on with einst as it stands.
        ret = einst.Load("Faenge.xml", einst)
        If ret <> 0 Then
            Call FehlermeldungAnzeigen(Nothing, 0, 0, " Die Datei für die Einstellungen fehlt. Es wird beim nächsten Abspeichern eine erzeugt")
        End If
        Call Laden()
        Call FillComboFische()
        Call FillComboGewaesser()
        Call FillComboKoeder()
        Call BesucheAnzeigen()
        DGBesuche.Select()
        If DGBesuche.RowCount > 0 Then
            DGBesuche.Rows(0).Selected = True
        End If

        Calender.Visible = False
        ' Reset after the grids are filled, so that nothing done while filling counts as a user
        ' change.
        Modified = False
        ' Shows the first visit's catches; with no visits FaengeAnzeigen only empties the catch
        ' grid.
        Call FaengeAnzeigen(0)

    End Sub

    ''' <summary>
    ''' Rebuilds the item list of the water combo column. It runs again after the settings dialog
    ''' and after DataError has added a water.
    ''' </summary>
    Sub FillComboGewaesser()
        Dim i As Integer
        ClGewaesser.Items.Clear()
        ' The settings arrays are read from index 0 up to the first Nothing, and entries after it
        ' are ignored. An array with no Nothing at all is read whole.
        For i = 0 To Einstellungen.Anzahl(einst.Gewaesser) - 1
            ClGewaesser.Items.Add(einst.Gewaesser(i))
        Next i

    End Sub
    ''' <summary>
    ''' Only the species name goes into the list; its Korpulenz stays in einst.Fische for
    ''' GewichtBerechnen.
    ''' </summary>
    Sub FillComboFische()
        Dim i As Integer
        ClFischart.Items.Clear()
        For i = 0 To Einstellungen.Anzahl(einst.Fische) - 1
            ClFischart.Items.Add(einst.Fische(i).Fisch)
        Next i

    End Sub
    Sub FillComboKoeder()
        Dim i As Integer
        ClKoeder.Items.Clear()
        For i = 0 To Einstellungen.Anzahl(einst.Koeder) - 1
            ClKoeder.Items.Add(einst.Koeder(i))
        Next i

    End Sub

    ''' <summary>
    ''' Sets cancel to True only when the user picks Cancel in the prompt. With no changes, on No
    ''' and on Yes it is False. Yes saves the settings and the whole logbook but leaves Modified
    ''' unchanged, so the caller goes on to close the form or replace the file.
    ''' </summary>
    Private Sub DatenSichern(ByRef cancel As Boolean)
        Dim SPres As DialogResult
        cancel = False

        If Modified Then

            ' SPres is declared as DialogResult but compared with MsgBoxResult values; both enums
            ' use the same numbers for Yes, No and Cancel, so the cases match.
            SPres = MsgBox("Wollen sie die Änderungen speichern?", MsgBoxStyle.YesNoCancel)
            Select Case SPres
                Case MsgBoxResult.Cancel
                    cancel = True
                    Exit Sub
                Case MsgBoxResult.No
                    cancel = False
                    Exit Sub

                Case MsgBoxResult.Yes
                    einst.Save("Faenge.xml", einst)
                    CSVDaten.SpeichernKomplett()
                    cancel = False
                    Exit Sub
            End Select
        End If
        cancel = False
    End Sub

    Private Sub SichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SichernToolStripMenuItem.Click
        ' The settings are saved as well, so the current data file path is kept in Faenge.xml.
        einst.Save("Faenge.xml", einst)
        CSVDaten.SpeichernKomplett()
        Modified = False
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Call FileOeffnen()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        ' Application.Exit raises FormClosing on the open form, so the save prompt still appears.
        Application.Exit()
    End Sub

    Private Sub SichernAlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SichernAlsToolStripMenuItem.Click
        ' Writes the current logbook to a newly chosen file, which then becomes the data file.
        Call Neuesfile()
    End Sub

    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        Call Neu()
    End Sub

    Private Sub AuswahlenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuswahlenToolStripMenuItem.Click
        Call Einstellen()

    End Sub

    Private Sub ToolStripButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNeu.Click
        Call Neu()
    End Sub

    Private Sub ToolStripButtonSichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSichern.Click
        einst.Save("Faenge.xml", einst)
        CSVDaten.SpeichernKomplett()
        Modified = False
    End Sub

    Private Sub ToolStripButtonOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOeffnen.Click
        Call FileOeffnen()
    End Sub

    Private Sub ToolStripEinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripEinstellungen.Click
        Call Einstellen()

    End Sub

    ''' <summary>
    ''' The settings dialog gets einst and the picture folder. Only on OK are both taken back, the
    ''' combo lists rebuilt and Bilder recreated for the new folder.
    ''' </summary>
    Private Sub Einstellen()
        Dim foeinst As New FoEinstellungen
        foeinst.einst = einst
        foeinst.Bilderkatalog = FB.Bilderkatalog
        Dim Res As DialogResult = foeinst.ShowDialog
        If Res = Windows.Forms.DialogResult.OK Then
            einst = foeinst.einst
            FB.Bilderkatalog = foeinst.Bilderkatalog
            Call FillComboFische()
            Call FillComboGewaesser()
            Call FillComboKoeder()
            Bilder = New BilderCl(FB.Bilderkatalog)

            ' This also removes the "no catalog" warning that Laden or Neu may have left in
            ' TbDatei.
            Call FehlermeldungLoeschen(Nothing, 0)
        End If
    End Sub

    ''' <summary>
    ''' The user can stop the sequence at two points: Cancel in the save prompt or Cancel in the
    ''' file dialog. In both cases FB and the grids stay as they are.
    ''' </summary>
    Private Sub Neu()
        Dim retsave As Boolean
        Dim ret As Integer
        Call DatenSichern(retsave)
        If retsave Then
            Exit Sub
        End If
        ret = Neuesfile()
        If ret = 0 Then
            DGBesuche.DataSource = Nothing
            FB.Clear()
            ' After Clear the count is 0, so this block always runs. A blank Besuch is shown for
            ' one pass of BesucheAnzeigen and removed again, and the second BesucheAnzeigen then
            ' empties the grid.
            If FB.Count = 0 Then
                FB.Add(New Besuch)
                BesucheAnzeigen()
                FB.RemoveAt(0)

            End If

            BesucheAnzeigen()
            ' The flag stops the catch grid's validation handlers from storing the removed rows
            ' into the collection of the current visit.
            ClearRowFaenge = True
            DGFaenge.Rows.Clear()
            ClearRowFaenge = False

            DGBesuche.Select()
            If DGBesuche.RowCount > 0 Then
                DGBesuche.Rows(0).Selected = True
            End If


            Calender.Visible = False
            Modified = False
            ' Cleared before the save so that the new file is written without a picture folder.
            FB.Bilderkatalog = ""
            ' Neuesfile wrote the old logbook into the new file; it now holds the empty one.
            CSVDaten.SpeichernKomplett()
            Call FehlermeldungAnzeigen(Nothing, 0, 0, "Es ist noch kein Katalog für die Bilder eingestellt. Bitte bei Einstellungen wählen")

            ' A Bilder without a real folder is still needed, because the picture buttons call it
            ' without checking for Nothing.
            Bilder = New BilderCl("c:")

        End If
    End Sub

    ''' <summary>
    ''' Returns 0 after the user picked a file and 1 if the dialog was cancelled. The chosen path
    ''' becomes the data file for both CSVDaten and einst. The settings are saved so that the next
    ''' start opens this file, and the current FB is written to it at once.
    ''' </summary>
    Private Function Neuesfile() As Integer
        Dim ret As DialogResult
        Dim Fname As New SaveFileDialog()
        Fname.Filter = "CSV files|*.csv"
        Fname.FileName = ""
        ret = Fname.ShowDialog()
        If ret = Windows.Forms.DialogResult.OK Then
            TbDatei.Text = Fname.FileName
            CSVDaten.Filename = Fname.FileName
            einst.Datei = Fname.FileName
            einst.Save("Faenge.xml", einst)
            CSVDaten.SpeichernKomplett()
            Modified = False
        Else
            Return 1
        End If
        Return 0

    End Function

    Private Function FileOeffnen() As Integer
        Dim Ret As DialogResult

        ' The current data is written to the current data file before the dialog opens. This
        ' happens whether or not anything changed, and even if the dialog is then cancelled.
        CSVDaten.Filename = einst.Datei
        CSVDaten.SpeichernKomplett()

        Dim Oeffnen As New OpenFileDialog()
        Oeffnen.Filter = "CSV files|*.csv"
        Ret = Oeffnen.ShowDialog
        If Ret = Windows.Forms.DialogResult.OK Then
            TbDatei.Text = Oeffnen.FileName
            CSVDaten.Filename = Oeffnen.FileName
            einst.Datei = Oeffnen.FileName
            ' The settings are saved with the new path before Laden runs. A missing or faulty file
            ' therefore stays recorded in Faenge.xml, even though Laden then empties einst.Datei
            ' in memory.
            einst.Save("Faenge.xml", einst)
            Call Laden()
            Call BesucheAnzeigen()
            DGBesuche.Select()
            If DGBesuche.RowCount > 0 Then
                DGBesuche.Rows(0).Selected = True
            End If

            Calender.Visible = False
            Modified = False
            Call FaengeAnzeigen(0)
        Else

        End If
    End Function

    ''' <summary>
    ''' Returns the code from LadenKomplett: 0 loaded, 1 file missing, 2 file faulty. On 1 and 2
    ''' einst.Datei is emptied, so TbDatei no longer shows that path after FehlermeldungLoeschen.
    ''' Any other code shows no message, keeps the folderless Bilder and returns 0.
    ''' </summary>
    Private Function Laden() As Integer
        Dim Ret As Integer
        CSVDaten.Trennzeichen = ";"c
        CSVDaten.Filename = einst.Datei
        ' LadenKomplett works on FB through Daten, and FB.Bilderkatalog is read right after it.
        CSVDaten.Daten = FB
        Ret = CSVDaten.LadenKomplett()
        ' Bilder is created even without a folder, also when the file is missing or faulty,
        ' because BuBildSuchen_Click and BuNaechstes_Click use it without a Nothing check.
        Bilder = New BilderCl("c:")
        Select Case Ret
            Case 0
                ' With no folder set, TbDatei shows the warning instead of the file path.
                If FB.Bilderkatalog = "" Then
                    Call FehlermeldungAnzeigen(Nothing, 0, 0, "Es ist noch kein Katalog für die Bilder eingestellt. Bitte bei Einstellungen wählen")
                Else
                    Bilder = New BilderCl(FB.Bilderkatalog)
                    Call FehlermeldungLoeschen(Nothing, 0)
                    TbDatei.Text = einst.Datei
                End If
                Laden = 0

            Case 1
                Call FehlermeldungAnzeigen(Nothing, 0, 0, "Datei ist nicht vorhanden.")
                einst.Datei = ""
                Laden = 1
            Case 2
                Call FehlermeldungAnzeigen(Nothing, 0, 0, "Datei ist fehlerhaft")
                einst.Datei = ""
                Laden = 2
        End Select

    End Function

    ''' <summary>
    ''' Rebuilds the visit grid so that grid row i shows FB(i). The count column stays empty for a
    ''' visit without a catch collection.
    ''' </summary>
    Private Sub BesucheAnzeigen()
        Dim cl As Besuch
        Dim Zeile As Integer
        Zeile = 0
        ' The flag keeps the row validation handlers from checking the discarded rows or writing
        ' them back into FB.
        ClearRowBesuche = True
        DGBesuche.Rows.Clear()
        ClearRowBesuche = False
        For Each cl In FB
            DGBesuche.Rows.Add(1)
            DGBesuche.Rows(Zeile).Cells(0).Value = cl.Datum
            DGBesuche.Rows(Zeile).Cells(1).Value = cl.Gewaesser
            DGBesuche.Rows(Zeile).Cells(2).Value = cl.Startzeit
            DGBesuche.Rows(Zeile).Cells(3).Value = cl.Endezeit
            If Not cl.FaengeCol Is Nothing Then
                DGBesuche.Rows(Zeile).Cells(4).Value = cl.FaengeCol.Count
            End If
            Zeile += 1
        Next
    End Sub

    ''' <summary>
    ''' The new visit gets an empty catch collection at once, so that BuAddFisch can add to it. It
    ''' is appended to FB, while its grid row is inserted at the top with today's date.
    ''' </summary>
    Private Sub BuAddBesuch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuAddBesuch.Click
        Dim cl As New Besuch
        Dim c As New Faenge
        cl.FaengeCol = c
        FB.Add(cl)
        Try

            DGBesuche.Rows.Insert(0)
            ' The date is kept as text in the short date format of the current culture;
            ' RowValidating converts it back to a DateTime to check it.
            DGBesuche.Rows(0).Cells(0).Value = Now.ToShortDateString
            DGBesuche.Rows(0).Cells(0).Selected = True
            Modified = True


        Catch ex As Exception
            FB.RemoveAt(0)

        End Try
    End Sub

    ''' <summary>
    ''' The calendar appears only while exactly one cell in the date column is selected.
    ''' </summary>
    Private Sub DGBesuche_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGBesuche.CellEnter

        If DGBesuche.SelectedCells.Count > 1 Then
            Calender.Visible = False
            Exit Sub
        End If
        If e.ColumnIndex = 0 Then
            Calender.Visible = True
            Try
                ' An empty or unconvertible cell throws here, and the calendar keeps its previous
                ' date.
                Calender.SelectionStart = DGBesuche.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Catch ex As Exception
            End Try

        Else
            Calender.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Raised when a loaded water is not among the combo items. The water from FB is put into the
    ''' first Nothing slot of einst.Gewaesser, the list is rebuilt and the value set again, and the
    ''' cell is marked yellow. If the array has no Nothing left, IndexOf returns -1 and the
    ''' assignment throws. All other columns rethrow the error.
    ''' </summary>
    Private Sub DGBesuche_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGBesuche.DataError

        If e.ColumnIndex = 1 Then
            einst.Gewaesser(Array.IndexOf(einst.Gewaesser, Nothing)) = FB(e.RowIndex).Gewaesser
            Call FillComboGewaesser()
            DGBesuche.Rows(e.RowIndex).Cells(1).Value = FB(e.RowIndex).Gewaesser
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 1, "Das Eingelesene Gewässer ist in der Liste nicht vorhanden und es wurde ergänzt")

        Else
            e.ThrowException = True

        End If

    End Sub

    Private Sub DGBesuche_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGBesuche.RowEnter

        Call FaengeAnzeigen(e.RowIndex)
    End Sub

    ''' <summary>
    ''' The visit is removed from FB and from the grid at the same current row index, so the two
    ''' lists keep matching positions.
    ''' </summary>
    Private Sub BuRemoveBesuch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuRemoveBesuch.Click
        If DGBesuche.Rows.Count > 0 Then
            FB.RemoveAt(DGBesuche.CurrentCell.RowIndex)
            ' As with Rows.Clear, the removed row is neither checked nor copied back into FB.
            ClearRowBesuche = True
            DGBesuche.Rows.RemoveAt(DGBesuche.CurrentCell.RowIndex)
            ClearRowBesuche = False
            Modified = True
            ' The catches of the visit that is now current; with no visit left the grid is emptied.
            FaengeAnzeigen(If(DGBesuche.CurrentCell Is Nothing, 0, DGBesuche.CurrentCell.RowIndex))
        Else
            Call FehlermeldungAnzeigen(Nothing, 0, 0, "Es ist keine Zeile angewählt")

        End If

    End Sub

    ''' <summary>
    ''' Copies the committed row into FB at the same index. The cells are converted to the Besuch
    ''' fields by late binding.
    ''' </summary>
    Private Sub DGBesuche_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGBesuche.RowValidated

        If ClearRowBesuche = True Then
            Exit Sub
        End If

        FB(e.RowIndex).Datum = DGBesuche.Rows(e.RowIndex).Cells(0).Value
        FB(e.RowIndex).Gewaesser = DGBesuche.Rows(e.RowIndex).Cells(1).Value
        FB(e.RowIndex).Startzeit = DGBesuche.Rows(e.RowIndex).Cells(2).Value
        FB(e.RowIndex).Endezeit = DGBesuche.Rows(e.RowIndex).Cells(3).Value
        ' In VB a Nothing cell compares equal to "", so an untouched end time cell also marks the
        ' visit as Aktiv, and so does an empty one.
        If (DGBesuche.Rows(e.RowIndex).Cells(3).Value = "") = True Then
            FB(e.RowIndex).Aktiv = True
        Else
            FB(e.RowIndex).Aktiv = False

        End If
        Call FehlermeldungLoeschen(DGBesuche, e.RowIndex)
        Modified = True
    End Sub

    ''' <summary>
    ''' Every check runs. Each one that fails marks its cell, selects it and sets Cancel, which
    ''' keeps the user in the row. TbDatei keeps only the last message. With "" in the date cell,
    ''' the empty check fires and then the conversion of "" fails too, so the format message
    ''' remains. A Nothing date converts to the default DateTime, so only "Eingabe des Datum fehlt"
    ''' is shown.
    ''' </summary>
    Private Sub DGBesuche_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGBesuche.RowValidating
        Dim datum As DateTime
        Dim von As DateTime
        Dim bis As DateTime

        If ClearRowBesuche = True Then
            Exit Sub
        End If

        e.Cancel = False
        If DGBesuche Is Nothing Or FB.Count = 0 Then
            Exit Sub
        End If
        If (DGBesuche.Rows(e.RowIndex).Cells(1).Value = "") = True Then
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 1, "Eingabe des Gewässers fehlt")
            DGBesuche.Rows(e.RowIndex).Cells(1).Selected = True
            e.Cancel = True
        End If
        If (DGBesuche.Rows(e.RowIndex).Cells(0).Value = "") = True Then
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 0, "Eingabe des Datum fehlt")

            DGBesuche.Rows(e.RowIndex).Cells(0).Selected = True
            e.Cancel = True
        End If
        Try
            datum = DGBesuche.Rows(e.RowIndex).Cells(0).Value
        Catch ex As Exception
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 0, "Datum hat ein falsches Format (1.4.2009)")
            DGBesuche.Rows(e.RowIndex).Cells(0).Selected = True
            e.Cancel = True
        End Try
        Try
            ' Empty and Nothing time cells skip the conversion, so start and end times are
            ' optional. datum, von and bis only test the conversion, and their values are
            ' discarded.
            If (DGBesuche.Rows(e.RowIndex).Cells(2).Value <> "") = True Then
                von = DGBesuche.Rows(e.RowIndex).Cells(2).Value
            End If
        Catch ex As Exception
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 2, "Die Zeit hat ein falsches Format(8:34)")
            DGBesuche.Rows(e.RowIndex).Cells(2).Selected = True
            e.Cancel = True
        End Try
        Try
            If (DGBesuche.Rows(e.RowIndex).Cells(3).Value <> "") = True Then
                bis = DGBesuche.Rows(e.RowIndex).Cells(3).Value
            End If
        Catch ex As Exception
            Call FehlermeldungAnzeigen(DGBesuche, e.RowIndex, 3, "Die Zeit hat ein falsches Format(8:34)")
            DGBesuche.Rows(e.RowIndex).Cells(3).Selected = True
            e.Cancel = True
        End Try
    End Sub



    ''' <summary>
    ''' Writes the picked date into whichever cell is current. Setting SelectionStart in
    ''' DGBesuche_CellEnter also raises this event, so entering a date cell can rewrite its text in
    ''' the short date format.
    ''' </summary>
    Private Sub Calender_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calender.DateChanged
        If DGBesuche.Rows.Count > 0 Then
            DGBesuche.CurrentCell.Value = Calender.SelectionStart.ToShortDateString

        End If
    End Sub

    ''' <summary>
    ''' Always empties the catch grid first. It stops there when the index lies past FB or the visit
    ''' has no collection. Otherwise it fills the rows in FaengeCol order and shows the picture of
    ''' the first row.
    ''' </summary>
    Private Sub FaengeAnzeigen(ByVal Rowidx As Integer)
        Dim cl As Fang
        Dim FA As Faenge
        Dim Zeile As Integer

        Zeile = 0
        ClearRowFaenge = True
        DGFaenge.Rows.Clear()
        ClearRowFaenge = False
        If FB.Count = 0 Or Rowidx > FB.Count - 1 Then
            Exit Sub
        End If
        FA = FB(Rowidx).FaengeCol
        If FA Is Nothing Then
            Exit Sub

        End If
        For Each cl In FA
            DGFaenge.Rows.Add(1)
            DGFaenge.Rows(Zeile).Cells(0).Value = cl.Uhrzeit
            DGFaenge.Rows(Zeile).Cells(1).Value = cl.Fisch
            DGFaenge.Rows(Zeile).Cells(2).Value = cl.Laenge
            DGFaenge.Rows(Zeile).Cells(3).Value = cl.Gewicht
            DGFaenge.Rows(Zeile).Cells(4).Value = cl.Koeder
            DGFaenge.Rows(Zeile).Cells(5).Value = cl.Zurueckgesetzt
            DGFaenge.Rows(Zeile).Cells(6).Value = cl.Bild

            Zeile += 1
        Next
        Call Thumbnail(0)


    End Sub



    ''' <summary>
    ''' The new row is inserted at the top with the defaults 30, 1000 and not released; the weight
    ''' is recomputed only once a length is validated. A new Fang is appended to the current visit,
    ''' and StoreFaengeRow(0) then writes grid row 0 into position 0 of that collection. The visit's
    ''' count cell is refreshed afterwards.
    ''' </summary>
    Private Sub BuAddFisch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuAddFisch.Click
        If FB.Count = 0 Then
            Call FehlermeldungAnzeigen(Nothing, 0, 0, "Es existiert kein Besuch")
            Exit Sub
        End If
        Try
            DGFaenge.Rows.Insert(0)
            DGFaenge.Rows(0).Cells(2).Value = 30
            DGFaenge.Rows(0).Cells(3).Value = 1000
            DGFaenge.Rows(0).Cells(5).Value = False

            DGFaenge.Rows(0).Cells(0).Selected = True
            FB(DGBesuche.CurrentCell.RowIndex).FaengeCol.Add(New Fang)
            Call StoreFaengeRow(0)
            If Not FB(DGBesuche.CurrentCell.RowIndex).FaengeCol Is Nothing Then
                DGBesuche.Rows(DGBesuche.CurrentCell.RowIndex).Cells(4).Value = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol.Count
            End If


        Catch ex As Exception
            ' The catch could not be stored, so its row goes again.
            ClearRowFaenge = True
            DGFaenge.Rows.RemoveAt(0)
            ClearRowFaenge = False
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the picture column switches to picture search: the search controls appear and the
    ''' preview is blanked until a search runs. Any other column hides them again.
    ''' </summary>
    Private Sub DGFaenge_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFaenge.CellClick
        If e.ColumnIndex = 6 Then
            BuBildSuchen.Visible = True
            BuNaechstes.Visible = True
            CbFilter.Visible = True

            PbBild.ImageLocation = Nothing
            PbBild.Show()
            BuAnzeigewechsel.Visible = False
        Else
            BuBildSuchen.Visible = False
            BuNaechstes.Visible = False
            CbFilter.Visible = False
        End If
    End Sub

    Private Sub DGFaenge_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFaenge.CellValidated, DGFaenge.CellEndEdit
        If DGFaenge.Rows.Count > 0 Then
            If e.ColumnIndex = 2 Then
                ' The weight follows every validated length change and overwrites any typed
                ' weight. It uses the species in column 1, so an unknown species gives 0.
                ' CellEndEdit follows the commit of the typed length, which Mono's CellValidated
                ' precedes.
                DGFaenge.Rows(e.RowIndex).Cells(3).Value = GewichtBerechnen(DGFaenge.Rows(e.RowIndex).Cells(1).Value, DGFaenge.Rows(e.RowIndex).Cells(2).Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the visit grid's handler, for species in column 1 and baits in column 4. The
    ''' value comes from the current visit's catch at the same row index. Here the added species
    ''' gets only its name.
    ''' </summary>
    Private Sub DGFaenge_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGFaenge.DataError

        Select Case e.ColumnIndex
            Case 1
                einst.Fische(Array.IndexOf(einst.Fische, Nothing)).Fisch = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol(e.RowIndex).Fisch
                Call FillComboFische()
                DGFaenge.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol(e.RowIndex).Fisch
                Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 1, "Die eingelesene Fischart ist nicht in der Liste und wurde ergänzt")

            Case 4
                einst.Koeder(Array.IndexOf(einst.Koeder, Nothing)) = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol(e.RowIndex).Koeder
                Call FillComboKoeder()
                DGFaenge.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol(e.RowIndex).Koeder
                Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 4, "Der eingelesene Köder ist nicht in der Liste und wurde ergänzt")


            Case Else
                e.ThrowException = True
        End Select
    End Sub


    ''' <summary>
    ''' The catch is removed from the current visit's collection and from the grid at the catch
    ''' grid's current row index, and then the visit's count cell is updated.
    ''' </summary>
    Private Sub BuRemoveFisch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuRemoveFisch.Click
        If DGFaenge.Rows.Count > 0 Then
            FB(DGBesuche.CurrentCell.RowIndex).FaengeCol.RemoveAt(DGFaenge.CurrentCell.RowIndex)
            ClearRowFaenge = True
            DGFaenge.Rows.RemoveAt(DGFaenge.CurrentCell.RowIndex)
            ClearRowFaenge = False
            Modified = True
            If Not FB(DGBesuche.CurrentCell.RowIndex).FaengeCol Is Nothing Then
                DGBesuche.Rows(DGBesuche.CurrentCell.RowIndex).Cells(4).Value = FB(DGBesuche.CurrentCell.RowIndex).FaengeCol.Count
            End If
        Else
            Call FehlermeldungAnzeigen(Nothing, 0, 0, "Zum Löschen eine Zeile markieren")
        End If

    End Sub

    ''' <summary>
    ''' Mono's DataGridView raises no RowValidating and RowValidated. There RowLeave, raised after
    ''' the edit is committed whenever the current cell moves, runs both, and the row is stored
    ''' only when its checks pass; a failed check can't keep the focus in the row.
    ''' </summary>
    Private Sub DGBesuche_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGBesuche.RowLeave
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Pruefung As New DataGridViewCellCancelEventArgs(e.ColumnIndex, e.RowIndex)
        Call DGBesuche_RowValidating(sender, Pruefung)
        If Not Pruefung.Cancel Then Call DGBesuche_RowValidated(sender, e)
    End Sub

    ''' <summary>
    ''' The same Mono-only path as DGBesuche_RowLeave, for the catch grid.
    ''' </summary>
    Private Sub DGFaenge_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFaenge.RowLeave
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Pruefung As New DataGridViewCellCancelEventArgs(e.ColumnIndex, e.RowIndex)
        Call DGFaenge_RowValidating(sender, Pruefung)
        If Not Pruefung.Cancel Then Call DGFaenge_RowValidated(sender, e)
    End Sub

    Private Sub DGFaenge_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFaenge.RowValidated
        If ClearRowFaenge = True Then
            Exit Sub
        End If
        Call StoreFaengeRow(e.RowIndex)
        Call FehlermeldungLoeschen(DGFaenge, e.RowIndex)
    End Sub

    ''' <summary>
    ''' The row validation handlers return at once while these flags are True. Code sets them around
    ''' every row clear or removal.
    ''' </summary>
    Private ClearRowBesuche As Boolean = False
    Private ClearRowFaenge As Boolean = False

    ''' <summary>
    ''' Builds a new Fang from the seven cells and replaces the element at rowidx of the visit that
    ''' is current in DGBesuche. The cell values are converted to the Fang fields by late binding.
    ''' </summary>
    Private Sub StoreFaengeRow(ByVal rowidx As Integer)
        Dim f As New Fang
        f.Uhrzeit = DGFaenge.Rows(rowidx).Cells(0).Value
        f.Fisch = DGFaenge.Rows(rowidx).Cells(1).Value
        f.Laenge = DGFaenge.Rows(rowidx).Cells(2).Value
        f.Gewicht = DGFaenge.Rows(rowidx).Cells(3).Value
        f.Koeder = DGFaenge.Rows(rowidx).Cells(4).Value
        f.Zurueckgesetzt = DGFaenge.Rows(rowidx).Cells(5).Value
        f.Bild = DGFaenge.Rows(rowidx).Cells(6).Value
        FB(DGBesuche.CurrentCell.RowIndex).FaengeCol(rowidx) = f
        Modified = True


    End Sub

    ''' <summary>
    ''' Weight = length³ × Korpulenz / 100, rounded down to whole hundreds. If a species appears
    ''' twice, the loop keeps the last match. A length that can't be converted to Integer throws
    ''' while the caller's arguments are converted.
    ''' </summary>
    Private Function GewichtBerechnen(ByVal Fischart As String, ByVal NuLaenge As Integer) As Integer
        Dim NuGewicht As Single
        Dim Korpulenz As Single
        Dim i As Integer
        Dim ok As Boolean = False
        For i = 0 To Einstellungen.Anzahl(einst.Fische) - 1
            If einst.Fische(i).Fisch = Fischart Then
                Korpulenz = einst.Fische(i).Korpulenz
                ok = True
            End If
        Next i
        If ok = True Then


            NuGewicht = (NuLaenge ^ 3 * Korpulenz / 100)
            ' With length 30 and Korpulenz 1.2: 27000 × 1.2 / 100 = 324, Int(3.24) = 3, so the
            ' result is 300.
            Return (Int(NuGewicht / 100)) * 100
        End If


    End Function

    ''' <summary>
    ''' Checks that species, length and weight are present and that the time converts. Comparing an
    ''' Object with Nothing also matches an empty string and, for a numeric value, zero, so such
    ''' cells count as missing. A Nothing time converts to the default DateTime and passes, while a
    ''' cell holding "" fails the conversion.
    ''' </summary>
    Private Sub DGFaenge_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DGFaenge.RowValidating
        Dim datum As DateTime

        e.Cancel = False
        If ClearRowFaenge = True Then
            Exit Sub
        End If
        If (DGFaenge.Rows(e.RowIndex).Cells(1).Value = "") = True Then
            Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 1, "Eingabe des Fischart fehlt")
            DGFaenge.Rows(e.RowIndex).Cells(1).Selected = True
            e.Cancel = True
        End If
        If (DGFaenge.Rows(e.RowIndex).Cells(2).Value = Nothing) = True Then
            Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 2, "Eingabe des Länge fehlt")
            DGFaenge.Rows(e.RowIndex).Cells(2).Selected = True
            e.Cancel = True
        End If
        If (DGFaenge.Rows(e.RowIndex).Cells(3).Value = Nothing) = True Then
            Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 3, "Eingabe des Gewicht fehlt")
            DGFaenge.Rows(e.RowIndex).Cells(3).Selected = True
            e.Cancel = True
        End If


        Try
            datum = DGFaenge.Rows(e.RowIndex).Cells(0).Value
        Catch ex As Exception
            Call FehlermeldungAnzeigen(DGFaenge, e.RowIndex, 0, "Die Zeit hat ein falsches Format(8:34)")
            DGFaenge.Rows(e.RowIndex).Cells(0).Selected = True
            e.Cancel = True
        End Try

    End Sub

    Private Sub DGFaenge_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGFaenge.RowEnter
        Call Thumbnail(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Hides the picture search controls and then shows either the stored picture of the row or an
    ''' empty preview with the size toggle hidden.
    ''' </summary>
    Private Sub Thumbnail(ByVal RowIdx As Integer)
        LaDatum.Text = ""
        BuBildSuchen.Visible = False
        BuNaechstes.Visible = False
        CbFilter.Visible = False

        If DGFaenge Is Nothing Then
            Exit Sub

        End If
        If DGFaenge.Rows.Count = 0 Then
            PbBild.ImageLocation = Nothing
            PbBild.Show()
            BuAnzeigewechsel.Visible = False
            Exit Sub
        End If


        ' Nothing <> "" is False in VB, so an empty picture cell also takes the blank branch
        ' below.
        If DGFaenge.Rows(RowIdx).Cells(6).Value <> "" Then
            ' Column 6 holds only the file name, and the folder is always taken from
            ' FB.Bilderkatalog. Changing the folder therefore changes which file is shown. A file
            ' that can't be loaded there shows the error image.
            Try
                PbBild.ImageLocation = IO.Path.Combine(FB.Bilderkatalog, DGFaenge.Rows(RowIdx).Cells(6).Value)
            Catch ex As Exception
                PbBild.Image = PbBild.ErrorImage
            End Try
            PbBild.Show()
            BuAnzeigewechsel.Visible = True
            ' Under Mono the button would otherwise lie below the picture.
            BuAnzeigewechsel.BringToFront()
            Exit Sub
        End If

        PbBild.ImageLocation = Nothing
        PbBild.Show()
        BuAnzeigewechsel.Visible = False
    End Sub

    Private Sub BuBildSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuBildSuchen.Click
        ' Searches pictures for the date in column 0 of the current visit, using the filter set
        ' through CbFilter, and shows the first match.
        Bilder.SucheBilder(DGBesuche.Rows(DGBesuche.CurrentRow.Index).Cells(0).Value)
        PbBild.ImageLocation = Bilder.getCurrent
        PbBild.Show()

        If Bilder.getCurrent() Is Nothing Then
            LaDatum.Text = "kein Bild gefunden"
        Else
            LaDatum.Text = Bilder.getCurrentDate
            BuAnzeigewechsel.Visible = True
        End If


    End Sub

    Private Sub BuNaechstes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuNaechstes.Click
        PbBild.ImageLocation = Bilder.getNext
        PbBild.Show()
        LaDatum.Text = Bilder.getCurrentDate
    End Sub

    ''' <summary>
    ''' Works only in search mode, that is while BuBildSuchen is visible. The file name of the
    ''' picture found, without its folder, goes into column 6 of the current catch, is stored, and
    ''' search mode ends.
    ''' </summary>
    Private Sub PbBild_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PbBild.DoubleClick
        If PbBild.ImageLocation Is Nothing Then
            Exit Sub
        End If
        If BuBildSuchen.Visible = True Then
            Dim BildInfo As FileInfo = New FileInfo(Bilder.getCurrent)
            If DGFaenge.Rows.Count > 0 Then
                DGFaenge.Rows(DGFaenge.CurrentRow.Index).Cells(6).Value = BildInfo.Name
                Call StoreFaengeRow(DGFaenge.CurrentRow.Index)
            End If

            BuBildSuchen.Visible = False
            BuNaechstes.Visible = False
            CbFilter.Visible = False
        Else
        End If
    End Sub

    Private Sub CbFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbFilter.TextChanged
        If Bilder Is Nothing Then
            Exit Sub
        End If
        ' Any other text leaves the filter unchanged.
        Select Case CbFilter.Text
            Case "alle"
                Bilder.Filter = BilderCl.FilterEnum.alle
            Case "neueres Datum"
                Bilder.Filter = BilderCl.FilterEnum.alleSpaeter
            Case "gleiches Datum"
                Bilder.Filter = BilderCl.FilterEnum.alleGenau
        End Select

    End Sub
    Private grossesBild As Boolean = False
    ''' <summary>
    ''' Toggles between the small preview and a view filling most of the form. The button sits near
    ''' the picture's lower right corner: large, Right = 12 + 770 = 782 and Bottom = 70 + 577 = 647,
    ''' so the button goes to 757, 622. Small, it is fixed at 736, 616 against Right 760 and Bottom
    ''' 640.
    ''' </summary>
    Private Sub BuAnzeigewechsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuAnzeigewechsel.Click
        If grossesBild Then
            'Bild verkleinern

            PbBild.Left = 600
            PbBild.Top = 520
            PbBild.Width = 160
            PbBild.Height = 120
            BuAnzeigewechsel.Top = 616
            BuAnzeigewechsel.Left = 736

            grossesBild = False
        Else
            PbBild.Left = 12
            PbBild.Top = 70
            PbBild.Width = 770
            PbBild.Height = 577
            BuAnzeigewechsel.Left = PbBild.Right - 25
            BuAnzeigewechsel.Top = PbBild.Bottom - 25
            grossesBild = True

        End If
    End Sub

    ''' <summary>
    ''' TbDatei doubles as the status line: the message replaces the file path in yellow. With a
    ''' grid given, the cell turns yellow as well and stays so until FehlermeldungLoeschen runs for
    ''' that row.
    ''' </summary>
    Private Sub FehlermeldungAnzeigen(ByRef tab As DataGridView, ByVal rowidx As Integer, ByVal colidx As Integer, ByVal FehlerText As String)
        If Not (tab Is Nothing) Then
            tab.Rows(rowidx).Cells(colidx).Style.BackColor = Color.Yellow
        End If

        TbDatei.Text = FehlerText
        TbDatei.BackColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Turns every cell of the row white and puts the data file path back in TbDatei with the
    ''' form's background colour.
    ''' </summary>
    Private Sub FehlermeldungLoeschen(ByRef tab As DataGridView, ByVal rowidx As Integer)
        If Not (tab Is Nothing) Then
            Dim cel As DataGridViewCell
            For Each cel In tab.Rows(rowidx).Cells
                cel.Style.BackColor = Color.White

            Next
        End If

        TbDatei.Text = einst.Datei
        TbDatei.BackColor = BackColor

    End Sub

    Private Sub FanglisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FanglisteToolStripMenuItem.Click
        ' Shows the catch list over FB as a modal dialog; the toolbar button does the same.
        Dim fl As New Fangliste
        fl.FB = FB
        fl.ShowDialog()


    End Sub

    Private Sub BesucheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BesucheToolStripMenuItem.Click

        ' Shows the visit list over FB as a modal dialog; the toolbar button does the same.
        Dim bl As New Besuchsliste
        bl.FB = FB
        bl.ShowDialog()
    End Sub

    Private Sub ToolStripButtonFangliste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFangliste.Click

        Dim fl As New Fangliste
        fl.FB = FB
        fl.ShowDialog()

    End Sub

    Private Sub ToolStripButtonBesuche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonBesuche.Click

        Dim bl As New Besuchsliste
        bl.FB = FB
        bl.ShowDialog()

    End Sub

End Class
