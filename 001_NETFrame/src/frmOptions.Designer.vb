<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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

    Friend WithEvents grpAddressOnPrintout As System.Windows.Forms.GroupBox
    Friend WithEvents rbStandard As System.Windows.Forms.RadioButton
    Friend WithEvents rbNewMarkets_Portugal As System.Windows.Forms.RadioButton
    Friend WithEvents rbNewMarkets_Spain As System.Windows.Forms.RadioButton
    Friend WithEvents rbAlternative As System.Windows.Forms.RadioButton
    Friend WithEvents txtNewMarkets_Portugal As System.Windows.Forms.TextBox
    Friend WithEvents txtNewMarkets_Spain As System.Windows.Forms.TextBox
    Friend WithEvents txtAlternative As System.Windows.Forms.TextBox
    Friend WithEvents grpPlusTools As System.Windows.Forms.GroupBox
    Friend WithEvents lblPlusTools As System.Windows.Forms.Label
    Friend WithEvents Line3D2 As SellaVia.Windows.Line3D
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpAddressOnPrintout = New System.Windows.Forms.GroupBox()
        Me.rbStandard = New System.Windows.Forms.RadioButton()
        Me.rbNewMarkets_Portugal = New System.Windows.Forms.RadioButton()
        Me.rbNewMarkets_Spain = New System.Windows.Forms.RadioButton()
        Me.rbAlternative = New System.Windows.Forms.RadioButton()
        Me.txtNewMarkets_Portugal = New System.Windows.Forms.TextBox()
        Me.txtNewMarkets_Spain = New System.Windows.Forms.TextBox()
        Me.txtAlternative = New System.Windows.Forms.TextBox()
        Me.grpPlusTools = New System.Windows.Forms.GroupBox()
        Me.lblPlusTools = New System.Windows.Forms.Label()
        Me.Line3D2 = New SellaVia.Windows.Line3D()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.grpAddressOnPrintout.SuspendLayout()
        Me.grpPlusTools.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAddressOnPrintout
        '
        Me.grpAddressOnPrintout.Controls.Add(Me.rbStandard)
        Me.grpAddressOnPrintout.Controls.Add(Me.rbNewMarkets_Portugal)
        Me.grpAddressOnPrintout.Controls.Add(Me.txtNewMarkets_Portugal)
        Me.grpAddressOnPrintout.Controls.Add(Me.rbNewMarkets_Spain)
        Me.grpAddressOnPrintout.Controls.Add(Me.txtNewMarkets_Spain)
        Me.grpAddressOnPrintout.Controls.Add(Me.rbAlternative)
        Me.grpAddressOnPrintout.Controls.Add(Me.txtAlternative)
        Me.grpAddressOnPrintout.Location = New System.Drawing.Point(12, 12)
        Me.grpAddressOnPrintout.Name = "grpAddressOnPrintout"
        Me.grpAddressOnPrintout.Size = New System.Drawing.Size(460, 210)
        Me.grpAddressOnPrintout.TabIndex = 0
        Me.grpAddressOnPrintout.TabStop = False
        Me.grpAddressOnPrintout.Text = "Adresse auf dem Ausdruck"
        '
        'rbStandard
        '
        Me.rbStandard.AutoSize = True
        Me.rbStandard.Checked = True
        Me.rbStandard.Location = New System.Drawing.Point(12, 22)
        Me.rbStandard.Name = "rbStandard"
        Me.rbStandard.TabIndex = 0
        Me.rbStandard.TabStop = True
        Me.rbStandard.Text = "Standard (Kontaktadresse)"
        '
        'rbNewMarkets_Portugal
        '
        Me.rbNewMarkets_Portugal.AutoSize = True
        Me.rbNewMarkets_Portugal.Location = New System.Drawing.Point(12, 48)
        Me.rbNewMarkets_Portugal.Name = "rbNewMarkets_Portugal"
        Me.rbNewMarkets_Portugal.TabIndex = 1
        Me.rbNewMarkets_Portugal.Text = "Neue Märkte Portugal"
        '
        'txtNewMarkets_Portugal
        '
        Me.txtNewMarkets_Portugal.Location = New System.Drawing.Point(30, 74)
        Me.txtNewMarkets_Portugal.Name = "txtNewMarkets_Portugal"
        Me.txtNewMarkets_Portugal.Size = New System.Drawing.Size(416, 20)
        Me.txtNewMarkets_Portugal.TabIndex = 2
        '
        'rbNewMarkets_Spain
        '
        Me.rbNewMarkets_Spain.AutoSize = True
        Me.rbNewMarkets_Spain.Location = New System.Drawing.Point(12, 100)
        Me.rbNewMarkets_Spain.Name = "rbNewMarkets_Spain"
        Me.rbNewMarkets_Spain.TabIndex = 3
        Me.rbNewMarkets_Spain.Text = "Neue Märkte Spanien"
        '
        'txtNewMarkets_Spain
        '
        Me.txtNewMarkets_Spain.Location = New System.Drawing.Point(30, 126)
        Me.txtNewMarkets_Spain.Name = "txtNewMarkets_Spain"
        Me.txtNewMarkets_Spain.Size = New System.Drawing.Size(416, 20)
        Me.txtNewMarkets_Spain.TabIndex = 4
        '
        'rbAlternative
        '
        Me.rbAlternative.AutoSize = True
        Me.rbAlternative.Location = New System.Drawing.Point(12, 152)
        Me.rbAlternative.Name = "rbAlternative"
        Me.rbAlternative.TabIndex = 5
        Me.rbAlternative.Text = "Andere Adresse"
        '
        'txtAlternative
        '
        Me.txtAlternative.Location = New System.Drawing.Point(30, 178)
        Me.txtAlternative.Name = "txtAlternative"
        Me.txtAlternative.Size = New System.Drawing.Size(416, 20)
        Me.txtAlternative.TabIndex = 6
        '
        'grpPlusTools
        '
        Me.grpPlusTools.Controls.Add(Me.lblPlusTools)
        Me.grpPlusTools.Location = New System.Drawing.Point(12, 230)
        Me.grpPlusTools.Name = "grpPlusTools"
        Me.grpPlusTools.Size = New System.Drawing.Size(460, 50)
        Me.grpPlusTools.TabIndex = 1
        Me.grpPlusTools.TabStop = False
        Me.grpPlusTools.Text = "PLUS-Tools"
        '
        'lblPlusTools
        '
        Me.lblPlusTools.Location = New System.Drawing.Point(12, 22)
        Me.lblPlusTools.Name = "lblPlusTools"
        Me.lblPlusTools.Size = New System.Drawing.Size(434, 18)
        Me.lblPlusTools.TabIndex = 0
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        Me.Line3D2.Location = New System.Drawing.Point(12, 290)
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.Size = New System.Drawing.Size(460, 2)
        Me.Line3D2.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(316, 302)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(397, 302)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Abbrechen"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(484, 337)
        Me.Controls.Add(Me.grpAddressOnPrintout)
        Me.Controls.Add(Me.grpPlusTools)
        Me.Controls.Add(Me.Line3D2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.grpAddressOnPrintout.ResumeLayout(False)
        Me.grpAddressOnPrintout.PerformLayout()
        Me.grpPlusTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
