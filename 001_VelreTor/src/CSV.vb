Imports System.IO
''' <summary>
''' Keeps the visits and catches of a Besuche in a text file, one record a line with the fields
''' split by Trennzeichen: the picture folder first, then each visit followed by its catches.
''' </summary>
Public Class CSV
    Public Trennzeichen As Char
    Public Filename As String       ' Zugriffsname der Datei
    Public Daten As Besuche         ' die Besuche mit ihren Faengen

    ''' <summary>
    ''' Writes all of Daten to Filename; without a file name nothing is written.
    ''' </summary>
    Public Sub SpeichernKomplett()
        Dim Besuch As Besuch
        Dim Fang As Fang

        If Filename = "" Then
            Exit Sub
        End If
        Dim myStreamWriter As New StreamWriter(Filename)
        myStreamWriter.WriteLine(Zeile("Bilderkatalog", Daten.Bilderkatalog))
        For Each Besuch In Daten
            myStreamWriter.WriteLine(Zeile("Besuch", Besuch.Datum, Besuch.Gewaesser, Besuch.Startzeit, Besuch.Endezeit, Besuch.Aktiv))
            If Not Besuch.FaengeCol Is Nothing Then
                For Each Fang In Besuch.FaengeCol
                    myStreamWriter.WriteLine(Zeile("Fang", Fang.Uhrzeit, Fang.Fisch, Fang.Laenge, Fang.Gewicht, Fang.Koeder, Fang.Zurueckgesetzt, Fang.Bild))
                Next
            End If
        Next
        myStreamWriter.Close()
    End Sub

    ''' <summary>
    ''' Returns 0 when the file was read, 1 when Filename is empty or the file does not exist and 2
    ''' when a line can't be read back. Every visit gets a Faenge, empty when it has no catches.
    ''' </summary>
    Public Function LadenKomplett() As Integer
        Dim Zeilen() As String
        Dim Felder() As String
        Dim i As Integer
        Dim Besuch As Besuch
        Dim Fang As Fang
        Dim FaengeDesBesuchs As New Faenge

        Daten.Clear()
        If Filename = "" OrElse Not File.Exists(Filename) Then
            Return 1
        End If
        Zeilen = File.ReadAllLines(Filename)
        Try
            ' Read from the end, because Besuche.Add and Faenge.Add insert at the front: so the
            ' visits and catches keep the order of the file. Catches stand below their visit.
            For i = Zeilen.Length - 1 To 0 Step -1
                Felder = Zeilen(i).Split(Trennzeichen)
                Select Case Felder(0)
                    Case "Bilderkatalog"
                        If Felder.Length <> 2 Then Return 2
                        Daten.Bilderkatalog = Felder(1)
                    Case "Besuch"
                        If Felder.Length <> 6 Then Return 2
                        Besuch = New Besuch
                        Besuch.Datum = Felder(1)
                        Besuch.Gewaesser = Felder(2)
                        Besuch.Startzeit = Felder(3)
                        Besuch.Endezeit = Felder(4)
                        Besuch.Aktiv = CBool(Felder(5))
                        Besuch.FaengeCol = FaengeDesBesuchs
                        Daten.Add(Besuch)
                        FaengeDesBesuchs = New Faenge
                    Case "Fang"
                        If Felder.Length <> 8 Then Return 2
                        Fang = New Fang
                        Fang.Uhrzeit = Felder(1)
                        Fang.Fisch = Felder(2)
                        Fang.Laenge = CInt(Felder(3))
                        Fang.Gewicht = CInt(Felder(4))
                        Fang.Koeder = Felder(5)
                        Fang.Zurueckgesetzt = CBool(Felder(6))
                        Fang.Bild = Felder(7)
                        FaengeDesBesuchs.Add(Fang)
                    Case Else
                        Return 2
                End Select
            Next
        Catch
            ' A number or flag that does not parse
            Return 2
        End Try
        ' Catches above the first visit belong to none
        If FaengeDesBesuchs.Count > 0 Then
            Return 2
        End If
        Return 0
    End Function

    Private Function Zeile(ByVal ParamArray Felder() As Object) As String
        Return String.Join(Trennzeichen, Felder)
    End Function
End Class
