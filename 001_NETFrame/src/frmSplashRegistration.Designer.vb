<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashRegistration
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashRegistration))
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblRegKey6 = New System.Windows.Forms.Label()
        Me.lblRegKey2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.UnLockButton = New System.Windows.Forms.Button()
        Me.AnswerKeyTextBox = New System.Windows.Forms.TextBox()
        Me.lblRegKey5 = New System.Windows.Forms.Label()
        Me.RequestKeyTextBox = New System.Windows.Forms.TextBox()
        Me.lblRegKey4 = New System.Windows.Forms.Label()
        Me.EMailLabel = New System.Windows.Forms.LinkLabel()
        Me.lblRegKey1 = New System.Windows.Forms.Label()
        Me.lblRegKey7 = New System.Windows.Forms.Label()
        Me.lblRegKey8 = New System.Windows.Forms.Label()
        Me.VisualStatus_RegKey = New SellaVia.Windows.VisualStatus()
        Me.lblRegKey3 = New System.Windows.Forms.Label()
        Me.lblRegKey9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_1st = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRegKey1_Add = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PulseButton_RequestRegCode = New SellaVia.PulseButton.PulseButton()
        Me.btnCheckUpdate = New SellaVia.PulseButton.PulseButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.lbl_2nd = New System.Windows.Forms.Label()
        Me.lbl_3rd = New System.Windows.Forms.Label()
        Me.HelpProvider = New System.Windows.Forms.HelpProvider()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.BackColor = System.Drawing.Color.Transparent
        Me.lblPhone.ForeColor = System.Drawing.Color.Blue
        Me.lblPhone.Name = "lblPhone"
        '
        'lblRegKey6
        '
        resources.ApplyResources(Me.lblRegKey6, "lblRegKey6")
        Me.lblRegKey6.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey6.Name = "lblRegKey6"
        '
        'lblRegKey2
        '
        resources.ApplyResources(Me.lblRegKey2, "lblRegKey2")
        Me.lblRegKey2.BackColor = System.Drawing.SystemColors.Window
        Me.lblRegKey2.Name = "lblRegKey2"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'UnLockButton
        '
        resources.ApplyResources(Me.UnLockButton, "UnLockButton")
        Me.UnLockButton.Name = "UnLockButton"
        '
        'AnswerKeyTextBox
        '
        resources.ApplyResources(Me.AnswerKeyTextBox, "AnswerKeyTextBox")
        Me.AnswerKeyTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.AnswerKeyTextBox.Name = "AnswerKeyTextBox"
        '
        'lblRegKey5
        '
        resources.ApplyResources(Me.lblRegKey5, "lblRegKey5")
        Me.lblRegKey5.Name = "lblRegKey5"
        '
        'RequestKeyTextBox
        '
        resources.ApplyResources(Me.RequestKeyTextBox, "RequestKeyTextBox")
        Me.RequestKeyTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.RequestKeyTextBox.Name = "RequestKeyTextBox"
        Me.RequestKeyTextBox.ReadOnly = True
        '
        'lblRegKey4
        '
        resources.ApplyResources(Me.lblRegKey4, "lblRegKey4")
        Me.lblRegKey4.Name = "lblRegKey4"
        '
        'EMailLabel
        '
        resources.ApplyResources(Me.EMailLabel, "EMailLabel")
        Me.EMailLabel.Name = "EMailLabel"
        Me.EMailLabel.TabStop = True
        '
        'lblRegKey1
        '
        resources.ApplyResources(Me.lblRegKey1, "lblRegKey1")
        Me.lblRegKey1.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey1.Name = "lblRegKey1"
        '
        'lblRegKey7
        '
        resources.ApplyResources(Me.lblRegKey7, "lblRegKey7")
        Me.lblRegKey7.BackColor = System.Drawing.SystemColors.Window
        Me.lblRegKey7.Name = "lblRegKey7"
        '
        'lblRegKey8
        '
        resources.ApplyResources(Me.lblRegKey8, "lblRegKey8")
        Me.lblRegKey8.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey8.Name = "lblRegKey8"
        '
        'VisualStatus_RegKey
        '
        resources.ApplyResources(Me.VisualStatus_RegKey, "VisualStatus_RegKey")
        Me.VisualStatus_RegKey.Name = "VisualStatus_RegKey"
        Me.VisualStatus_RegKey.Status = SellaVia.Windows.VisualStatus.eVisualStatus.Positiv
        '
        'lblRegKey3
        '
        resources.ApplyResources(Me.lblRegKey3, "lblRegKey3")
        Me.lblRegKey3.BackColor = System.Drawing.SystemColors.Window
        Me.lblRegKey3.Name = "lblRegKey3"
        '
        'lblRegKey9
        '
        resources.ApplyResources(Me.lblRegKey9, "lblRegKey9")
        Me.lblRegKey9.BackColor = System.Drawing.Color.Transparent
        Me.lblRegKey9.Name = "lblRegKey9"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Name = "Label1"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lbl_1st)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Name = "Panel1"
        '
        'lbl_1st
        '
        resources.ApplyResources(Me.lbl_1st, "lbl_1st")
        Me.lbl_1st.Name = "lbl_1st"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegKey1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegKey3, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegKey7, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegKey2, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lblRegKey1_Add, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lblRegKey1_Add
        '
        resources.ApplyResources(Me.lblRegKey1_Add, "lblRegKey1_Add")
        Me.lblRegKey1_Add.Name = "lblRegKey1_Add"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblRegKey8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRegKey9, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.EMailLabel, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.lblRegKey6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblPhone, 0, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'PulseButton_RequestRegCode
        '
        resources.ApplyResources(Me.PulseButton_RequestRegCode, "PulseButton_RequestRegCode")
        Me.PulseButton_RequestRegCode.ButtonColorBottom = System.Drawing.SystemColors.Window
        Me.PulseButton_RequestRegCode.ButtonColorTop = System.Drawing.SystemColors.Window
        Me.PulseButton_RequestRegCode.CornerRadius = 2
        Me.PulseButton_RequestRegCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PulseButton_RequestRegCode.FocusColor = System.Drawing.Color.Red
        Me.PulseButton_RequestRegCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PulseButton_RequestRegCode.Image = Global.NETFrame.My.Resources.Resources.Register_White
        Me.PulseButton_RequestRegCode.Name = "PulseButton_RequestRegCode"
        Me.PulseButton_RequestRegCode.NumberOfPulses = 1
        Me.PulseButton_RequestRegCode.PulseColor = System.Drawing.Color.DimGray
        Me.PulseButton_RequestRegCode.PulseSpeed = 0.25!
        Me.PulseButton_RequestRegCode.ShapeType = SellaVia.PulseButton.PulseButton.Shape.Ellipse
        Me.ToolTip1.SetToolTip(Me.PulseButton_RequestRegCode, resources.GetString("PulseButton_RequestRegCode.ToolTip"))
        Me.PulseButton_RequestRegCode.UseVisualStyleBackColor = True
        '
        'btnCheckUpdate
        '
        Me.btnCheckUpdate.ButtonColorBottom = System.Drawing.SystemColors.Window
        Me.btnCheckUpdate.ButtonColorTop = System.Drawing.SystemColors.Window
        Me.btnCheckUpdate.CornerRadius = 2
        resources.ApplyResources(Me.btnCheckUpdate, "btnCheckUpdate")
        Me.btnCheckUpdate.FocusColor = System.Drawing.Color.Red
        Me.btnCheckUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheckUpdate.Image = Global.NETFrame.My.Resources.Resources.Update_48x48
        Me.btnCheckUpdate.Name = "btnCheckUpdate"
        Me.btnCheckUpdate.NumberOfPulses = 1
        Me.btnCheckUpdate.PulseSpeed = 0.3!
        Me.btnCheckUpdate.ShapeType = SellaVia.PulseButton.PulseButton.Shape.Ellipse
        Me.HelpProvider.SetShowHelp(Me.btnCheckUpdate, CType(resources.GetObject("btnCheckUpdate.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnCheckUpdate, resources.GetString("btnCheckUpdate.ToolTip"))
        Me.btnCheckUpdate.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.lblRegKey4, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblRegKey5, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.RequestKeyTextBox, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.AnswerKeyTextBox, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btnCancel, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.UnLockButton, 1, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'StartButton
        '
        resources.ApplyResources(Me.StartButton, "StartButton")
        Me.StartButton.Name = "StartButton"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'lbl_2nd
        '
        resources.ApplyResources(Me.lbl_2nd, "lbl_2nd")
        Me.lbl_2nd.Name = "lbl_2nd"
        '
        'lbl_3rd
        '
        resources.ApplyResources(Me.lbl_3rd, "lbl_3rd")
        Me.lbl_3rd.Name = "lbl_3rd"
        '
        'frmSplashRegistration
        '
        Me.AcceptButton = Me.UnLockButton
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCheckUpdate)
        Me.Controls.Add(Me.PulseButton_RequestRegCode)
        Me.Controls.Add(Me.lbl_3rd)
        Me.Controls.Add(Me.lbl_2nd)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.VisualStatus_RegKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplashRegistration"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblRegKey6 As System.Windows.Forms.Label
    Friend WithEvents lblRegKey2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents UnLockButton As System.Windows.Forms.Button
    Friend WithEvents AnswerKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblRegKey5 As System.Windows.Forms.Label
    Friend WithEvents RequestKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblRegKey4 As System.Windows.Forms.Label
    Friend WithEvents EMailLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegKey1 As System.Windows.Forms.Label
    Friend WithEvents lblRegKey7 As System.Windows.Forms.Label
    Friend WithEvents lblRegKey8 As System.Windows.Forms.Label
    Friend WithEvents VisualStatus_RegKey As SellaVia.Windows.VisualStatus
    Friend WithEvents lblRegKey3 As System.Windows.Forms.Label
    Friend WithEvents lblRegKey9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents lblRegKey1_Add As System.Windows.Forms.Label
    Friend WithEvents lbl_1st As System.Windows.Forms.Label
    Friend WithEvents lbl_2nd As System.Windows.Forms.Label
    Friend WithEvents lbl_3rd As System.Windows.Forms.Label
    Friend WithEvents PulseButton_RequestRegCode As SellaVia.PulseButton.PulseButton
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    Friend WithEvents btnCheckUpdate As SellaVia.PulseButton.PulseButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
