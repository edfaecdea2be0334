<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRohrSonder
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents lblHinweis As Label
    Friend WithEvents lblHinweisText As Label
    Friend WithEvents lblSonderabmessung As Label
    Public WithEvents RohrSonder_ComboBox As ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRohrSonder))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.lblHinweis = New System.Windows.Forms.Label()
        Me.lblHinweisText = New System.Windows.Forms.Label()
        Me.RohrSonder_ComboBox = New System.Windows.Forms.ComboBox()
        Me.lblSonderabmessung = New System.Windows.Forms.Label()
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
        'lblHinweis
        '
        resources.ApplyResources(Me.lblHinweis, "lblHinweis")
        Me.lblHinweis.Name = "lblHinweis"
        '
        'lblHinweisText
        '
        resources.ApplyResources(Me.lblHinweisText, "lblHinweisText")
        Me.lblHinweisText.Name = "lblHinweisText"
        '
        'RohrSonder_ComboBox
        '
        Me.RohrSonder_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.RohrSonder_ComboBox, "RohrSonder_ComboBox")
        Me.RohrSonder_ComboBox.Items.AddRange(New Object() {resources.GetString("RohrSonder_ComboBox.Items"), resources.GetString("RohrSonder_ComboBox.Items1"), resources.GetString("RohrSonder_ComboBox.Items2"), resources.GetString("RohrSonder_ComboBox.Items3"), resources.GetString("RohrSonder_ComboBox.Items4"), resources.GetString("RohrSonder_ComboBox.Items5"), resources.GetString("RohrSonder_ComboBox.Items6"), resources.GetString("RohrSonder_ComboBox.Items7"), resources.GetString("RohrSonder_ComboBox.Items8"), resources.GetString("RohrSonder_ComboBox.Items9"), resources.GetString("RohrSonder_ComboBox.Items10")})
        Me.RohrSonder_ComboBox.Name = "RohrSonder_ComboBox"
        '
        'lblSonderabmessung
        '
        resources.ApplyResources(Me.lblSonderabmessung, "lblSonderabmessung")
        Me.lblSonderabmessung.Name = "lblSonderabmessung"
        '
        'frmRohrSonder
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSonderabmessung)
        Me.Controls.Add(Me.RohrSonder_ComboBox)
        Me.Controls.Add(Me.lblHinweis)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblHinweisText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRohrSonder"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
