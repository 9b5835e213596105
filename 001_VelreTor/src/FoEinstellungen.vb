''' <summary>
''' Lets the user edit the settings lists for waters, fish species and baits, plus a folder for
''' pictures. On Load the three list controls are filled from the arrays in einst, and the text box
''' is filled from Bilderkatalog. When the form closes, every list is copied back into its cleared
''' array in display order, and the text box goes back into Bilderkatalog. A caller should therefore
''' set einst and Bilderkatalog before showing the form and read them after it closes. Fish entries
''' make a round trip as "name; factor" text, which SplitFische turns back into a record.
''' </summary>
Public Class FoEinstellungen

    Public einst As New Einstellungen


    Public Bilderkatalog As String

    ''' <summary>
    ''' Runs on every close, whatever the reason, so the edited lists always replace the earlier
    ''' contents of einst.
    ''' </summary>
    Private Sub FoEinstellungen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim iZaehler As Int32 = 0

        '-----------------------------     Gewaesser
        '
        ' Gewaesserarray vorher leeren, damit jeder Eintrag nur einmal im Array vorkommt,
        '
        With einst

            Array.Clear(.Gewaesser, 0, .Gewaesser.Length)

            iZaehler = 0
            Dim Gewaesser As String


            ' Items are written from index 0 up, so the array order matches the order shown in the
            ' list.
            For Each Gewaesser In ElbGewaesser.Items
                .Gewaesser(iZaehler) = Gewaesser
                iZaehler = iZaehler + 1
            Next

            '--------------------------------        Fische

            Array.Clear(.Fische, 0, .Fische.Length)

            iZaehler = 0
            Dim Fischart As String
            For Each Fischart In ElbFischarten.Items

                ' Each list line is parsed back into a name and a factor before it is stored.
                .Fische(iZaehler) = SplitFische(Fischart)
                iZaehler = iZaehler + 1
            Next

            '-----------------------------------   Köder

            Array.Clear(.Koeder, 0, .Koeder.Length)

            iZaehler = 0
            Dim Koeder As String


            For Each Koeder In ElbKoeder.Items
                .Koeder(iZaehler) = Koeder
                iZaehler = iZaehler + 1
            Next

        End With

        '-----------------------------------     Bilder Katalog

        Bilderkatalog = TbBilderKatalog.Text

    End Sub

    '=====================================================================
    '
    ' zerlegt den Inhalt von ElbFischarten.Items;
    '   --> Returnwerte: Fischname und Korpulenz
    '
    Private Function SplitFische(ByVal FischUndKorpulenz As String) As Einstellungen.Str_Fische

        Dim Trennstelle As Int32
        Dim rCount As Int32
        Dim sFisch, sKorpulenz As String

        ' A separator at position 0 (for example ";2") counts as not found, so the whole text
        ' becomes the name. Any exception gives an empty name with factor 1.
        Try
            '--------------------------------------
            ' den Ort des Trennzeichens feststellen
            '
            Trennstelle = FischUndKorpulenz.IndexOf(";")
            '
            ' ist das Trennzeichen in der Liste vorhanden?
            '
            If Trennstelle > 0 Then

                '--------------------------------------------------
                ' In der Liste wurde das Trennzeichen gefunden.
                ' Fischname bestimmen (kann nun aufgeteilt werden)
                '
                sFisch = FischUndKorpulenz.Substring(0, Trennstelle).Trim

                ' This is the number of characters after the separator. For "Carp; 2": length 7,
                ' separator at 4, so 7-4-1=2, Substring(5,2) gives " 2", and trimming leaves "2".
                rCount = FischUndKorpulenz.Length - Trennstelle - 1

                sKorpulenz = FischUndKorpulenz.Substring(Trennstelle + 1, rCount).Trim

                SplitFische.Korpulenz = sKorpulenz



            Else
                '-------------------------------------------------------------
                '   In der Liste wurde kein Trennzeichen gefunden.
                '   Korpulenzfaktor auf 1 setzen

                sFisch = FischUndKorpulenz
                SplitFische.Korpulenz = 1

            End If

            SplitFische.Fisch = sFisch


        Catch

            SplitFische.Fisch = ""
            SplitFische.Korpulenz = 1

        End Try

    End Function

    ''' <summary>
    ''' Restores the three lists and the picture folder that were set on the form before it was
    ''' shown.
    ''' </summary>
    Private Sub FoEinstellungen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FillGewaesser()
        FillFischart()
        FillKoeder()

        TbBilderKatalog.Text = Bilderkatalog
    End Sub

    Private Sub FillGewaesser()

        Dim iZaehler As Int32 = 0

        ElbGewaesser.ListboxName = "Gewässer"

        ' Einstellungen.Anzahl decides how many array entries are shown, starting from index 0.
        For iZaehler = 0 To Einstellungen.Anzahl(einst.Gewaesser) - 1
            ElbGewaesser.Items.Add(einst.Gewaesser(iZaehler))
        Next

        ' Listbox aufbauen
        ElbGewaesser.RefreshListbox()

    End Sub


    '=====================================================
    '
    '  Fische Ausgabe in die Listbox (Edit)
    Private Sub FillFischart()

        Dim iZaehler As Int32 = 0
        Dim sBuf As String


        ' The caption is set before items are added and the list is rebuilt.
        ElbFischarten.ListboxName = "Fischart"

        For iZaehler = 0 To Einstellungen.Anzahl(einst.Fische) - 1

            ' Builds the same "name; factor" text that SplitFische later splits at the first ";".
            sBuf = einst.Fische(iZaehler).Fisch & "; " & einst.Fische(iZaehler).Korpulenz

            ElbFischarten.Items.Add(sBuf)
        Next

        ' Listbox aufbauen
        ElbFischarten.RefreshListbox()

    End Sub

    Private Sub FillKoeder()

        Dim iZaehler As Int32 = 0

        ElbKoeder.ListboxName = "Köder"

        For iZaehler = 0 To Einstellungen.Anzahl(einst.Koeder) - 1
            ElbKoeder.Items.Add(einst.Koeder(iZaehler))
        Next

        ' Listbox aufbauen
        ElbKoeder.RefreshListbox()

    End Sub
    ''' <summary>
    ''' Only an OK result changes the text box, so cancelling keeps the previous path. The new path
    ''' reaches Bilderkatalog only when the form closes.
    ''' </summary>
    Private Sub BuAuswahl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuAuswahl.Click

        Dim BilderKatalog As New FolderBrowserDialog
        Dim result As DialogResult

        BilderKatalog.Description = "Auswahl des Ordners für die Bilder"

        result = BilderKatalog.ShowDialog()

        If result = DialogResult.OK Then
            TbBilderKatalog.Text = BilderKatalog.SelectedPath
        End If

    End Sub

End Class
