Imports System.Collections
Public Class PVTabelleCl
    Inherits System.Collections.CollectionBase
    ''' <summary>
    ''' Column names in insertion order; a column's position here is the index of its cell in every
    ''' row's Spalten and in the sum row.
    ''' </summary>
    Private v_Spaltennamen As New ArrayList
    ''' <summary>
    ''' The length of this list fixes how many values each cell holds. Clear leaves it untouched, so
    ''' the value names survive a reset.
    ''' </summary>
    Private v_Wertenamen As New ArrayList
    ''' <summary>
    ''' Row names in insertion order; a name's index here equals the position of its row in List,
    ''' because addZeile appends to both.
    ''' </summary>
    Private V_Zeilennamen As New ArrayList

#Region "Klassendeklaration"
	Public Structure SpaltenSt
		Dim Spaltenname As String
		Dim Werte As Wertecl
	End Structure

	Public Structure ZeilenSt
		Dim Zeilenname As String
		Dim Spalten As SpalteCl
		Dim SummenDerZeile As SpaltenSt
	End Structure
#End Region
	''' <summary>
	''' The sum row: Spalten holds the per-column totals and SummenDerZeile holds the grand total
	''' ("gesamt"). Spalten stays Nothing until the first addSpalte.
	''' </summary>
	Private v_SummederSpalten As ZeilenSt

	Public Overloads Sub Clear()
		MyBase.List.Clear()
		' Setting Spalten back to Nothing makes the next addSpalte rebuild the sum row from
		' scratch.
		If Not v_SummederSpalten.Spalten Is Nothing Then
			v_SummederSpalten.Spalten = Nothing
			v_SummederSpalten.SummenDerZeile = Nothing
		End If
		v_Spaltennamen.Clear()
		V_Zeilennamen.Clear()
	End Sub

	Public Property SummeDerSpalten() As ZeilenSt
		Get
			Return v_SummederSpalten
		End Get
		Set(ByVal Value As ZeilenSt)
			v_SummederSpalten = Value
		End Set
	End Property

	Public Property Wertenamen() As ArrayList
		Get
			Return v_Wertenamen
		End Get
		Set(ByVal Value As ArrayList)
			v_Wertenamen = Value
		End Set
	End Property

	Public Sub addSpalte(ByVal SpaltenName As String)
		Dim neueSpalte As SpaltenSt
		' One zero list of length Wertenamen.Count is shared by every cell created in this call.
		' addTo never changes a Werte list in place; it builds new lists, so the sharing does not
		' mix cells.
		Dim nullListe As New Wertecl
		Dim idx As Integer
		Dim summenSpalte As SpaltenSt
		Dim summenDerSpalten As ZeilenSt

		v_Spaltennamen.Add(SpaltenName)

		For idx = 0 To v_Wertenamen.Count - 1
		    nullListe.add(0)
		Next
		neueSpalte = New SpaltenSt
		For idx = 0 To List.Count - 1
		    neueSpalte = New SpaltenSt
		    neueSpalte.Spaltenname = SpaltenName
		    neueSpalte.Werte = nullListe
		    ' The row is a boxed structure, but Spalten is a reference to a SpalteCl, so this add
		    ' reaches the stored row.
		    List(idx).Spalten.add(neueSpalte)
		Next
		' Only the first column creates the sum row; later columns just append to its Spalten.
		If v_SummederSpalten.Spalten Is Nothing Then
			summenDerSpalten = New ZeilenSt
			summenSpalte = New SpaltenSt
		    summenDerSpalten.Zeilenname = "Summe"
			summenDerSpalten.Spalten = New SpalteCl
			summenSpalte.Spaltenname = "gesamt"
			summenSpalte.Werte = nullListe
			summenDerSpalten.SummenDerZeile = summenSpalte
			v_SummederSpalten = summenDerSpalten
		End If
		v_SummederSpalten.Spalten.add(neueSpalte)
	End Sub

	Public Sub addZeile(ByVal Zeilenname As String)
		Dim neueZeile As New ZeilenSt
		Dim neueSpalten As New SpalteCl
		Dim nullListe As New Wertecl
		Dim neueSpalte As SpaltenSt
		Dim idx As Integer

		V_Zeilennamen.Add(Zeilenname)
		neueZeile.Zeilenname = Zeilenname
		For idx = 0 To v_Wertenamen.Count - 1
		    nullListe.add(0)
		Next
		neueSpalte = New SpaltenSt
		' A new row gets one zero cell for each existing column, named in column order, so cell
		' indexes line up with v_Spaltennamen.
		For idx = 0 To v_Spaltennamen.Count - 1
		    neueSpalte = New SpaltenSt
		    neueSpalte.Spaltenname = v_Spaltennamen.Item(idx)
		    neueSpalte.Werte = nullListe
		    neueSpalten.add(neueSpalte)
		Next
		neueZeile.Spalten = neueSpalten
		' neueZeile is a local structure, so setting its nested fields directly sticks before the
		' row is stored.
		neueZeile.SummenDerZeile.Spaltenname = "Summe"
		neueZeile.SummenDerZeile.Werte = nullListe
		list.add(neueZeile)
	End Sub

	Default Public Property Item(ByVal Index As Integer) As ZeilenSt
		Get
			Return CType(Me.List(Index), ZeilenSt)
		End Get
		Set(ByVal Value As ZeilenSt)
			Me.List(Index) = Value
		End Set
	End Property

	''' <summary>
	''' Adds Werte element by element to the cell, its row sum, its column sum and the grand total.
	''' Missing rows or columns are created first. It returns -1 without changes if the value count
	''' does not match Wertenamen, otherwise 0.
	''' </summary>
	Public Function addTo(ByVal Zeilenname As String, ByVal Spaltenname As String, ByVal Werte As Wertecl) As Integer
		Dim neueSpalte As New SpaltenSt
		Dim ZeilIdx As Integer
		Dim idx As Integer
		Dim neueGesamtsumme As New Wertecl
		Dim idxSpalte As Integer
		Dim altesSpalte As SpaltenSt
		Dim neueZellwerte As New Wertecl
		Dim neueSpaltensumme As New Wertecl
		Dim neueZeilensumme As New Wertecl
		Dim neueZeileMitSumme As ZeilenSt

		If Werte.Count <> v_Wertenamen.Count Then
		    Return -1
		End If
		ZeilIdx = IdxZeilenname(Zeilenname)
		If ZeilIdx = -1 Then
		    addZeile(Zeilenname)
		    ' addZeile appends, so the new row is the last index.
		    ZeilIdx = V_Zeilennamen.Count - 1
		End If
		idxSpalte = IdxSpaltenname(Spaltenname)
		If idxSpalte = -1 Then
		    addSpalte(Spaltenname)
		    idxSpalte = v_Spaltennamen.Count - 1
		End If

		' Example: with two value names, a cell {1,2} plus Werte {3,4} gives {4,6}. The same
		' addition updates the other three sums.
		altesSpalte = CType(Me.List(ZeilIdx).spalten.item(idxSpalte), SpaltenSt)
		For idx = 0 To v_Wertenamen.Count - 1
		    '    ' Zellwert 1
		    neueZellwerte.add(altesSpalte.Werte.item(idx) + Werte.item(idx))
		    '    ' Spaltensumme 1
		    neueSpaltensumme.add(v_SummederSpalten.Spalten.item(idxSpalte).Werte.item(idx) + Werte.item(idx))
		    '    ' Summenzeilesumme 1
		    neueZeilensumme.add(Me.List(ZeilIdx).summenderzeile.werte(idx) + Werte.item(idx))
		    '   ' Summe der Summe 1 der Spalten/Zeilen -Summe
		    neueGesamtsumme.add(v_SummederSpalten.SummenDerZeile.Werte.item(idx) + Werte.item(idx))
		Next
		'neue Spalten
		neueSpalte = New SpaltenSt
		neueSpalte.Werte = neueZellwerte
		neueSpalte.Spaltenname = altesSpalte.Spaltenname
		' Replacing the cell through SpalteCl's item setter persists, because Spalten is a shared
		' reference.
		Me.List(ZeilIdx).spalten.item(idxSpalte) = neueSpalte
		'neue Zeilen Summe
		neueSpalte = New SpaltenSt
		neueSpalte.Spaltenname = "Summe"
		neueSpalte.Werte = neueZeilensumme
		'neue Zeile
		neueZeileMitSumme = New ZeilenSt
		neueZeileMitSumme.Zeilenname = Me.List(ZeilIdx).zeilenname
		neueZeileMitSumme.Spalten = Me.List(ZeilIdx).spalten
		neueZeileMitSumme.SummenDerZeile = neueSpalte
		' SummenDerZeile is a structure inside the boxed row, so the whole row is rebuilt and
		' stored back rather than having its field assigned.
		Me.List(ZeilIdx) = neueZeileMitSumme
		'' neue Spalten Summe
		neueSpalte = New SpaltenSt
		neueSpalte.Spaltenname = altesSpalte.Spaltenname
		neueSpalte.Werte = neueSpaltensumme
		v_SummederSpalten.Spalten.item(idxSpalte) = neueSpalte
		'' neue Gesamtsumme
		neueSpalte = New SpaltenSt
		neueSpalte.Spaltenname = "gesamt"
		neueSpalte.Werte = neueGesamtsumme
		' v_SummederSpalten is a field, so assigning to its member changes the stored sum row
		' directly.
		v_SummederSpalten.SummenDerZeile = neueSpalte
		Return 0
	End Function
	''' <summary>
	''' Linear search that returns the first matching index, or -1. addSpalte accepts duplicate
	''' names, so a later duplicate is never found here.
	''' </summary>
	Private Function IdxSpaltenname(ByVal Spaltenname As String) As Integer
		Dim idx As Integer
		For idx = 0 To v_Spaltennamen.Count - 1
		    If v_Spaltennamen.Item(idx) = Spaltenname Then Return idx
		Next
		Return -1
	End Function
	Private Function IdxZeilenname(ByVal Zeilenname As String) As Integer
		Dim idx As Integer
		For idx = 0 To V_Zeilennamen.Count - 1
		    If V_Zeilennamen.Item(idx) = Zeilenname Then Return idx
		Next
		Return -1
	End Function

End Class


Public Class SpalteCl
	Inherits System.Collections.CollectionBase

	Default Public Property item(ByVal index As Integer) As PVTabelleCl.SpaltenSt
		Get
			Return CType(Me.list(index), PVTabelleCl.SpaltenSt)
		End Get
		Set(ByVal Value As PVTabelleCl.SpaltenSt)
			Me.list(index) = Value
		End Set
	End Property

	Public Sub add(ByVal Value As PVTabelleCl.SpaltenSt)
		list.add(Value)
	End Sub
End Class

Public Class Wertecl
	Inherits System.Collections.CollectionBase

	''' <summary>
	''' Values are stored boxed in the inner list and converted back with CInt.
	''' </summary>
	Default Public Property item(ByVal index As Integer) As Integer
		Get
			Return CInt(list(index))
		End Get
		Set(ByVal Value As Integer)
			Me.list(index) = Value
		End Set
	End Property

	Public Sub add(ByVal value As Integer)
		list.add(value)
	End Sub
End Class
