Public Class Fangliste
    Public FB As New Besuche

    Private Sub FillFang()

        PvTabelleCtl1.Tabelle.Clear()
        Dim z As Besuch
        Dim f As Fang
        For Each z In FB
            For Each f In z.FaengeCol
                Dim w As New Wertecl
                ' The values must stay in the order of Wertenamen: a count of 1 per catch, then
                ' its weight.
                w.add(1)
                w.add(f.Gewicht)

                PvTabelleCtl1.Tabelle.addTo(f.Fisch, z.Gewaesser, w)
            Next
        Next
        PvTabelleCtl1.Refresh()
        If (Me.Height - PvTabelleCtl1.Height < 100) Then Me.Height = PvTabelleCtl1.Height + 100
        If (Me.Width - PvTabelleCtl1.Width < 50) Then Me.Width = PvTabelleCtl1.Width + 50
        Me.Refresh()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilt on every Activated, as in Besuchsliste; the Clear in FillFang keeps catches from
    ''' being added twice.
    ''' </summary>
    Private Sub Fangliste_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FillFang()

    End Sub

    Private Sub Fangliste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PvTabelleCtl1.Tabelle.Wertenamen.Add("Anzahl")
        PvTabelleCtl1.Tabelle.Wertenamen.Add("Gewicht")
        PvTabelleCtl1.Spaltenbreite = 70
        PvTabelleCtl1.Zeilenhoehe = 25
        PvTabelleCtl1.RandZelleSeite = 3
        PvTabelleCtl1.RandZelleOben = 5

    End Sub
End Class
