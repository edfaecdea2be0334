<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRohrCombo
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

    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents lblAussenDurchmesser As Label
    Friend WithEvents lblWandstarke As Label
    Friend WithEvents numWandstarke As SellaVia.Windows.NumEdit
    Friend WithEvents numAussenDurchmesser As SellaVia.Windows.NumEdit

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRohrCombo))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.lblAussenDurchmesser = New System.Windows.Forms.Label()
        Me.lblWandstarke = New System.Windows.Forms.Label()
        Me.numWandstarke = New SellaVia.Windows.NumEdit()
        Me.numAussenDurchmesser = New SellaVia.Windows.NumEdit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'Line3D2
        '
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.TabStop = False
        '
        'lblAussenDurchmesser
        '
        resources.ApplyResources(Me.lblAussenDurchmesser, "lblAussenDurchmesser")
        Me.lblAussenDurchmesser.Name = "lblAussenDurchmesser"
        '
        'lblWandstarke
        '
        resources.ApplyResources(Me.lblWandstarke, "lblWandstarke")
        Me.lblWandstarke.Name = "lblWandstarke"
        '
        'numWandstarke
        '
        resources.ApplyResources(Me.numWandstarke, "numWandstarke")
        Me.numWandstarke.Max = 5000.0R
        Me.numWandstarke.Min = 0R
        Me.numWandstarke.Name = "numWandstarke"
        Me.numWandstarke.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Zahl
        Me.numWandstarke.Value = "5"
        '
        'numAussenDurchmesser
        '
        resources.ApplyResources(Me.numAussenDurchmesser, "numAussenDurchmesser")
        Me.numAussenDurchmesser.Max = 5000.0R
        Me.numAussenDurchmesser.Min = 0R
        Me.numAussenDurchmesser.Name = "numAussenDurchmesser"
        Me.numAussenDurchmesser.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Zahl
        Me.numAussenDurchmesser.Value = "75"
        '
        'frmRohrCombo
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.numWandstarke)
        Me.Controls.Add(Me.lblAussenDurchmesser)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblWandstarke)
        Me.Controls.Add(Me.numAussenDurchmesser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRohrCombo"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
