<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Besuchsliste
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.BuDrucken = New System.Windows.Forms.Button()
        Me.PvTabelleCtl1 = New VelreTor.PVTabelleCtl()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BuDrucken, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(160, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(6, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'BuDrucken
        '
        Me.BuDrucken.Location = New System.Drawing.Point(83, 3)
        Me.BuDrucken.Name = "BuDrucken"
        Me.BuDrucken.Size = New System.Drawing.Size(74, 23)
        Me.BuDrucken.TabIndex = 1
        Me.BuDrucken.Text = "Drucken"
        Me.BuDrucken.UseVisualStyleBackColor = True
        '
        'PvTabelleCtl1
        '
        Me.PvTabelleCtl1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PvTabelleCtl1.Location = New System.Drawing.Point(13, 13)
        Me.PvTabelleCtl1.Name = "PvTabelleCtl1"
        Me.PvTabelleCtl1.RandZelleSeite = 5
        Me.PvTabelleCtl1.RandZelleOben = 3
        Me.PvTabelleCtl1.Size = New System.Drawing.Size(148, 148)
        Me.PvTabelleCtl1.Spaltenbreite = 50
        Me.PvTabelleCtl1.TabIndex = 1
        Me.PvTabelleCtl1.Zeilenhoehe = 15
        '
        'PrintDocument1
        '
        '
        'Besuchsliste
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(421, 315)
        Me.Controls.Add(Me.PvTabelleCtl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Besuchsliste"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Besuchsliste"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents PvTabelleCtl1 As PVTabelleCtl
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents BuDrucken As System.Windows.Forms.Button

End Class
