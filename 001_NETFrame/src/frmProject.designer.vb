<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProject
    Inherits frmBasis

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

    Friend WithEvents Project_3 As SellaVia.Windows.NumEdit
    Friend WithEvents Project_2 As SellaVia.Windows.NumEdit
    Friend WithEvents Project_1 As SellaVia.Windows.NumEdit
    Friend WithEvents Designer_2 As SellaVia.Windows.NumEdit
    Friend WithEvents Designer_1 As SellaVia.Windows.NumEdit
    Friend WithEvents Project_Num As SellaVia.Windows.NumEdit
    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents lblProjekt As System.Windows.Forms.Label
    Friend WithEvents lblErsteller As System.Windows.Forms.Label
    Friend WithEvents lblProjectRemark As System.Windows.Forms.Label
    Friend WithEvents Project_Remark As SellaVia.Windows.NumEdit
    Friend WithEvents lblProjektNummer As System.Windows.Forms.Label
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProject))
        Me.Project_3 = New SellaVia.Windows.NumEdit()
        Me.Project_2 = New SellaVia.Windows.NumEdit()
        Me.Project_1 = New SellaVia.Windows.NumEdit()
        Me.lblProjekt = New System.Windows.Forms.Label()
        Me.Designer_2 = New SellaVia.Windows.NumEdit()
        Me.Designer_1 = New SellaVia.Windows.NumEdit()
        Me.lblErsteller = New System.Windows.Forms.Label()
        Me.Project_Num = New SellaVia.Windows.NumEdit()
        Me.lblProjektNummer = New System.Windows.Forms.Label()
        Me.panBackground = New System.Windows.Forms.Panel()
        Me.lblProjectRemark = New System.Windows.Forms.Label()
        Me.Project_Remark = New SellaVia.Windows.NumEdit()
        Me.panBackground.SuspendLayout()
        Me.SuspendLayout()
        '
        'Project_3
        '
        resources.ApplyResources(Me.Project_3, "Project_3")
        Me.Project_3.Max = 100R
        Me.Project_3.Min = 0R
        Me.Project_3.Name = "Project_3"
        Me.Project_3.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Project_3.Tag = "Project_3"
        Me.Project_3.Value = ""
        '
        'Project_2
        '
        resources.ApplyResources(Me.Project_2, "Project_2")
        Me.Project_2.Max = 100R
        Me.Project_2.Min = 0R
        Me.Project_2.Name = "Project_2"
        Me.Project_2.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Project_2.Tag = "Project_2"
        Me.Project_2.Value = ""
        '
        'Project_1
        '
        resources.ApplyResources(Me.Project_1, "Project_1")
        Me.Project_1.Max = 100R
        Me.Project_1.Min = 0R
        Me.Project_1.Name = "Project_1"
        Me.Project_1.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Project_1.Tag = "Project_1"
        Me.Project_1.Value = ""
        '
        'lblProjekt
        '
        resources.ApplyResources(Me.lblProjekt, "lblProjekt")
        Me.lblProjekt.BackColor = System.Drawing.SystemColors.Control
        Me.lblProjekt.ForeColor = System.Drawing.Color.Black
        Me.lblProjekt.Name = "lblProjekt"
        '
        'Designer_2
        '
        resources.ApplyResources(Me.Designer_2, "Designer_2")
        Me.Designer_2.Max = 100R
        Me.Designer_2.Min = 0R
        Me.Designer_2.Name = "Designer_2"
        Me.Designer_2.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Designer_2.Tag = "Designer_2"
        Me.Designer_2.Value = ""
        '
        'Designer_1
        '
        resources.ApplyResources(Me.Designer_1, "Designer_1")
        Me.Designer_1.Max = 100R
        Me.Designer_1.Min = 0R
        Me.Designer_1.Name = "Designer_1"
        Me.Designer_1.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Designer_1.Tag = "Designer_1"
        Me.Designer_1.Value = ""
        '
        'lblErsteller
        '
        resources.ApplyResources(Me.lblErsteller, "lblErsteller")
        Me.lblErsteller.BackColor = System.Drawing.SystemColors.Control
        Me.lblErsteller.Name = "lblErsteller"
        '
        'Project_Num
        '
        resources.ApplyResources(Me.Project_Num, "Project_Num")
        Me.Project_Num.Max = 100R
        Me.Project_Num.Min = 0R
        Me.Project_Num.Name = "Project_Num"
        Me.Project_Num.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Project_Num.Tag = "Project_Num"
        Me.Project_Num.Value = ""
        '
        'lblProjektNummer
        '
        resources.ApplyResources(Me.lblProjektNummer, "lblProjektNummer")
        Me.lblProjektNummer.BackColor = System.Drawing.SystemColors.Control
        Me.lblProjektNummer.Name = "lblProjektNummer"
        '
        'panBackground
        '
        resources.ApplyResources(Me.panBackground, "panBackground")
        Me.panBackground.Controls.Add(Me.lblProjectRemark)
        Me.panBackground.Controls.Add(Me.Project_Remark)
        Me.panBackground.Controls.Add(Me.lblProjektNummer)
        Me.panBackground.Controls.Add(Me.Project_Num)
        Me.panBackground.Controls.Add(Me.lblErsteller)
        Me.panBackground.Controls.Add(Me.Designer_1)
        Me.panBackground.Controls.Add(Me.Designer_2)
        Me.panBackground.Controls.Add(Me.lblProjekt)
        Me.panBackground.Controls.Add(Me.Project_1)
        Me.panBackground.Controls.Add(Me.Project_2)
        Me.panBackground.Controls.Add(Me.Project_3)
        Me.panBackground.Name = "panBackground"
        '
        'lblProjectRemark
        '
        resources.ApplyResources(Me.lblProjectRemark, "lblProjectRemark")
        Me.lblProjectRemark.BackColor = System.Drawing.SystemColors.Control
        Me.lblProjectRemark.Name = "lblProjectRemark"
        '
        'Project_Remark
        '
        resources.ApplyResources(Me.Project_Remark, "Project_Remark")
        Me.Project_Remark.Max = 100R
        Me.Project_Remark.Min = 0R
        Me.Project_Remark.Name = "Project_Remark"
        Me.Project_Remark.RangeOfValue = SellaVia.Windows.NumEdit.RangeValue.Int
        Me.Project_Remark.Tag = "Project_Remark"
        Me.Project_Remark.Value = ""
        '
        'frmProject
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.panBackground)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmProject"
        Me.panBackground.ResumeLayout(False)
        Me.panBackground.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
