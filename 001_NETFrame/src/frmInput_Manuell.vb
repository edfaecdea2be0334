Imports System.Drawing
Imports System.Windows.Forms
Imports UtilCSharp.Utility

Imports SellaVia
Imports SellaVia.Windows
Imports SellaVia.Data
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports rennerix

Partial Public Class frmInput_Manuell
    Inherits frmBasis

#Region "Eigenschaften"
    ''' <summary>
    ''' Declared WithEvents, as are the other controls below, so a method with a Handles clause
    ''' naming one of them is connected automatically without an AddHandler call.
    ''' </summary>
    Friend WithEvents txtPositionName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Cal As System.Windows.Forms.Button
    Friend WithEvents panBackground_Bottom As System.Windows.Forms.Panel
    Friend WithEvents panBackgroundTop As System.Windows.Forms.Panel
    Friend WithEvents panBackground As System.Windows.Forms.Panel
    Friend WithEvents panHelpOffset As System.Windows.Forms.Panel
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents lblStab As System.Windows.Forms.Label
    Friend WithEvents lblSystemlaenge As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip instance can serve every control on the form, because the text for each control
    ''' is registered on it separately through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnAdoptPosition As System.Windows.Forms.Button
    Friend WithEvents lblMatAusfuehrung As System.Windows.Forms.Label
    Friend WithEvents panEingabeTyp As System.Windows.Forms.Panel
    ''' <summary>
    ''' Number edit control for the system length. Its value is read and written through its own
    ''' members rather than the Text of a plain TextBox.
    ''' </summary>
    Friend WithEvents numMS_SystemLaenge As SellaVia.Windows.NumEdit
    ''' <summary>
    ''' Standard WinForms component container. Components added to it, such as a ToolTip created
    ''' with it, are disposed together when it is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' With WithEvents, assigning a new cDataList detaches the Handles handlers from the previous
    ''' instance and attaches them to the new one. Assigning Nothing stops event delivery.
    ''' </summary>
    Private WithEvents _Data As cDataList
    ''' <summary>
    ''' Same rule as _Data: the handlers follow whichever instance is currently assigned here.
    ''' </summary>
    Private WithEvents _Calculation As cCalculation_DetanKonfig
    ''' <summary>
    ''' Combo box for the bar diameter. Its list contents and its selected index are separate state,
    ''' so reading a selection before the list is filled gives no item.
    ''' </summary>
    Friend WithEvents cboStabDurchmesser As System.Windows.Forms.ComboBox
    Friend WithEvents panMuffenStab As System.Windows.Forms.Panel
    Friend WithEvents panKreisscheibe As System.Windows.Forms.Panel
    Friend WithEvents panKreuzverband As System.Windows.Forms.Panel
    Friend WithEvents lblMS_Kreuzverbindung As System.Windows.Forms.Label
    Friend WithEvents lblMuffen As System.Windows.Forms.Label
    Friend WithEvents cboMS_Teillaengen As System.Windows.Forms.ComboBox
    Friend WithEvents panStab_MuffenSegel As System.Windows.Forms.Panel
    Friend WithEvents lblGabel As System.Windows.Forms.Label
    Friend WithEvents cboMS_Kreuzverbindung As System.Windows.Forms.ComboBox
    Friend WithEvents cboMS_Gabel As System.Windows.Forms.ComboBox
    Friend WithEvents lblTeilLaenge_A As System.Windows.Forms.Label
    ''' <summary>
    ''' The four partial-length inputs A to D each pair with a label and a millimetre unit label.
    ''' Showing or hiding one input means showing or hiding its two labels as well, or the layout is
    ''' left with orphaned captions.
    ''' </summary>
    Friend WithEvents numMS_TeilLaenge_A As SellaVia.Windows.NumEdit
    Friend WithEvents lbl_mm1 As System.Windows.Forms.Label
    Friend WithEvents lbl_mm2 As System.Windows.Forms.Label
    Friend WithEvents lblTeilLaenge_B As System.Windows.Forms.Label
    Friend WithEvents numMS_TeilLaenge_B As SellaVia.Windows.NumEdit
    Friend WithEvents numMS_TeilLaenge_C As SellaVia.Windows.NumEdit
    Friend WithEvents lblTeilLaenge_C As System.Windows.Forms.Label
    Friend WithEvents lbl_mm3 As System.Windows.Forms.Label
    Friend WithEvents lbl_mm4 As System.Windows.Forms.Label
    Friend WithEvents numMS_TeilLaenge_D As SellaVia.Windows.NumEdit
    Friend WithEvents lblTeilLaenge_D As System.Windows.Forms.Label
    Friend WithEvents lblTeilLaengen As System.Windows.Forms.Label
    Friend WithEvents cboMS_Muffen As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The three sail checkboxes are independent, so any combination of them, including none, can
    ''' be checked at once.
    ''' </summary>
    Friend WithEvents chkMS_MuffenSegel3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMS_MuffenSegel2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkMS_MuffenSegel1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoecherAnzahl As System.Windows.Forms.Label
    Friend WithEvents lblWinkelVerteilung As System.Windows.Forms.Label
    Friend WithEvents cboKS_WinkelVerteilung As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Number edit control for the hole count, used together with the angle distribution combo box
    ''' above it.
    ''' </summary>
    Friend WithEvents numKS_LoecherAnzahl As SellaVia.Windows.NumEdit
    ''' <summary>
    ''' Labels W1 to W6 each pair with a degree-unit label of the same index. That gives six angle
    ''' captions, and each pair should be shown or hidden together.
    ''' </summary>
    Friend WithEvents lblW1 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad1 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad2 As System.Windows.Forms.Label
    Friend WithEvents lblW2 As System.Windows.Forms.Label
    Friend WithEvents lblW3 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad3 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad4 As System.Windows.Forms.Label
    Friend WithEvents lblW4 As System.Windows.Forms.Label
    Friend WithEvents lblW5 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad5 As System.Windows.Forms.Label
    Friend WithEvents lblMassEinh_Grad6 As System.Windows.Forms.Label
    Friend WithEvents lblW6 As System.Windows.Forms.Label
#End Region

#Region "Fields"
#Region "Positionsname"
    ''' <summary>
    ''' As a String field it starts as Nothing until assigned, so any comparison against it has to
    ''' allow for Nothing and not only an empty string.
    ''' </summary>
    Private strPosNameBackup As String
#End Region

#End Region

    ''' <summary>
    ''' Starts as SizeF.Empty, with width and height 0, until assigned.
    ''' </summary>
    Private myScaleFactor As SizeF


#Region "Bauteilvarianten"
#End Region


#Region "Fields: Teillängen allg"

#End Region

#Region "Fields: Winkel allg"
#End Region

    ' Zulässige Materialien etc. für das jeweilige S-System

    ''' <summary>
    ''' KeyPreview is set in the designer, so F1 reaches the form from any control.
    ''' </summary>
    Private Sub frmInput_Manuell_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only F1 is acted on. Every other key passes through with no effect in this handler.
        If e.KeyCode = Keys.F1 Then
            ' Passing Me makes this form the parent of the help window. The event is not marked
            ' handled, so the focused control also receives the F1 key afterwards.
            Help.ShowHelp(Me, meldeFen.cLanguage.Obj.HelpFile)
        End If
    End Sub

End Class
