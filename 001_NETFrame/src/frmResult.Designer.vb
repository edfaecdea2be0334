<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResult
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents lblErgebnisse As System.Windows.Forms.Label
    Friend WithEvents lstResults As System.Windows.Forms.ListView
    Friend WithEvents colNum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents colResult As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblResultsViewMode As System.Windows.Forms.Label
    Friend WithEvents listboxResults As System.Windows.Forms.ListBox


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResult))
        Me.listboxResults = New System.Windows.Forms.ListBox()
        Me.panBackground = New System.Windows.Forms.Panel()
        Me.lstResults = New System.Windows.Forms.ListView()
        Me.colNum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colResult = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblErgebnisse = New System.Windows.Forms.Label()
        Me.lblResultsViewMode = New System.Windows.Forms.Label()
        Me.panBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'listboxResults
        '
        Me.listboxResults.BackColor = System.Drawing.Color.White
        Me.listboxResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.listboxResults, "listboxResults")
        Me.listboxResults.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.listboxResults.Name = "listboxResults"
        '
        'panBackground
        '
        Me.panBackground.BackColor = System.Drawing.Color.White
        Me.panBackground.Controls.Add(Me.lstResults)
        Me.panBackground.Controls.Add(Me.listboxResults)
        Me.panBackground.Controls.Add(Me.lblErgebnisse)
        resources.ApplyResources(Me.panBackground, "panBackground")
        Me.panBackground.Name = "panBackground"
        '
        'lstResults
        '
        Me.lstResults.BackColor = System.Drawing.Color.White
        Me.lstResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNum, Me.colValue, Me.colResult})
        resources.ApplyResources(Me.lstResults, "lstResults")
        Me.lstResults.FullRowSelect = True
        Me.lstResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Scrollable = False
        Me.lstResults.ShowItemToolTips = True
        Me.lstResults.UseCompatibleStateImageBehavior = False
        Me.lstResults.View = System.Windows.Forms.View.Details
        '
        'colNum
        '
        resources.ApplyResources(Me.colNum, "colNum")
        '
        'colValue
        '
        resources.ApplyResources(Me.colValue, "colValue")
        '
        'colResult
        '
        resources.ApplyResources(Me.colResult, "colResult")
        '
        'lblErgebnisse
        '
        resources.ApplyResources(Me.lblErgebnisse, "lblErgebnisse")
        Me.lblErgebnisse.Name = "lblErgebnisse"
        '
        'lblResultsViewMode
        '
        Me.lblResultsViewMode.BackColor = System.Drawing.SystemColors.ControlDark
        resources.ApplyResources(Me.lblResultsViewMode, "lblResultsViewMode")
        Me.lblResultsViewMode.ForeColor = System.Drawing.Color.White
        Me.lblResultsViewMode.Name = "lblResultsViewMode"
        '
        'frmResult
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.panBackground)
        Me.Controls.Add(Me.lblResultsViewMode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmResult"
        Me.ShowInTaskbar = False
        Me.panBackground.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
