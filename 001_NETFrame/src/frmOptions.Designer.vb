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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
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
        resources.ApplyResources(Me.grpAddressOnPrintout, "grpAddressOnPrintout")
        Me.grpAddressOnPrintout.Name = "grpAddressOnPrintout"
        Me.grpAddressOnPrintout.TabStop = False
        '
        'rbStandard
        '
        Me.rbStandard.AutoSize = True
        Me.rbStandard.Checked = True
        resources.ApplyResources(Me.rbStandard, "rbStandard")
        Me.rbStandard.Name = "rbStandard"
        Me.rbStandard.TabStop = True
        '
        'rbNewMarkets_Portugal
        '
        Me.rbNewMarkets_Portugal.AutoSize = True
        resources.ApplyResources(Me.rbNewMarkets_Portugal, "rbNewMarkets_Portugal")
        Me.rbNewMarkets_Portugal.Name = "rbNewMarkets_Portugal"
        '
        'txtNewMarkets_Portugal
        '
        resources.ApplyResources(Me.txtNewMarkets_Portugal, "txtNewMarkets_Portugal")
        Me.txtNewMarkets_Portugal.Name = "txtNewMarkets_Portugal"
        '
        'rbNewMarkets_Spain
        '
        Me.rbNewMarkets_Spain.AutoSize = True
        resources.ApplyResources(Me.rbNewMarkets_Spain, "rbNewMarkets_Spain")
        Me.rbNewMarkets_Spain.Name = "rbNewMarkets_Spain"
        '
        'txtNewMarkets_Spain
        '
        resources.ApplyResources(Me.txtNewMarkets_Spain, "txtNewMarkets_Spain")
        Me.txtNewMarkets_Spain.Name = "txtNewMarkets_Spain"
        '
        'rbAlternative
        '
        Me.rbAlternative.AutoSize = True
        resources.ApplyResources(Me.rbAlternative, "rbAlternative")
        Me.rbAlternative.Name = "rbAlternative"
        '
        'txtAlternative
        '
        resources.ApplyResources(Me.txtAlternative, "txtAlternative")
        Me.txtAlternative.Name = "txtAlternative"
        '
        'grpPlusTools
        '
        Me.grpPlusTools.Controls.Add(Me.lblPlusTools)
        resources.ApplyResources(Me.grpPlusTools, "grpPlusTools")
        Me.grpPlusTools.Name = "grpPlusTools"
        Me.grpPlusTools.TabStop = False
        '
        'lblPlusTools
        '
        resources.ApplyResources(Me.lblPlusTools, "lblPlusTools")
        Me.lblPlusTools.Name = "lblPlusTools"
        '
        'Line3D2
        '
        Me.Line3D2.Color1 = System.Drawing.Color.DarkGray
        Me.Line3D2.Color2 = System.Drawing.Color.White
        resources.ApplyResources(Me.Line3D2, "Line3D2")
        Me.Line3D2.Name = "Line3D2"
        Me.Line3D2.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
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
        Me.grpAddressOnPrintout.ResumeLayout(False)
        Me.grpAddressOnPrintout.PerformLayout()
        Me.grpPlusTools.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
