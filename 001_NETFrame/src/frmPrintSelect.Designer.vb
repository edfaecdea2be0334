<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintSelect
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
    Friend WithEvents lblSelectPrinting As System.Windows.Forms.Label
    Friend WithEvents radBemessung As System.Windows.Forms.RadioButton
    Friend WithEvents radKonfiguration As System.Windows.Forms.RadioButton
    Friend WithEvents radAlles As System.Windows.Forms.RadioButton
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintSelect))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSelectPrinting = New System.Windows.Forms.Label()
        Me.radBemessung = New System.Windows.Forms.RadioButton()
        Me.radKonfiguration = New System.Windows.Forms.RadioButton()
        Me.radAlles = New System.Windows.Forms.RadioButton()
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
        'lblSelectPrinting
        '
        resources.ApplyResources(Me.lblSelectPrinting, "lblSelectPrinting")
        Me.lblSelectPrinting.Name = "lblSelectPrinting"
        '
        'radBemessung
        '
        Me.radBemessung.Checked = True
        resources.ApplyResources(Me.radBemessung, "radBemessung")
        Me.radBemessung.Name = "radBemessung"
        Me.radBemessung.TabStop = True
        '
        'radKonfiguration
        '
        resources.ApplyResources(Me.radKonfiguration, "radKonfiguration")
        Me.radKonfiguration.Name = "radKonfiguration"
        Me.radKonfiguration.TabStop = True
        '
        'radAlles
        '
        resources.ApplyResources(Me.radAlles, "radAlles")
        Me.radAlles.Name = "radAlles"
        Me.radAlles.TabStop = True
        '
        'Line3D2
        '
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Name = "Line3D2"
        '
        'frmPrintSelect
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.radBemessung)
        Me.Controls.Add(Me.lblSelectPrinting)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.radKonfiguration)
        Me.Controls.Add(Me.radAlles)
        Me.Controls.Add(Me.Line3D2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintSelect"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
End Class
