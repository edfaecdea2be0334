<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPosPropsEdit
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents txtPositionsName As System.Windows.Forms.TextBox
    Friend WithEvents Anzahl_NumEdit As SellaVia.Windows.NumEdit
    Friend WithEvents lblPositionsName As System.Windows.Forms.Label
    Friend WithEvents lblAnzahl As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPosPropsEdit))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.txtPositionsName = New System.Windows.Forms.TextBox()
        Me.lblPositionsName = New System.Windows.Forms.Label()
        Me.lblAnzahl = New System.Windows.Forms.Label()
        Me.Anzahl_NumEdit = New SellaVia.Windows.NumEdit()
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
        '
        'txtPositionsName
        '
        resources.ApplyResources(Me.txtPositionsName, "txtPositionsName")
        Me.txtPositionsName.Name = "txtPositionsName"
        '
        'lblPositionsName
        '
        resources.ApplyResources(Me.lblPositionsName, "lblPositionsName")
        Me.lblPositionsName.Name = "lblPositionsName"
        '
        'lblAnzahl
        '
        resources.ApplyResources(Me.lblAnzahl, "lblAnzahl")
        Me.lblAnzahl.Name = "lblAnzahl"
        '
        'Anzahl_NumEdit
        '
        resources.ApplyResources(Me.Anzahl_NumEdit, "Anzahl_NumEdit")
        Me.Anzahl_NumEdit.Max = 5000.0R
        Me.Anzahl_NumEdit.Min = 0R
        Me.Anzahl_NumEdit.Name = "Anzahl_NumEdit"
        Me.Anzahl_NumEdit.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Integer
        Me.Anzahl_NumEdit.Value = "1"
        '
        'frmPosPropsEdit
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.Anzahl_NumEdit)
        Me.Controls.Add(Me.txtPositionsName)
        Me.Controls.Add(Me.lblPositionsName)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblAnzahl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPosPropsEdit"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
