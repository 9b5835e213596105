<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MKFaenge
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MKFaenge))
        Me.TbDatei = New System.Windows.Forms.TextBox()
        Me.DGBesuche = New System.Windows.Forms.DataGridView()
        Me.ClDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClGewaesser = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ClStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClEnde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClGefangeneFische = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuAddBesuch = New System.Windows.Forms.Button()
        Me.BuAddFisch = New System.Windows.Forms.Button()
        Me.DGFaenge = New System.Windows.Forms.DataGridView()
        Me.clFangzeit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClFischart = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ClLaenge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClGewicht = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClKoeder = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.clZurueck = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ClBild = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BuRemoveBesuch = New System.Windows.Forms.Button()
        Me.BuRemoveFisch = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Calender = New System.Windows.Forms.MonthCalendar()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CbFilter = New System.Windows.Forms.ComboBox()
        Me.LaBild = New System.Windows.Forms.Label()
        Me.BuNaechstes = New System.Windows.Forms.Button()
        Me.BuBildSuchen = New System.Windows.Forms.Button()
        Me.LaDatum = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DaeiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SichernAlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswertungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FanglisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BesucheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswahlenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SichenAlsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BuAnzeigewechsel = New System.Windows.Forms.Button()
        Me.PbBild = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonNeu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonOeffnen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripEinstellungen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonFangliste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBesuche = New System.Windows.Forms.ToolStripButton()
        Me.TsBuoeffnen = New System.Windows.Forms.ToolStripButton()
        Me.TsBuSpeichern = New System.Windows.Forms.ToolStripButton()
        CType(Me.DGBesuche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGFaenge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PbBild, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TbDatei
        '
        Me.TbDatei.BackColor = System.Drawing.SystemColors.Control
        Me.TbDatei.Location = New System.Drawing.Point(12, 657)
        Me.TbDatei.Name = "TbDatei"
        Me.TbDatei.Size = New System.Drawing.Size(771, 20)
        Me.TbDatei.TabIndex = 2
        '
        'DGBesuche
        '
        Me.DGBesuche.AllowUserToAddRows = False
        Me.DGBesuche.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGBesuche.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGBesuche.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClDatum, Me.ClGewaesser, Me.ClStart, Me.ClEnde, Me.ClGefangeneFische})
        Me.DGBesuche.Location = New System.Drawing.Point(3, 38)
        Me.DGBesuche.MultiSelect = False
        Me.DGBesuche.Name = "DGBesuche"
        Me.DGBesuche.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGBesuche.Size = New System.Drawing.Size(543, 305)
        Me.DGBesuche.TabIndex = 3
        '
        'ClDatum
        '
        Me.ClDatum.HeaderText = "Datum"
        Me.ClDatum.Name = "ClDatum"
        Me.ClDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ClGewaesser
        '
        Me.ClGewaesser.HeaderText = "Gewässer"
        Me.ClGewaesser.Name = "ClGewaesser"
        Me.ClGewaesser.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ClStart
        '
        Me.ClStart.HeaderText = "Start"
        Me.ClStart.Name = "ClStart"
        Me.ClStart.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ClEnde
        '
        Me.ClEnde.HeaderText = "Ende"
        Me.ClEnde.Name = "ClEnde"
        Me.ClEnde.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ClGefangeneFische
        '
        Me.ClGefangeneFische.HeaderText = "gefangene Fische"
        Me.ClGefangeneFische.Name = "ClGefangeneFische"
        Me.ClGefangeneFische.ReadOnly = True
        Me.ClGefangeneFische.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BuAddBesuch
        '
        Me.BuAddBesuch.Location = New System.Drawing.Point(330, 9)
        Me.BuAddBesuch.Name = "BuAddBesuch"
        Me.BuAddBesuch.Size = New System.Drawing.Size(105, 23)
        Me.BuAddBesuch.TabIndex = 5
        Me.BuAddBesuch.Text = "Neuer Besuch"
        Me.ToolTip1.SetToolTip(Me.BuAddBesuch, "Einfügen eines neuen Gewässerbesuches")
        Me.BuAddBesuch.UseVisualStyleBackColor = True
        '
        'BuAddFisch
        '
        Me.BuAddFisch.Location = New System.Drawing.Point(357, 8)
        Me.BuAddFisch.Name = "BuAddFisch"
        Me.BuAddFisch.Size = New System.Drawing.Size(105, 23)
        Me.BuAddFisch.TabIndex = 7
        Me.BuAddFisch.Text = "Neuer Fisch"
        Me.ToolTip1.SetToolTip(Me.BuAddFisch, "Einfügen eines Fanges")
        Me.BuAddFisch.UseVisualStyleBackColor = True
        '
        'DGFaenge
        '
        Me.DGFaenge.AllowUserToAddRows = False
        Me.DGFaenge.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DGFaenge.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGFaenge.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clFangzeit, Me.ClFischart, Me.ClLaenge, Me.ClGewicht, Me.ClKoeder, Me.clZurueck, Me.ClBild})
        Me.DGFaenge.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.DGFaenge.Location = New System.Drawing.Point(3, 37)
        Me.DGFaenge.Name = "DGFaenge"
        Me.DGFaenge.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGFaenge.Size = New System.Drawing.Size(575, 150)
        Me.DGFaenge.TabIndex = 8
        '
        'clFangzeit
        '
        Me.clFangzeit.HeaderText = "Zeit"
        Me.clFangzeit.Name = "clFangzeit"
        Me.clFangzeit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.clFangzeit.Width = 50
        '
        'ClFischart
        '
        Me.ClFischart.HeaderText = "Fischart"
        Me.ClFischart.Name = "ClFischart"
        Me.ClFischart.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ClLaenge
        '
        Me.ClLaenge.HeaderText = "Länge"
        Me.ClLaenge.Name = "ClLaenge"
        Me.ClLaenge.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ClLaenge.Width = 50
        '
        'ClGewicht
        '
        Me.ClGewicht.HeaderText = "Gewicht"
        Me.ClGewicht.Name = "ClGewicht"
        Me.ClGewicht.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ClGewicht.Width = 50
        '
        'ClKoeder
        '
        Me.ClKoeder.HeaderText = "Köder"
        Me.ClKoeder.Name = "ClKoeder"
        '
        'clZurueck
        '
        Me.clZurueck.HeaderText = "Zurückgesetzt"
        Me.clZurueck.Name = "clZurueck"
        Me.clZurueck.Width = 80
        '
        'ClBild
        '
        Me.ClBild.HeaderText = "Bild"
        Me.ClBild.Name = "ClBild"
        Me.ClBild.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ClBild.ToolTipText = "Feld markieren um ein Bild zu suchen"
        '
        'BuRemoveBesuch
        '
        Me.BuRemoveBesuch.Location = New System.Drawing.Point(441, 9)
        Me.BuRemoveBesuch.Name = "BuRemoveBesuch"
        Me.BuRemoveBesuch.Size = New System.Drawing.Size(105, 23)
        Me.BuRemoveBesuch.TabIndex = 9
        Me.BuRemoveBesuch.Text = "Besuch löschen"
        Me.ToolTip1.SetToolTip(Me.BuRemoveBesuch, "Löschen des ausgewählten Gewässerbesuches")
        Me.BuRemoveBesuch.UseVisualStyleBackColor = True
        '
        'BuRemoveFisch
        '
        Me.BuRemoveFisch.Location = New System.Drawing.Point(473, 8)
        Me.BuRemoveFisch.Name = "BuRemoveFisch"
        Me.BuRemoveFisch.Size = New System.Drawing.Size(105, 23)
        Me.BuRemoveFisch.TabIndex = 10
        Me.BuRemoveFisch.Text = "Fisch löschen"
        Me.ToolTip1.SetToolTip(Me.BuRemoveFisch, "Löschen des ausgewählten Fanges")
        Me.BuRemoveFisch.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Gewässerbesuche"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "gefangene Fische"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Calender)
        Me.Panel1.Controls.Add(Me.DGBesuche)
        Me.Panel1.Controls.Add(Me.BuAddBesuch)
        Me.Panel1.Controls.Add(Me.BuRemoveBesuch)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(770, 370)
        Me.Panel1.TabIndex = 15
        '
        'Calender
        '
        Me.Calender.Location = New System.Drawing.Point(556, 179)
        Me.Calender.MaxSelectionCount = 1
        Me.Calender.Name = "Calender"
        Me.Calender.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CbFilter)
        Me.Panel2.Controls.Add(Me.LaBild)
        Me.Panel2.Controls.Add(Me.BuNaechstes)
        Me.Panel2.Controls.Add(Me.BuBildSuchen)
        Me.Panel2.Controls.Add(Me.DGFaenge)
        Me.Panel2.Controls.Add(Me.BuAddFisch)
        Me.Panel2.Controls.Add(Me.BuRemoveFisch)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(12, 455)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(771, 196)
        Me.Panel2.TabIndex = 16
        '
        'CbFilter
        '
        Me.CbFilter.FormattingEnabled = True
        Me.CbFilter.Items.AddRange(New Object() {"alle", "neueres Datum", "gleiches Datum"})
        Me.CbFilter.Location = New System.Drawing.Point(648, 38)
        Me.CbFilter.Name = "CbFilter"
        Me.CbFilter.Size = New System.Drawing.Size(98, 21)
        Me.CbFilter.TabIndex = 18
        Me.CbFilter.Text = "neueres Datum"
        Me.ToolTip1.SetToolTip(Me.CbFilter, "Einstellen des Suchkriteriums für die Bildersuche")
        Me.CbFilter.Visible = False
        '
        'LaBild
        '
        Me.LaBild.AutoSize = True
        Me.LaBild.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaBild.Location = New System.Drawing.Point(584, 7)
        Me.LaBild.Name = "LaBild"
        Me.LaBild.Size = New System.Drawing.Size(39, 20)
        Me.LaBild.TabIndex = 17
        Me.LaBild.Text = "Bild"
        '
        'BuNaechstes
        '
        Me.BuNaechstes.Image = My.Resources.Resources.FindNextHS
        Me.BuNaechstes.Location = New System.Drawing.Point(616, 37)
        Me.BuNaechstes.Name = "BuNaechstes"
        Me.BuNaechstes.Size = New System.Drawing.Size(30, 24)
        Me.BuNaechstes.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.BuNaechstes, "Nächstes Bild anzeigen mit neuerem Datum")
        Me.BuNaechstes.UseVisualStyleBackColor = True
        Me.BuNaechstes.Visible = False
        '
        'BuBildSuchen
        '
        Me.BuBildSuchen.Image = My.Resources.Resources.FindHS
        Me.BuBildSuchen.Location = New System.Drawing.Point(584, 37)
        Me.BuBildSuchen.Name = "BuBildSuchen"
        Me.BuBildSuchen.Size = New System.Drawing.Size(30, 24)
        Me.BuBildSuchen.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.BuBildSuchen, "Sucht ein Bild im Bilderkatalog nach dem Aufnahmedatum")
        Me.BuBildSuchen.UseVisualStyleBackColor = True
        Me.BuBildSuchen.Visible = False
        '
        'LaDatum
        '
        Me.LaDatum.AutoSize = True
        Me.LaDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaDatum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LaDatum.Location = New System.Drawing.Point(604, 621)
        Me.LaDatum.Name = "LaDatum"
        Me.LaDatum.Size = New System.Drawing.Size(98, 15)
        Me.LaDatum.TabIndex = 16
        Me.LaDatum.Text = "Aufnahmedatum"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaeiToolStripMenuItem, Me.DateiToolStripMenuItem, Me.AuswertungenToolStripMenuItem, Me.EinstellungenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DaeiToolStripMenuItem
        '
        Me.DaeiToolStripMenuItem.Name = "DaeiToolStripMenuItem"
        Me.DaeiToolStripMenuItem.Size = New System.Drawing.Size(12, 20)
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SichernToolStripMenuItem, Me.SichernAlsToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'SichernToolStripMenuItem
        '
        Me.SichernToolStripMenuItem.Name = "SichernToolStripMenuItem"
        Me.SichernToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SichernToolStripMenuItem.Text = "Sichern"
        '
        'SichernAlsToolStripMenuItem
        '
        Me.SichernAlsToolStripMenuItem.Name = "SichernAlsToolStripMenuItem"
        Me.SichernAlsToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SichernAlsToolStripMenuItem.Text = "Sichern als"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'AuswertungenToolStripMenuItem
        '
        Me.AuswertungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FanglisteToolStripMenuItem, Me.BesucheToolStripMenuItem})
        Me.AuswertungenToolStripMenuItem.Name = "AuswertungenToolStripMenuItem"
        Me.AuswertungenToolStripMenuItem.Size = New System.Drawing.Size(89, 20)
        Me.AuswertungenToolStripMenuItem.Text = "Auswertungen"
        '
        'FanglisteToolStripMenuItem
        '
        Me.FanglisteToolStripMenuItem.Name = "FanglisteToolStripMenuItem"
        Me.FanglisteToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.FanglisteToolStripMenuItem.Text = "Fangliste"
        '
        'BesucheToolStripMenuItem
        '
        Me.BesucheToolStripMenuItem.Name = "BesucheToolStripMenuItem"
        Me.BesucheToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.BesucheToolStripMenuItem.Text = "Besuche"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuswahlenToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'AuswahlenToolStripMenuItem
        '
        Me.AuswahlenToolStripMenuItem.Name = "AuswahlenToolStripMenuItem"
        Me.AuswahlenToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AuswahlenToolStripMenuItem.Text = "Optionen"
        '
        'SichenAlsToolStripMenuItem
        '
        Me.SichenAlsToolStripMenuItem.Name = "SichenAlsToolStripMenuItem"
        Me.SichenAlsToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(743, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 24)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "CALNELIA"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BuAnzeigewechsel
        '
        Me.BuAnzeigewechsel.Image = My.Resources.Resources.GotoShortcutsHS
        Me.BuAnzeigewechsel.Location = New System.Drawing.Point(736, 616)
        Me.BuAnzeigewechsel.Name = "BuAnzeigewechsel"
        Me.BuAnzeigewechsel.Size = New System.Drawing.Size(24, 24)
        Me.BuAnzeigewechsel.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.BuAnzeigewechsel, "Wechselt die Bildanzeige von Vollbild- auf Thumbnailansicht und umgekehrt")
        Me.BuAnzeigewechsel.UseVisualStyleBackColor = True
        Me.BuAnzeigewechsel.Visible = False
        '
        'PbBild
        '
        Me.PbBild.Location = New System.Drawing.Point(600, 520)
        Me.PbBild.Name = "PbBild"
        Me.PbBild.Size = New System.Drawing.Size(160, 120)
        Me.PbBild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbBild.TabIndex = 13
        Me.PbBild.TabStop = False
        Me.PbBild.WaitOnLoad = True
        Me.ToolTip1.SetToolTip(Me.PbBild, "Doppelt klicken um das Bild zu übernehmen")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNeu, Me.ToolStripButtonSichern, Me.ToolStripButtonOeffnen, Me.ToolStripEinstellungen, Me.ToolStripButtonFangliste, Me.ToolStripButtonBesuche})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(792, 25)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonNeu
        '
        Me.ToolStripButtonNeu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonNeu.Image = My.Resources.Resources.NewDocumentHS
        Me.ToolStripButtonNeu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonNeu.Name = "ToolStripButtonNeu"
        Me.ToolStripButtonNeu.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonNeu.Text = "Neu"
        '
        'ToolStripButtonSichern
        '
        Me.ToolStripButtonSichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonSichern.Image = CType(resources.GetObject("ToolStripButtonSichern.Image"), System.Drawing.Image)
        Me.ToolStripButtonSichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSichern.Name = "ToolStripButtonSichern"
        Me.ToolStripButtonSichern.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonSichern.Text = "Sichern"
        '
        'ToolStripButtonOeffnen
        '
        Me.ToolStripButtonOeffnen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOeffnen.Image = CType(resources.GetObject("ToolStripButtonOeffnen.Image"), System.Drawing.Image)
        Me.ToolStripButtonOeffnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOeffnen.Name = "ToolStripButtonOeffnen"
        Me.ToolStripButtonOeffnen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonOeffnen.Text = "Öffnen"
        '
        'ToolStripEinstellungen
        '
        Me.ToolStripEinstellungen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripEinstellungen.Image = CType(resources.GetObject("ToolStripEinstellungen.Image"), System.Drawing.Image)
        Me.ToolStripEinstellungen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripEinstellungen.Name = "ToolStripEinstellungen"
        Me.ToolStripEinstellungen.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripEinstellungen.Text = "Einstellungen"
        '
        'ToolStripButtonFangliste
        '
        Me.ToolStripButtonFangliste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonFangliste.Image = My.Resources.Resources.TableHS
        Me.ToolStripButtonFangliste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonFangliste.Name = "ToolStripButtonFangliste"
        Me.ToolStripButtonFangliste.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonFangliste.Text = "Fangliste"
        '
        'ToolStripButtonBesuche
        '
        Me.ToolStripButtonBesuche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonBesuche.Image = My.Resources.Resources.TableB
        Me.ToolStripButtonBesuche.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonBesuche.Name = "ToolStripButtonBesuche"
        Me.ToolStripButtonBesuche.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonBesuche.Text = "Besuche"
        '
        'TsBuoeffnen
        '
        Me.TsBuoeffnen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBuoeffnen.Image = CType(resources.GetObject("TsBuoeffnen.Image"), System.Drawing.Image)
        Me.TsBuoeffnen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBuoeffnen.Name = "TsBuoeffnen"
        Me.TsBuoeffnen.Size = New System.Drawing.Size(23, 22)
        Me.TsBuoeffnen.Text = "öffnen"
        '
        'TsBuSpeichern
        '
        Me.TsBuSpeichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsBuSpeichern.Image = CType(resources.GetObject("TsBuSpeichern.Image"), System.Drawing.Image)
        Me.TsBuSpeichern.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsBuSpeichern.Name = "TsBuSpeichern"
        Me.TsBuSpeichern.Size = New System.Drawing.Size(23, 22)
        Me.TsBuSpeichern.Text = "speichern"
        '
        'MKFaenge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 684)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.BuAnzeigewechsel)
        Me.Controls.Add(Me.LaDatum)
        Me.Controls.Add(Me.PbBild)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TbDatei)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MKFaenge"
        Me.Text = "MkFänge"
        CType(Me.DGBesuche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGFaenge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PbBild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KöderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GewässerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FischeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbDatei As System.Windows.Forms.TextBox
    Friend WithEvents DGBesuche As System.Windows.Forms.DataGridView
    Friend WithEvents BuAddBesuch As System.Windows.Forms.Button
    Friend WithEvents BuAddFisch As System.Windows.Forms.Button
    Friend WithEvents DGFaenge As System.Windows.Forms.DataGridView
    Friend WithEvents BackColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RightToLeftDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsMdiContainerDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ContextMenuStripDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AnchorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AcceptButtonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FormBorderStyleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinimizeBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AutoScrollMinSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutoValidateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CausesValidationDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpButtonDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ShowInTaskbarDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KeyPreviewDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MaximumSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnabledDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AccessibleRoleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MainMenuStripDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TagDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ControlBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ForeColorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StartPositionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CursorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinimumSizeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RightToLeftLayoutDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MaximizeBoxDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents VisibleDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AutoSizeDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SizeGripStyleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FontDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataBindingsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BackgroundImageDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents IconDataGridViewImageColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents AllowDropDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ImeModeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WindowStateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutoScrollDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AccessibleDescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutoSizeModeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AutoScrollMarginDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UseWaitCursorDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BackgroundImageLayoutDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpacityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ShowIconDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PaddingDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DockDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TransparencyKeyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CancelButtonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccessibleNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TopMostDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BuRemoveBesuch As System.Windows.Forms.Button
    Friend WithEvents BuRemoveFisch As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GewaesserDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents StartzeitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EndezeitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AktivDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UhrzeitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FischDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GewichtDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LaengeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KoederDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ZurueckgesetztDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TsBuoeffnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsBuSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DaeiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SichenAlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SichernAlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Calender As System.Windows.Forms.MonthCalendar
    Friend WithEvents PbBild As System.Windows.Forms.PictureBox
    Friend WithEvents BuNaechstes As System.Windows.Forms.Button
    Friend WithEvents BuBildSuchen As System.Windows.Forms.Button
    Friend WithEvents LaDatum As System.Windows.Forms.Label
    Friend WithEvents LaBild As System.Windows.Forms.Label
    Friend WithEvents CbFilter As System.Windows.Forms.ComboBox
    Friend WithEvents BuAnzeigewechsel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNeu As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonOeffnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ClDatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClGewaesser As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ClStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClEnde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClGefangeneFische As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clFangzeit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClFischart As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ClLaenge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClGewicht As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClKoeder As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clZurueck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ClBild As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripEinstellungen As System.Windows.Forms.ToolStripButton
    Friend WithEvents AuswertungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FanglisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BesucheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonFangliste As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonBesuche As System.Windows.Forms.ToolStripButton

End Class
