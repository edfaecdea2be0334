<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListSelect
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
    Friend WithEvents lblSelectList As System.Windows.Forms.Label
    Friend WithEvents radMuffenStab As System.Windows.Forms.RadioButton
    Friend WithEvents radKreuzverband As System.Windows.Forms.RadioButton
    Friend WithEvents radKreisscheibe As System.Windows.Forms.RadioButton
    Friend WithEvents radGabelstueck As System.Windows.Forms.RadioButton
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListSelect))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSelectList = New System.Windows.Forms.Label()
        Me.radMuffenStab = New System.Windows.Forms.RadioButton()
        Me.radKreuzverband = New System.Windows.Forms.RadioButton()
        Me.radKreisscheibe = New System.Windows.Forms.RadioButton()
        Me.radGabelstueck = New System.Windows.Forms.RadioButton()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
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
        'lblSelectList
        '
        resources.ApplyResources(Me.lblSelectList, "lblSelectList")
        Me.lblSelectList.Name = "lblSelectList"
        '
        'radMuffenStab
        '
        Me.radMuffenStab.Checked = True
        resources.ApplyResources(Me.radMuffenStab, "radMuffenStab")
        Me.radMuffenStab.Name = "radMuffenStab"
        Me.radMuffenStab.TabStop = True
        '
        'radKreuzverband
        '
        resources.ApplyResources(Me.radKreuzverband, "radKreuzverband")
        Me.radKreuzverband.Name = "radKreuzverband"
        Me.radKreuzverband.TabStop = True
        '
        'radKreisscheibe
        '
        resources.ApplyResources(Me.radKreisscheibe, "radKreisscheibe")
        Me.radKreisscheibe.Name = "radKreisscheibe"
        Me.radKreisscheibe.TabStop = True
        '
        'radGabelstueck
        '
        resources.ApplyResources(Me.radGabelstueck, "radGabelstueck")
        Me.radGabelstueck.Name = "radGabelstueck"
        Me.radGabelstueck.TabStop = True
        '
        'Line3D2
        '
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Name = "Line3D2"
        '
        'frmListSelect
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.radMuffenStab)
        Me.Controls.Add(Me.lblSelectList)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.radKreuzverband)
        Me.Controls.Add(Me.radKreisscheibe)
        Me.Controls.Add(Me.radGabelstueck)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmListSelect"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
End Class
