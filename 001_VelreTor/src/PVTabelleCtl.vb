' Draws a PVTabelleCl as a ruled grid and sizes the control to fit it. The first column,
' Spaltenbreite wide, holds the row names. Each data column and the closing Summe block is split
' into one cell per value name, so a block is Wertenamen.Count * Spaltenbreite wide. From the top,
' the rows are: the column names, a second header row with the value names only when there are
' several, one row per table entry, and then the column sums.
Imports System.Drawing.Printing
Public Class PVTabelleCtl

    Private v_Spaltenbreite As Integer
    Private v_Zeilenhoehe As Integer
    Private v_RandZelleSeite As Integer
    ''' <summary>
    ''' New does not set RandZelleSeite or RandZelleOben, so text starts at the cell corner until a
    ''' caller sets them.
    ''' </summary>
    Private v_RandZelleOben As Integer

    Public Tabelle As PVTabelleCl

    Public Sub New()

        v_Spaltenbreite = 50
        v_Zeilenhoehe = 15

        ' Tabelle is created before InitializeComponent, so it exists before any Paint.
        Tabelle = New PVTabelleCl

        Me.InitializeComponent()

    End Sub
    Public Property Zeilenhoehe() As Integer
        Get
            Return v_Zeilenhoehe
        End Get
        Set(ByVal Value As Integer)
            v_Zeilenhoehe = Value

        End Set
    End Property
    Public Property Spaltenbreite() As Integer
        Get
            Return v_Spaltenbreite
        End Get
        Set(ByVal Value As Integer)
            v_Spaltenbreite = Value
        End Set
    End Property
    Public Property RandZelleSeite() As Integer
        Get
            Return v_RandZelleSeite
        End Get
        Set(ByVal Value As Integer)
            v_RandZelleSeite = Value

        End Set
    End Property
    Public Property RandZelleOben() As Integer
        Get
            Return v_RandZelleOben
        End Get
        Set(ByVal Value As Integer)
            v_RandZelleOben = Value

        End Set
    End Property

    Private Sub PVTabelleCtl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles MyBase.Paint
        ' print reads Tabelle(0) for the column count and names, so an empty table must not reach
        ' it.
        If Tabelle.Count = 0 Then
            With e.Graphics
                Using Schrift As New Font("Arial", 14, FontStyle.Bold)
                    .DrawString("PVTabelle", Schrift, Brushes.Black, 10, 10)
                End Using
            End With
        Else
            print(e.Graphics, 0, 0, 10)
        End If
    End Sub

    ''' <summary>
    ''' Draws the table with its top left corner at randLinks, randOben and sets Width and Height to
    ''' the table size plus 5, so a call from Paint also resizes the control. All rows are laid out
    ''' with the column count and column names of row 0.
    ''' </summary>
    Public Sub print(ByRef g As Graphics, ByVal randOben As Integer, ByVal randLinks As Integer, ByVal FontSize As Integer)
        Dim Schrift As New Font("Arial", FontSize)
        Dim SchriftFett As New Font("Arial", FontSize, FontStyle.Bold)
        Dim Messwert As Integer
        Dim Hoehe As Integer
        Dim Inhalt As String
        Dim Breite As Integer
        Dim Xp1 As Integer = 1
        Dim Xp2 As Integer
        Dim Yp1 As Integer = 1
        Dim format As System.Drawing.StringFormat
        Dim MesswertS As Integer
        Dim SpaltenS As Integer
        Dim i As Integer
        Dim Spalte As PVTabelleCl.SpaltenSt
        Dim Z1 As Integer
        Dim Z As PVTabelleCl.ZeilenSt
        ' initialisiere Format - Rechtsbuendig
        format = New System.Drawing.StringFormat
        ' With Far alignment, the x given to DrawString is where the text ends, so the number
        ' positions below are right cell edges.
        format.Alignment = StringAlignment.Far

        ' Spaltenanzahl

        Breite = Spaltenbreite + (Tabelle(0).Spalten.Count + 1) * Tabelle.Wertenamen.Count * v_Spaltenbreite

        ' Berechnung der Hoehe
        '    neben der einfachen Zeilenhoehe können drei Sonderzeilen vorkommen :
        '       - za - Zeile : Anzeige der Spaltennamen, der Begriff "Summe"
        '                      und optional die Wertenamen (steht nur selten in der Zeile über der
        '                      Summe!)
        '       - deren Inhalt sich über zwei Zeilen erstreckt
        '       - eine weitere Zeile enthaelt die Spaltensummen, in der KG mit "Summe" bezeichnet
        '       - eine letzte Zeile enthaelt die Wertenamen in der KG (Laenge, Alter), allerdings nur,
        '         wenn man in der immer zusammenrechnet

        If Tabelle.Wertenamen.Count > 1 Then
            ' The height is the header rows (two with several value names, else one), plus one row
            ' per entry, plus the sum row. With 3 entries, two value names and a row height of 15
            ' this gives 2*15 + 4*15 = 90.
            Hoehe = 2 * v_Zeilenhoehe + (Tabelle.Count + 1) * v_Zeilenhoehe
        Else
            Hoehe = 1 * v_Zeilenhoehe + (Tabelle.Count + 1) * v_Zeilenhoehe
        End If

        Me.Width = Breite + 5
        Me.Height = Hoehe + 5

        ' zeichne Umrahmung Die horizontalen Linien
        ' Zeichnen der horizontalen Linien
        Z1 = randLinks + Spaltenbreite + (Tabelle(0).Spalten.Count + 1) * Tabelle.Wertenamen.Count * v_Spaltenbreite

        If Tabelle.Wertenamen.Count > 1 Then
            ' A grid of Count + 3 rows needs Count + 4 horizontal lines; in the example above, i
            ' runs from 0 to 6 and the lines lie at y 0 to 90.
            For i = 0 To Tabelle.Count + 3
                g.DrawLine(Pens.Black, randLinks, randOben + i * v_Zeilenhoehe, Z1, randOben + i * v_Zeilenhoehe)
            Next
        Else
            For i = 0 To Tabelle.Count + 2
                g.DrawLine(Pens.Black, randLinks, randOben + i * v_Zeilenhoehe, Z1, randOben + i * v_Zeilenhoehe)
            Next

        End If

        ' Die vertikalen Linien
        If Tabelle.Wertenamen.Count > 1 Then
            ' Hoehe is reused here as the absolute bottom y, now including randOben.
            Hoehe = randOben + 2 * v_Zeilenhoehe + (Tabelle.Count + 1) * v_Zeilenhoehe
        Else
            Hoehe = randOben + 1 * v_Zeilenhoehe + (Tabelle.Count + 1) * v_Zeilenhoehe
        End If
        g.DrawLine(Pens.Black, randLinks, randOben, randLinks, Hoehe)

        Xp2 = randLinks + v_Spaltenbreite
        ' There are Spalten.Count + 2 lines: one after the row-name column, one after each data
        ' block and one at the right end of the Summe block. With 3 columns, two value names and
        ' width 50 they fall at x 50, 150, 250, 350 and 450, the last one matching Breite.
        For i = 0 To Tabelle(0).Spalten.Count + 1
            g.DrawLine(Pens.Black, Xp2 + i * v_Spaltenbreite * Tabelle.Wertenamen.Count, randOben, _
                       Xp2 + i * v_Spaltenbreite * Tabelle.Wertenamen.Count, Hoehe)
        Next
        ' Sonderlinien - zuerst die Linie zwischen Summe und Wertenamen, dann die , die nur bis
        ' runter bis zur Summenzeile geht
        ' Linie bis ganz runter zur Summenzeile, bzw. bis zum ersten durchgehenden Wert
        ' aenderung 28.05.2001 , Trennlinie unter Spaltennamen und ueber Summen geht nur bis
        '                       Tabellenende
        If Tabelle.Wertenamen.Count > 1 Then
            Z1 = randOben + 2 * v_Zeilenhoehe + (Tabelle.Count + 1) * v_Zeilenhoehe
            Xp2 = randLinks + v_Spaltenbreite * 2
            ' These lines split each block into its value cells. They start one row down so that
            ' the column names in the first row span the whole block; with two value names each
            ' line lies in the middle of a block.
            For i = 0 To Tabelle(0).Spalten.Count
                g.DrawLine(Pens.Black, Xp2 + i * v_Spaltenbreite * Tabelle.Wertenamen.Count, randOben + v_Zeilenhoehe, _
                           Xp2 + i * v_Spaltenbreite * Tabelle.Wertenamen.Count, Z1)

            Next
        End If

        ' schreibe Spaltenname
        For i = 0 To Tabelle(0).Spalten.Count - 1
            Z = Tabelle(0)
            Spalte = Z.Spalten(i)
            Inhalt = Spalte.Spaltenname
            Xp1 = randLinks + v_Spaltenbreite + v_RandZelleSeite + i * Tabelle.Wertenamen.Count * v_Spaltenbreite
            Yp1 = randOben + v_RandZelleOben
            g.DrawString(Inhalt, SchriftFett, Brushes.Black, Xp1, Yp1)
        Next
        ' schreibe Summe
        Inhalt = "Summe"
        ' After the loop, i equals Spalten.Count, so Summe lands at the start of the block after
        ' the last data column.
        Xp1 = randLinks + v_Spaltenbreite + v_RandZelleSeite + i * Tabelle.Wertenamen.Count * v_Spaltenbreite
        Yp1 = randOben + v_RandZelleOben
        g.DrawString(Inhalt, SchriftFett, Brushes.Black, Xp1, Yp1)
        ' gibt es Wertenamen?
        If Tabelle.Wertenamen.Count > 1 Then
            ' ja, es muessen ganz oben die Wertenamen stehen
            For i = 0 To Tabelle(0).Spalten.Count - 1

                ' The value names are repeated under every data column but not under Summe.
                For MesswertS = 0 To Tabelle.Wertenamen.Count - 1
                    Inhalt = Tabelle.Wertenamen(MesswertS)
                    Xp1 = randLinks + v_Spaltenbreite + v_RandZelleSeite + i * Tabelle.Wertenamen.Count * v_Spaltenbreite + _
                            MesswertS * v_Spaltenbreite
                    Yp1 = randOben + v_RandZelleOben + v_Zeilenhoehe
                    g.DrawString(Inhalt, SchriftFett, Brushes.Black, Xp1, Yp1)
                Next
            Next
        End If
        If Tabelle.Wertenamen.Count > 1 Then
            ' Z1 is reused as the text top of the first data row.
            Z1 = randOben + 2 * Zeilenhoehe + v_RandZelleOben
        Else
            Z1 = randOben + 1 * Zeilenhoehe + v_RandZelleOben
        End If
        Xp2 = randLinks
        For i = 0 To Tabelle.Count - 1
            Z = Tabelle(i)
            Inhalt = Z.Zeilenname
            Xp1 = randLinks + v_RandZelleSeite
            Yp1 = Z1 + i * v_Zeilenhoehe
            g.DrawString(Inhalt, SchriftFett, Brushes.Black, Xp1, Yp1)
            ' Adding RandZelleSeite back below makes each number end on its cell's right line.
            ' With width 50, two value names, column 1 and value 0, the number ends at 100 +
            ' 1*2*50 = 200, the end of the first cell of the block from 150.
            Xp2 = randLinks + v_Spaltenbreite * 2 - v_RandZelleSeite

            ' Tabelle schreiben
            For SpaltenS = 0 To Tabelle(i).Spalten.Count - 1
                ' The cells of a column come from that column's own Werte count, while the header
                ' and the sums use Wertenamen.Count.
                For MesswertS = 0 To Tabelle(i).Spalten(SpaltenS).Werte.Count - 1
                    Messwert = Tabelle(i).Spalten(SpaltenS).Werte(MesswertS)

                    ' A zero measurement is left blank, while the sums print 0.
                    If Messwert = 0 Then
                        Inhalt = ""
                    Else
                        Inhalt = Messwert
                    End If
                    Xp1 = Xp2 + v_RandZelleSeite + _
                           SpaltenS * Tabelle.Wertenamen.Count * v_Spaltenbreite + _
                           (MesswertS) * v_Spaltenbreite
                    Yp1 = Z1 + i * v_Zeilenhoehe

                    g.DrawString(Inhalt, Schrift, Brushes.Black, Xp1, Yp1, format)
                Next

            Next
            ' Zeilensumme
            For MesswertS = 0 To Tabelle.Wertenamen.Count - 1
                Messwert = Tabelle(i).SummenDerZeile.Werte(MesswertS)
                Xp1 = Xp2 + v_RandZelleSeite + Tabelle(0).Spalten.Count * _
                        Tabelle.Wertenamen.Count * v_Spaltenbreite + MesswertS * v_Spaltenbreite
                Yp1 = Z1 + i * v_Zeilenhoehe

                g.DrawString(CStr(Messwert), SchriftFett, Brushes.Black, Xp1, Yp1, format)
            Next

        Next


        ' Spaltensummen
        Inhalt = "Summe"
        Xp1 = randLinks + v_RandZelleSeite
        ' The sum row follows the last entry. Xp2 still holds the value set in the row loop, which
        ' needs at least one entry.
        Yp1 = Z1 + Tabelle.Count * v_Zeilenhoehe
        g.DrawString(Inhalt, SchriftFett, Brushes.Black, Xp1, Yp1)
        For SpaltenS = 0 To Tabelle(0).Spalten.Count - 1
            For MesswertS = 0 To Tabelle.Wertenamen.Count - 1
                Messwert = Tabelle.SummeDerSpalten.Spalten(SpaltenS).Werte(MesswertS)
                Xp1 = Xp2 + v_RandZelleSeite + SpaltenS * Tabelle.Wertenamen.Count * v_Spaltenbreite + _
                        (MesswertS) * v_Spaltenbreite
                Yp1 = Z1 + Tabelle.Count * v_Zeilenhoehe
                g.DrawString(CStr(Messwert), SchriftFett, Brushes.Black, Xp1, Yp1, format)
            Next
        Next

        ' Summe ganz unten (Laenge/Alter)
        For MesswertS = 0 To Tabelle.Wertenamen.Count - 1
            ' The grand totals go into the Summe block of the sum row.
            Messwert = Tabelle.SummeDerSpalten.SummenDerZeile.Werte(MesswertS)
            Xp1 = Xp2 + v_RandZelleSeite + Tabelle(0).Spalten.Count * Tabelle.Wertenamen.Count * _
                    v_Spaltenbreite + MesswertS * v_Spaltenbreite
            Yp1 = Z1 + Tabelle.Count * v_Zeilenhoehe
            g.DrawString(CStr(Messwert), SchriftFett, Brushes.Black, Xp1, Yp1, format)
        Next
        Schrift.Dispose()
        SchriftFett.Dispose()
        format.Dispose()
    End Sub

End Class
