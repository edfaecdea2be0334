<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLieferzeitenRohre
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvwRohre As System.Windows.Forms.ListView
    Friend WithEvents colRohr As System.Windows.Forms.ColumnHeader
    Friend WithEvents colStahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEdelstahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblHinweis As System.Windows.Forms.Label
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents btnClose As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwRohre = New System.Windows.Forms.ListView()
        Me.colRohr = New System.Windows.Forms.ColumnHeader()
        Me.colStahl = New System.Windows.Forms.ColumnHeader()
        Me.colEdelstahl = New System.Windows.Forms.ColumnHeader()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvwRohre
        '
        Me.lvwRohre.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRohr, Me.colStahl, Me.colEdelstahl})
        Me.lvwRohre.FullRowSelect = True
        Me.lvwRohre.GridLines = True
        Me.lvwRohre.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwRohre.Location = New System.Drawing.Point(12, 12)
        Me.lvwRohre.MultiSelect = False
        Me.lvwRohre.Name = "lvwRohre"
        Me.lvwRohre.Size = New System.Drawing.Size(360, 300)
        Me.lvwRohre.TabIndex = 0
        Me.lvwRohre.View = System.Windows.Forms.View.Details
        '
        'colRohr
        '
        Me.colRohr.Text = "Rohr D / t [mm]"
        Me.colRohr.Width = 130
        '
        'colStahl
        '
        Me.colStahl.Text = "Stahl"
        Me.colStahl.Width = 105
        '
        'colEdelstahl
        '
        Me.colEdelstahl.Text = "Edelstahl"
        Me.colEdelstahl.Width = 105
        '
        'lblHinweis
        '
        Me.lblHinweis.Location = New System.Drawing.Point(12, 320)
        Me.lblHinweis.Name = "lblHinweis"
        Me.lblHinweis.Size = New System.Drawing.Size(360, 18)
        Me.lblHinweis.TabIndex = 1
        Me.lblHinweis.Text = "Lieferzeiten auf Anfrage."
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Location = New System.Drawing.Point(12, 344)
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.Size = New System.Drawing.Size(360, 2)
        Me.Line3D2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(297, 356)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Schließen"
        '
        'frmLieferzeitenRohre
        '
        Me.AcceptButton = Me.btnClose
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(384, 391)
        Me.Controls.Add(Me.lvwRohre)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLieferzeitenRohre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lieferzeiten Rohre"
        Me.ResumeLayout(False)

    End Sub
End Class
