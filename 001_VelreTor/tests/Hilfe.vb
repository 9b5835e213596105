Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Steps the tests share: the German culture, the settings file beside the program, test data,
''' the main form as the program starts it, user events and modal dialogs driven by a timer.
''' </summary>
Module Hilfe
    Public ReadOnly Einstellungsdatei As String = Path.Combine(Application.StartupPath, "Faenge.xml")

    Public Sub Deutsch()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
    End Sub

    ''' <summary>
    ''' A new empty folder for data files and pictures.
    ''' </summary>
    Public Function Ordner() As String
        Dim Pfad As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Pfad)
        Return Pfad
    End Function

    Public Function NeuerBesuch(ByVal Datum As String, ByVal Gewaesser As String, ByVal Start As String, ByVal Ende As String, ByVal ParamArray Faenge() As Fang) As Besuch
        Dim b As New Besuch
        b.Datum = Datum
        b.Gewaesser = Gewaesser
        b.Startzeit = Start
        b.Endezeit = Ende
        b.FaengeCol = New Faenge
        ' Faenge.Add inserts at the front
        For i As Integer = Faenge.Length - 1 To 0 Step -1
            b.FaengeCol.Add(Faenge(i))
        Next
        Return b
    End Function

    Public Function NeuerFang(ByVal Uhrzeit As String, ByVal Fisch As String, ByVal Laenge As Integer, ByVal Gewicht As Integer, Optional ByVal Bild As String = "") As Fang
        Dim f As New Fang
        f.Uhrzeit = Uhrzeit
        f.Fisch = Fisch
        f.Laenge = Laenge
        f.Gewicht = Gewicht
        f.Koeder = "Wurm"
        f.Bild = Bild
        Return f
    End Function

    ''' <summary>
    ''' Writes the visits, first to last, to a data file in Pfad and returns its name.
    ''' </summary>
    Public Function DatenDatei(ByVal Pfad As String, ByVal Bilderkatalog As String, ByVal ParamArray Besuche() As Besuch) As String
        Dim Daten As New Besuche
        Daten.Bilderkatalog = Bilderkatalog
        For i As Integer = Besuche.Length - 1 To 0 Step -1
            Daten.Add(Besuche(i))
        Next
        Dim Datei As CSV = CSVDatei(Path.Combine(Pfad, "Faenge.csv"), Daten)
        Datei.SpeichernKomplett()
        Return Datei.Filename
    End Function

    ''' <summary>
    ''' The data file set up as MKFaenge.Laden does.
    ''' </summary>
    Public Function CSVDatei(ByVal Filename As String, ByVal Daten As Besuche) As CSV
        Dim CSVDaten As New CSV
        CSVDaten.Trennzeichen = ";"c
        CSVDaten.Filename = Filename
        CSVDaten.Daten = Daten
        Return CSVDaten
    End Function

    ''' <summary>
    ''' Faenge.xml beside the program, naming the data file; Nothing leaves no settings file.
    ''' </summary>
    Public Sub Einstellungen(ByVal Datei As String, ByVal ParamArray Gewaesser() As String)
        File.Delete(Einstellungsdatei)
        If Datei Is Nothing Then
            Exit Sub
        End If
        Dim einst As New Einstellungen
        einst.Datei = Datei
        Gewaesser.CopyTo(einst.Gewaesser, 0)
        einst.Fische(0).Fisch = "Hecht"
        einst.Fische(0).Korpulenz = 1.5
        einst.Koeder(0) = "Wurm"
        einst.Save("Faenge.xml", einst)
    End Sub

    ''' <summary>
    ''' The main form as My.Application creates and shows it, a new one for each test.
    ''' </summary>
    Public Function Starten() As MKFaenge
        Deutsch()
        Global.VelreTor.My.MyProject.Forms.MKFaenge = Nothing
        Dim Form As MKFaenge = Global.VelreTor.My.MyProject.Forms.MKFaenge
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>
    ''' Raises what a user's action raises, through the control's protected On... method.
    ''' </summary>
    Public Sub Ausloesen(ByVal Ziel As Control, ByVal Methode As String, ByVal Args As EventArgs)
        Ziel.GetType().GetMethod(Methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Ziel, New Object() {Args})
    End Sub

    ''' <summary>
    ''' Runs Aktion on the newest open form of type T once it is open; the caller then opens it
    ''' modally. A common dialog of Mono's is a Form, closed as Abbrechen.
    ''' </summary>
    Public Sub ImDialog(Of T As Form)(ByVal Aktion As Action(Of T))
        Dim Uhr As New System.Windows.Forms.Timer
        Uhr.Interval = 100
        AddHandler Uhr.Tick, Sub()
                                 Dim Dialog As T = Application.OpenForms.OfType(Of T)().LastOrDefault()
                                 If Uhr.Enabled AndAlso Dialog IsNot Nothing AndAlso Dialog.Visible Then
                                     Uhr.Stop()
                                     ' Xvfb has no window manager that would activate it
                                     Ausloesen(Dialog, "OnActivated", EventArgs.Empty)
                                     Aktion(Dialog)
                                 End If
                             End Sub
        Uhr.Start()
    End Sub
End Module

''' <summary>
''' JPEG pictures with an EXIF date, whose tags stand in the order of a camera's, so that the date
''' is the seventh property item, or with the date as their only tag.
''' </summary>
Module Bilder
    Private Sub Eintrag(ByVal Tiff As IO.BinaryWriter, ByVal Tag As Short, ByVal Typ As Short, ByVal Anzahl As Integer, ByVal Wert As Integer)
        Tiff.Write(Tag)
        Tiff.Write(Typ)
        Tiff.Write(Anzahl)
        Tiff.Write(Wert)
    End Sub

    Public Sub Bild(ByVal Datei As String, ByVal Aufnahmezeit As String, Optional ByVal NurDatum As Boolean = False)
        Dim Datum As Byte() = Text.Encoding.ASCII.GetBytes(Aufnahmezeit & Chr(0))
        Dim Exif As New IO.MemoryStream
        Dim Tiff As New IO.BinaryWriter(Exif)
        Tiff.Write(Text.Encoding.ASCII.GetBytes("Exif" & Chr(0) & Chr(0) & "II*" & Chr(0)))
        Tiff.Write(8)
        If NurDatum Then
            Tiff.Write(CShort(1))
            Eintrag(Tiff, &H132, 2, Datum.Length, 26)
            Tiff.Write(0)
        Else
            Tiff.Write(CShort(7))
            ' Make, Model, Orientation, XResolution, YResolution, ResolutionUnit, DateTime
            Eintrag(Tiff, &H10F, 2, 4, &H636261)
            Eintrag(Tiff, &H110, 2, 4, &H636261)
            Eintrag(Tiff, &H112, 3, 1, 1)
            Eintrag(Tiff, &H11A, 5, 1, 98)
            Eintrag(Tiff, &H11B, 5, 1, 98)
            Eintrag(Tiff, &H128, 3, 1, 2)
            Eintrag(Tiff, &H132, 2, Datum.Length, 106)
            Tiff.Write(0)
            Tiff.Write(72)
            Tiff.Write(1)
        End If
        Tiff.Write(Datum)

        Dim Jpeg As New IO.MemoryStream
        Call New Bitmap(20, 10).Save(Jpeg, Imaging.ImageFormat.Jpeg)
        Dim Ausgabe As New IO.BinaryWriter(IO.File.Create(Datei))
        ' SOI, then the APP1 segment with its big-endian length, then the rest of the JPEG
        Ausgabe.Write(New Byte() {&HFF, &HD8, &HFF, &HE1, CByte((Exif.Length + 2) \ 256), CByte((Exif.Length + 2) Mod 256)})
        Ausgabe.Write(Exif.ToArray())
        Ausgabe.Write(Jpeg.ToArray(), 2, Jpeg.Length - 2)
        Ausgabe.Close()
    End Sub
End Module
