''' <summary>
''' A dialog that lists visits from FB per body of water, with one count and the rounded hours for
''' each visit, and prints that table. Load sets the value names and the cell layout once. Each
''' activation clears and refills the table, then enlarges the form so the table fits. The print
''' button lets the user pick a printer and prints the table in landscape under a bold heading.
''' </summary>
Public Class Besuchsliste
    Public FB As New Besuche
    Public Summen As PVTabelleCl

    Private Sub FillBesuch()

        ' Activated runs again every time the form regains focus, so the table must be emptied
        ' first or each visit would be added once more.
        PvTabelleCtl1.Tabelle.Clear()
        Dim z As Besuch
        For Each z In FB
            ' Values go in the order count, then hours, which matches the value names added in
            ' Load.
            Dim w As New Wertecl
            w.add(1)
            Dim end1 As New DateTime
            Dim start1 As New DateTime
            ' Hours only when both times are given: a visit without start or end, such as one
            ' still active, counts with 0 hours.
            If z.Startzeit <> "" And z.Endezeit <> "" Then
                end1 = DateTime.Parse(z.Endezeit)
                start1 = DateTime.Parse(z.Startzeit)
            End If
            Dim diff As TimeSpan
            diff = end1.Subtract(start1)
            ' CInt rounds to the nearest hour, for example 9:00 to 10:40 is 1.67 hours and adds 2.
            w.add(CInt(diff.TotalHours))

            PvTabelleCtl1.Tabelle.addTo(z.Gewaesser, "Besuche", w)
        Next
        PvTabelleCtl1.Refresh()
        ' Keeps at least 100 pixels of height and 50 of width beyond the table.
        If (Me.Height - PvTabelleCtl1.Height < 100) Then Me.Height = PvTabelleCtl1.Height + 100
        If (Me.Width - PvTabelleCtl1.Width < 50) Then Me.Width = PvTabelleCtl1.Width + 50
        Me.Refresh()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub Besuchsliste_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FillBesuch()

    End Sub

    Private Sub Besuchsliste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order here must stay in step with the order of the w.add calls in FillBesuch.
        PvTabelleCtl1.Tabelle.Wertenamen.Add("Anzahl")
        PvTabelleCtl1.Tabelle.Wertenamen.Add("Stunden")
        PvTabelleCtl1.Spaltenbreite = 70
        PvTabelleCtl1.Zeilenhoehe = 25
        PvTabelleCtl1.RandZelleSeite = 3
        PvTabelleCtl1.RandZelleOben = 5

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PvTabelleCtl1.print(e.Graphics, 50, 20, 8)
        Using Schrift As New Drawing.Font("Arial", 14, Drawing.FontStyle.Bold)
            e.Graphics.DrawString("Besuche", Schrift, Brushes.Black, 10, 10)
        End Using
    End Sub

    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        e.PageSettings.Landscape = True
    End Sub

    Private Sub BuDrucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuDrucken.Click
        Dim pdg As New PrintDialog
        pdg.Document = PrintDocument1
        Dim ergeb As DialogResult
        ergeb = pdg.ShowDialog
        If ergeb = DialogResult.OK Then
            ' Prints only after the user confirms the dialog, using the printer chosen there.
            PrintDocument1.Print()
        End If

    End Sub
End Class
