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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLieferzeitenRohre))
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
        resources.ApplyResources(Me.lvwRohre, "lvwRohre")
        Me.lvwRohre.MultiSelect = False
        Me.lvwRohre.Name = "lvwRohre"
        Me.lvwRohre.View = System.Windows.Forms.View.Details
        '
        'colRohr
        '
        resources.ApplyResources(Me.colRohr, "colRohr")
        '
        'colStahl
        '
        resources.ApplyResources(Me.colStahl, "colStahl")
        '
        'colEdelstahl
        '
        resources.ApplyResources(Me.colEdelstahl, "colEdelstahl")
        '
        'lblHinweis
        '
        resources.ApplyResources(Me.lblHinweis, "lblHinweis")
        Me.lblHinweis.Name = "lblHinweis"
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        '
        'frmLieferzeitenRohre
        '
        Me.AcceptButton = Me.btnClose
        Me.CancelButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.lvwRohre)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLieferzeitenRohre"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
End Class
