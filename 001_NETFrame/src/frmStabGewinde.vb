' Dialog that edits a thread type, a length mode and a length for a left and a right side, all
' kept in Shared fields so that callers set them before opening it and read them back after.
' Callers first set the flag, diameter, option, material and min/max lengths. The constructor
' sizes the panels, and Load then trims the mode lists, places the panels, sets the numeric bounds
' and loads the stored values into the controls. While the dialog is open, combo changes recompute
' enabling, preset lengths and range labels. btnOK_Click maps the list positions back onto the
' enums and lengths, and Cancel closes without writing anything.
Partial Public Class frmStabGewinde

    ''' <summary>
    ''' Read by the constructor, so it must be set before New; it decides whether the sonder mode is
    ''' offered and whether the length panel can ever be enabled.
    ''' </summary>
    Private Shared _IsPlusToolsActive As Boolean = False
    ''' <summary>
    ''' With material 0, only diameters 30 to 60 inclusive keep the lang entry in the mode lists;
    ''' any other value removes it.
    ''' </summary>
    Private Shared _SelGabelDurchm As Integer = 6
    Private Shared _SelGabelOption As Integer = 0
    ''' <summary>
    ''' Shared although SelMaterial exposes it as an instance property, so setting it on one
    ''' instance changes it for every instance.
    ''' </summary>
    Private Shared _SelMaterial As Integer = 0
    Public Shared GewTyp_Links As enGewindetyp = enGewindetyp.ohne
    Public Shared GewTyp_Rechts As enGewindetyp = enGewindetyp.ohne
    Public Shared GewLaengeModus_Links As enGewindelaengeModus = enGewindelaengeModus.standard
    Public Shared GewLaengeModus_Rechts As enGewindelaengeModus = enGewindelaengeModus.standard
    Public Shared GewLaenge_Links As Integer = 100
    Public Shared GewLaenge_Rechts As Integer = 100
    ''' <summary>
    ''' Lower and upper bound of the numeric length fields and of the clamp in SetValues; with both
    ''' left at -1, every loaded length is clamped to -1.
    ''' </summary>
    Public Shared GewMinLaenge As Integer = -1
    Public Shared GewMaxLaenge As Integer = -1
    ''' <summary>
    ''' Fixed length that lang mode writes into a length field; it is not used as a bound.
    ''' </summary>
    Public Shared GewMinLaenge_Lang As Integer = -1
    Public Shared GewMaxlaenge_Lang As Integer = -1
    Private ptPanelLocation_GewLinks As System.Drawing.Point
    Private ptPanelLocation_GewRechts As System.Drawing.Point
    ''' <summary>
    ''' Captured in the constructor and not read again in this class.
    ''' </summary>
    Private sizMe As System.Drawing.Size

#Region "Properties"
    Public Shared Property IsPlusToolsActive As Boolean
        Get
            Return _IsPlusToolsActive
        End Get
        Set(ByVal value As Boolean)
            _IsPlusToolsActive = value
        End Set
    End Property
    Public Shared Property SelGabelDurchm As Integer
        Get
            Return _SelGabelDurchm
        End Get
        Set(ByVal value As Integer)
            _SelGabelDurchm = value
        End Set
    End Property
    Public Shared Property SelGabelOption As Integer
        Get
            Return _SelGabelOption
        End Get
        Set(ByVal value As Integer)
            _SelGabelOption = value
        End Set
    End Property
    ''' <summary>
    ''' Instance property over a Shared field: a value set on any form instance is seen by all of
    ''' them.
    ''' </summary>
    Public Property SelMaterial As Integer
        Get
            Return _SelMaterial
        End Get
        Set(ByVal value As Integer)
            _SelMaterial = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Panel heights must be set before the locations are captured, because the right panel's
    ''' position is computed from the left panel's height.
    ''' </summary>
    Public Sub New()

        Dim Restarbeitung As Boolean = True

        InitializeComponent()

        If Not IsPlusToolsActive Then
            panGewindeLinks.Height = 83
            panGewindeRechts.Height = 83
        Else
            ' Restarbeitung is always True, so this test passes whenever PlusTools is active; the
            ' panels then get 117 instead of 83 and both mode lists start at their first entry.
            If IsPlusToolsActive = Restarbeitung Then
                panGewindeLinks.Height = 117
                panGewindeRechts.Height = 117
                Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                Me.cboGewindelaengeModusRechts.SelectedIndex = 0
            End If
        End If

        ' The right panel is placed 6 pixels below the left panel's bottom edge; e.g. a left panel
        ' at Y=10 with height 117 puts the right one at Y=133. SetLayout reuses these points.
        Dim ny As Integer = 6
        ptPanelLocation_GewLinks = New System.Drawing.Point(panGewindeLinks.Location.X, panGewindeLinks.Location.Y)
        ptPanelLocation_GewRechts = New System.Drawing.Point(panGewindeRechts.Location.X, panGewindeLinks.Location.Y + panGewindeLinks.Height + ny)
        sizMe = New System.Drawing.Size(Me.Width, Me.Height)
    End Sub

    ''' <summary>
    ''' Trims the mode lists in place, which shifts the indices that SetValues, btnOK_Click,
    ''' SetControlsVisibility and the label code rely on. By those mappings, position 0 is standard,
    ''' 1 is lang and 2 is sonder. RemoveAt throws when the index is past the end, so this must run
    ''' only once per instance, as Load does.
    ''' </summary>
    Private Sub SetComboBoxes()
        If IsPlusToolsActive = True Then
            If _SelMaterial = 0 Then
                ' Example: PlusTools on, material 0, diameter 20 leaves [standard, sonder], so
                ' sonder moves to index 1; at diameter 45 all three entries stay.
                If (_SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60) Then
                    Me.cboGewindelaengeModusLinks.Items.RemoveAt(1)
                    Me.cboGewindelaengeModusRechts.Items.RemoveAt(1)
                End If
            Else
                Me.cboGewindelaengeModusLinks.Items.RemoveAt(1)
                Me.cboGewindelaengeModusRechts.Items.RemoveAt(1)
            End If
        Else
            ' Without PlusTools the last entry (sonder) goes first; then lang is also removed
            ' unless material 0 with diameter 30 to 60, so e.g. diameter 20 leaves only standard.
            With Me.cboGewindelaengeModusLinks
                .Items.RemoveAt(.Items.Count - 1)
            End With
            With Me.cboGewindelaengeModusRechts
                .Items.RemoveAt(.Items.Count - 1)
            End With

            If _SelMaterial = 0 Then
                If (_SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60) Then
                    Me.cboGewindelaengeModusLinks.Items.RemoveAt(1)
                    Me.cboGewindelaengeModusRechts.Items.RemoveAt(1)
                End If
            Else
                Me.cboGewindelaengeModusLinks.Items.RemoveAt(1)
                Me.cboGewindelaengeModusRechts.Items.RemoveAt(1)
            End If
        End If
    End Sub

#Region "Control EventHandlers"

    ''' <summary>
    ''' Order matters: the lists must be trimmed before SetValues picks indices, and the numeric
    ''' Min/Max must be set before values are written to the fields.
    ''' </summary>
    Public Sub frmStabGewinde_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetComboBoxes()
        SetLayout(SelGabelOption)
        SetGewindeMinMaxLaengen()
        SetValues()
    End Sub

    ''' <summary>
    ''' Pushes the Shared values into the controls, downgrading a stored mode that the trimmed list
    ''' no longer offers. Each SelectedIndex change here fires the SelectedIndexChanged handler,
    ''' which may preset a length; the lengths written at the end therefore override those presets.
    ''' </summary>
    Public Sub SetValues()
        ' The enum value is used directly as the list position, so the enum order must match the
        ' designer's item order.
        Me.cboGewindetypLinks.SelectedIndex = GewTyp_Links
        Me.cboGewindetypRechts.SelectedIndex = GewTyp_Rechts

        Select Case GewLaengeModus_Links
            Case enGewindelaengeModus.standard
                Me.cboGewindelaengeModusLinks.SelectedIndex = 0
            ' Lang survives only for material 0 with diameter 30 to 60; both PlusTools branches
            ' apply the same rule, and anything else falls back to standard.
            Case enGewindelaengeModus.lang
                If IsPlusToolsActive Then
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 1
                        Else
                            GewLaengeModus_Links = enGewindelaengeModus.standard
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                        End If
                    Else
                        GewLaengeModus_Links = enGewindelaengeModus.standard
                        Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                    End If
                Else
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 1
                        Else
                            GewLaengeModus_Links = enGewindelaengeModus.standard
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                        End If
                    Else
                        GewLaengeModus_Links = enGewindelaengeModus.standard
                        Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                    End If
                End If
            ' Sonder exists only with PlusTools: it is at index 2 when lang is still listed and at
            ' index 1 otherwise. Without PlusTools the stored mode is reset to standard.
            Case enGewindelaengeModus.sonder
                If IsPlusToolsActive Then
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 2
                        Else
                            Me.cboGewindelaengeModusLinks.SelectedIndex = 1
                        End If
                    Else
                        Me.cboGewindelaengeModusLinks.SelectedIndex = 1
                    End If
                Else
                    GewLaengeModus_Links = enGewindelaengeModus.standard
                    Me.cboGewindelaengeModusLinks.SelectedIndex = 0
                End If
        End Select

        ' Standard and lang take a fixed length; only sonder keeps the stored GewLaenge value.
        If GewLaengeModus_Links = enGewindelaengeModus.standard Then
            GewLaenge_Links = GewMinLaenge
        End If
        If GewLaengeModus_Links = enGewindelaengeModus.lang Then
            GewLaenge_Links = GewMinLaenge_Lang
        End If

        Select Case GewLaengeModus_Rechts
            Case enGewindelaengeModus.standard
                Me.cboGewindelaengeModusRechts.SelectedIndex = 0
            Case enGewindelaengeModus.lang
                If IsPlusToolsActive Then
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 1
                        Else
                            GewLaengeModus_Rechts = enGewindelaengeModus.standard
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 0
                        End If
                    Else
                        GewLaengeModus_Rechts = enGewindelaengeModus.standard
                        Me.cboGewindelaengeModusRechts.SelectedIndex = 0
                    End If
                Else
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 1
                        Else
                            GewLaengeModus_Rechts = enGewindelaengeModus.standard
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 0
                        End If
                    Else
                        GewLaengeModus_Rechts = enGewindelaengeModus.standard
                        Me.cboGewindelaengeModusRechts.SelectedIndex = 0
                    End If
                End If
            Case enGewindelaengeModus.sonder
                If IsPlusToolsActive Then
                    If _SelMaterial = 0 Then
                        If _SelGabelDurchm >= 30 AndAlso _SelGabelDurchm <= 60 Then
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 2
                        Else
                            Me.cboGewindelaengeModusRechts.SelectedIndex = 1
                        End If
                    Else
                        Me.cboGewindelaengeModusRechts.SelectedIndex = 1
                    End If
                Else
                    GewLaengeModus_Rechts = enGewindelaengeModus.standard
                    Me.cboGewindelaengeModusRechts.SelectedIndex = 0
                End If
        End Select
        If GewLaengeModus_Rechts = enGewindelaengeModus.standard Then
            GewLaenge_Rechts = GewMinLaenge
        End If
        If GewLaengeModus_Rechts = enGewindelaengeModus.lang Then
            GewLaenge_Rechts = GewMinLaenge_Lang
        End If

        ' Clamp to the standard range, also for a lang length; e.g. min 20, max 80 and a stored
        ' 100 becomes 80.
        If GewLaenge_Links < GewMinLaenge Then
            GewLaenge_Links = GewMinLaenge
        ElseIf GewLaenge_Links > GewMaxLaenge Then
            GewLaenge_Links = GewMaxLaenge
        End If

        If GewLaenge_Rechts < GewMinLaenge Then
            GewLaenge_Rechts = GewMinLaenge
        ElseIf GewLaenge_Rechts > GewMaxLaenge Then
            GewLaenge_Rechts = GewMaxLaenge
        End If

        ' The numeric control is given the value as a string.
        numGewLaenge_Links.Value = CStr(GewLaenge_Links)
        numGewLaenge_Rechts.Value = CStr(GewLaenge_Rechts)

        SetGewindeMinMaxLabelText()
    End Sub

    ''' <summary>
    ''' Maps the list positions back onto the modes; the mapping depends on which entries
    ''' SetComboBoxes removed. Lengths are read regardless of mode.
    ''' </summary>
    Public Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        GewTyp_Links = CType(Me.cboGewindetypLinks.SelectedIndex, enGewindetyp)
        GewTyp_Rechts = CType(Me.cboGewindetypRechts.SelectedIndex, enGewindetyp)
        If IsPlusToolsActive Then
            If _SelMaterial = 0 Then
                ' Trimmed list [standard, sonder]: index 1 means sonder, not lang, so a direct
                ' cast would be wrong here.
                If (_SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60) Then
                    Dim iGewLaengeModus_Links As Integer = Me.cboGewindelaengeModusLinks.SelectedIndex
                    Dim iGewLaengeModus_Rechts As Integer = Me.cboGewindelaengeModusRechts.SelectedIndex
                    If iGewLaengeModus_Links = 0 Then GewLaengeModus_Links = enGewindelaengeModus.standard
                    If iGewLaengeModus_Links = 1 Then GewLaengeModus_Links = enGewindelaengeModus.sonder
                    If iGewLaengeModus_Rechts = 0 Then GewLaengeModus_Rechts = enGewindelaengeModus.standard
                    If iGewLaengeModus_Rechts = 1 Then GewLaengeModus_Rechts = enGewindelaengeModus.sonder
                Else
                    ' Full three-entry list, so the position equals the enum value.
                    GewLaengeModus_Links = CType(Me.cboGewindelaengeModusLinks.SelectedIndex, enGewindelaengeModus)
                    GewLaengeModus_Rechts = CType(Me.cboGewindelaengeModusRechts.SelectedIndex, enGewindelaengeModus)
                End If
            Else
                ' With material other than 0, lang was removed, so index 1 is sonder, as above.
                Dim iGewLaengeModus_Links As Integer = Me.cboGewindelaengeModusLinks.SelectedIndex
                Dim iGewLaengeModus_Rechts As Integer = Me.cboGewindelaengeModusRechts.SelectedIndex
                If iGewLaengeModus_Links = 0 Then GewLaengeModus_Links = enGewindelaengeModus.standard
                If iGewLaengeModus_Links = 1 Then GewLaengeModus_Links = enGewindelaengeModus.sonder
                If iGewLaengeModus_Rechts = 0 Then GewLaengeModus_Rechts = enGewindelaengeModus.standard
                If iGewLaengeModus_Rechts = 1 Then GewLaengeModus_Rechts = enGewindelaengeModus.sonder
            End If
        Else
            ' Without PlusTools only standard and possibly lang remain, and both still sit at
            ' their enum positions.
            GewLaengeModus_Links = CType(Me.cboGewindelaengeModusLinks.SelectedIndex, enGewindelaengeModus)
            GewLaengeModus_Rechts = CType(Me.cboGewindelaengeModusRechts.SelectedIndex, enGewindelaengeModus)
        End If

        ' CInt on the control value rounds a fractional entry to the nearest integer.
        GewLaenge_Links = CInt(Me.numGewLaenge_Links.Value)
        GewLaenge_Rechts = CInt(Me.numGewLaenge_Rechts.Value)
    End Sub

#End Region

#Region "Positions- und Vorgabewerte-Methoden"
    ''' <summary>
    ''' A thread type at index 0 disables the mode and length inputs for that side. Otherwise the
    ''' length panel is enabled only while the sonder position is selected, which is index 2 in the
    ''' full list and 1 in a trimmed one. Without PlusTools it is never enabled.
    ''' </summary>
    Private Sub SetControlsVisibility()
        If Me.cboGewindetypLinks.SelectedIndex = 0 Then
            Me.lblGewindelaengeModusLinks.Enabled = False
            Me.cboGewindelaengeModusLinks.Enabled = False
            Me.panGewindeLaengeLinks.Enabled = False
        Else
            Me.lblGewindelaengeModusLinks.Enabled = True
            Me.cboGewindelaengeModusLinks.Enabled = True
            If IsPlusToolsActive Then
                If _SelMaterial = 0 Then
                    If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                        If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                            Me.panGewindeLaengeLinks.Enabled = True
                        Else
                            Me.panGewindeLaengeLinks.Enabled = False
                        End If
                    Else
                        If Me.cboGewindelaengeModusLinks.SelectedIndex = 2 Then
                            Me.panGewindeLaengeLinks.Enabled = True
                        Else
                            Me.panGewindeLaengeLinks.Enabled = False
                        End If
                    End If
                Else
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                        Me.panGewindeLaengeLinks.Enabled = True
                    Else
                        Me.panGewindeLaengeLinks.Enabled = False
                    End If
                End If
            Else
                ' Without PlusTools no sonder entry exists, so a free length is never editable.
                Me.panGewindeLaengeLinks.Enabled = False
            End If
        End If

        If Me.cboGewindetypRechts.SelectedIndex = 0 Then
            Me.lblGewindelaengeModusRechts.Enabled = False
            Me.cboGewindelaengeModusRechts.Enabled = False
            Me.panGewindeLaengeRechts.Enabled = False
        Else
            Me.lblGewindelaengeModusRechts.Enabled = True
            Me.cboGewindelaengeModusRechts.Enabled = True
            If IsPlusToolsActive Then
                If _SelMaterial = 0 Then
                    If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                        If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                            Me.panGewindeLaengeRechts.Enabled = True
                        Else
                            Me.panGewindeLaengeRechts.Enabled = False
                        End If
                    Else
                        If Me.cboGewindelaengeModusRechts.SelectedIndex = 2 Then
                            Me.panGewindeLaengeRechts.Enabled = True
                        Else
                            Me.panGewindeLaengeRechts.Enabled = False
                        End If
                    End If
                Else
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                        Me.panGewindeLaengeRechts.Enabled = True
                    Else
                        Me.panGewindeLaengeRechts.Enabled = False
                    End If
                End If
            Else
                Me.panGewindeLaengeRechts.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both panels are hidden first, so every option other than 0 leaves them invisible and keeps
    ''' the form size.
    ''' </summary>
    Private Sub SetLayout(ByVal gabelOption As Integer)
        Me.panGewindeLinks.Visible = False
        Me.panGewindeRechts.Visible = False

        Select Case gabelOption
            Case 1
                Exit Sub
            Case 0
                Me.panGewindeLinks.Location = ptPanelLocation_GewLinks
                Me.panGewindeRechts.Location = ptPanelLocation_GewRechts
                Me.panGewindeLinks.Visible = True
                Me.panGewindeRechts.Visible = True
                ' The form height becomes the right panel's bottom plus 96, e.g. a bottom at 250
                ' gives a height of 346; the width is unchanged.
                Dim nyDelta As Integer = 96
                Me.Size = New System.Drawing.Size(Me.Width, Me.panGewindeRechts.Bottom + nyDelta)
            Case Else
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Shared by both length fields, using the Min/Max set by SetGewindeMinMaxLaengen. An
    ''' out-of-range value cancels validation, which keeps focus in the field, selects its text and
    ''' shows e.g. "95 &gt; 80".
    ''' </summary>
    Private Sub numGewLinksRechtsFrei_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles numGewLaenge_Links.Validating, numGewLaenge_Rechts.Validating
        Dim num As SellaVia.Windows.NumEdit = CType(sender, SellaVia.Windows.NumEdit)
        Dim bError As Boolean = False
        Dim minval As Integer = CInt(num.Min)
        Dim maxval As Integer = CInt(num.Max)
        Dim sErr As String = String.Empty
        ' Bounds are converted to Integer, the entered value to Double, so 80.5 against a max of
        ' 80 is rejected.
        If CDbl(num.Value) < minval Then
            sErr = num.Value.ToString & " < " & minval.ToString
            bError = True
        ElseIf CDbl(num.Value) > maxval Then
            sErr = num.Value.ToString & " > " & maxval.ToString
            bError = True
        End If
        If bError Then
            e.Cancel = True
            num.Select(0, num.Text.Length)
            Me.ErrorProvider1.SetError(num, sErr)
        End If
    End Sub

    ''' <summary>
    ''' Runs only after validation passed, so clearing the error here removes any message left from
    ''' an earlier failed attempt.
    ''' </summary>
    Private Sub numGewLinksFrei_Validated(sender As Object, e As EventArgs) Handles numGewLaenge_Links.Validated, numGewLaenge_Rechts.Validated
        Dim num As SellaVia.Windows.NumEdit = CType(sender, SellaVia.Windows.NumEdit)
        Me.ErrorProvider1.SetError(num, "")
    End Sub

    ''' <summary>
    ''' Handles all four combos: every change recomputes enabling, and a change of a mode list also
    ''' presets that side's length.
    ''' </summary>
    Private Sub cboGewindetypLinks_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboGewindelaengeModusLinks.SelectedIndexChanged, cboGewindetypLinks.SelectedIndexChanged,
            cboGewindelaengeModusRechts.SelectedIndexChanged, cboGewindetypRechts.SelectedIndexChanged

        SetControlsVisibility()

        ' Standard writes GewMinLaenge and lang writes GewMinLaenge_Lang, while sonder leaves the
        ' current value for the user to edit. The checks follow the same list layouts as
        ' SetComboBoxes.
        If sender Is cboGewindelaengeModusLinks Then
            If IsPlusToolsActive Then
                If _SelMaterial = 0 Then
                    If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                        If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                            Me.numGewLaenge_Links.Value = CStr(GewMinLaenge)
                        End If
                    Else
                        If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                            Me.numGewLaenge_Links.Value = CStr(GewMinLaenge)
                        End If
                        If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                            Me.numGewLaenge_Links.Value = CStr(GewMinLaenge_Lang)
                        End If
                    End If
                Else
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                        Me.numGewLaenge_Links.Value = CStr(GewMinLaenge)
                    End If
                End If
            Else
                ' Without PlusTools and with material 0, lang is at index 1 only when it survived
                ' trimming; for other diameters the list holds just standard.
                If _SelMaterial = 0 Then
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                        Me.numGewLaenge_Links.Value = CStr(GewMinLaenge)
                    End If
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                        Me.numGewLaenge_Links.Value = CStr(GewMinLaenge_Lang)
                    End If
                Else
                    ' With any other material only standard is listed, so the length is always
                    ' reset to GewMinLaenge.
                    Me.numGewLaenge_Links.Value = CStr(GewMinLaenge)
                End If
            End If
        End If

        If sender Is cboGewindelaengeModusRechts Then
            If IsPlusToolsActive Then
                If _SelMaterial = 0 Then
                    If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                        If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                            Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge)
                        End If
                    Else
                        If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                            Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge)
                        End If
                        If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                            Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge_Lang)
                        End If
                    End If
                Else
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                        Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge)
                    End If
                End If
            Else
                If _SelMaterial = 0 Then
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                        Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge)
                    End If
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                        Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge_Lang)
                    End If
                Else
                    Me.numGewLaenge_Rechts.Value = CStr(GewMinLaenge)
                End If
            End If
        End If

        ' The range hint depends on the mode just chosen, so it is refreshed after every change.
        SetGewindeMinMaxLabelText()

    End Sub

    ''' <summary>
    ''' Sets the left type to index 1, the right type to index 2 and both modes to standard; each
    ''' actual index change runs the SelectedIndexChanged handler.
    ''' </summary>
    Private Sub btnSetDefaults_Click(sender As Object, e As EventArgs) Handles btnSetDefaults.Click

        Me.cboGewindetypLinks.SelectedIndex = 1
        Me.cboGewindelaengeModusLinks.SelectedIndex = 0

        Me.cboGewindetypRechts.SelectedIndex = 2
        Me.cboGewindelaengeModusRechts.SelectedIndex = 0

        ' SelectedIndexChanged fires only when an index really changes, so the labels are
        ' refreshed explicitly in case the combos already held these values.
        SetGewindeMinMaxLabelText()
    End Sub

    ''' <summary>
    ''' Both sides share the standard range; GewMinLaenge_Lang and GewMaxlaenge_Lang do not take
    ''' part in the bounds.
    ''' </summary>
    Private Sub SetGewindeMinMaxLaengen()
        Me.numGewLaenge_Links.Min = CDbl(GewMinLaenge)
        Me.numGewLaenge_Links.Max = CDbl(GewMaxLaenge)
        Me.numGewLaenge_Rechts.Min = CDbl(GewMinLaenge)
        Me.numGewLaenge_Rechts.Max = CDbl(GewMaxLaenge)
    End Sub

    ''' <summary>
    ''' A side's unit label shows the allowed range only while its sonder position is selected; e.g.
    ''' min 20 and max 80 give "mm (20-80)", otherwise just "mm".
    ''' </summary>
    Private Sub SetGewindeMinMaxLabelText()

        ' When no if matches, the label keeps its previous text.
        If IsPlusToolsActive Then
            If _SelMaterial = 0 Then
                If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                        Me.lblEinh_mm01.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                        Me.lblEinh_mm01.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                    End If
                Else
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                        Me.lblEinh_mm01.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                        Me.lblEinh_mm01.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusLinks.SelectedIndex = 2 Then
                        Me.lblEinh_mm01.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                    End If
                End If
            Else
                If Me.cboGewindelaengeModusLinks.SelectedIndex = 0 Then
                    Me.lblEinh_mm01.Text = "mm"
                End If
                If Me.cboGewindelaengeModusLinks.SelectedIndex = 1 Then
                    Me.lblEinh_mm01.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                End If
            End If
        Else
            Me.lblEinh_mm01.Text = "mm"
        End If

        If IsPlusToolsActive Then
            If _SelMaterial = 0 Then
                If _SelGabelDurchm < 30 OrElse _SelGabelDurchm > 60 Then
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                        Me.lblEinh_mm02.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                        Me.lblEinh_mm02.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                    End If
                Else
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                        Me.lblEinh_mm02.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                        Me.lblEinh_mm02.Text = "mm"
                    End If
                    If Me.cboGewindelaengeModusRechts.SelectedIndex = 2 Then
                        Me.lblEinh_mm02.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                    End If
                End If
            Else
                If Me.cboGewindelaengeModusRechts.SelectedIndex = 0 Then
                    Me.lblEinh_mm02.Text = "mm"
                End If
                If Me.cboGewindelaengeModusRechts.SelectedIndex = 1 Then
                    Me.lblEinh_mm02.Text = "mm" & " (" & GewMinLaenge.ToString & "-" & GewMaxLaenge.ToString & ")"
                End If
            End If
        Else
            Me.lblEinh_mm02.Text = "mm"
        End If

    End Sub

    ''' <summary>
    ''' Closing here skips btnOK_Click, so the Shared fields keep the values they had before the
    ''' dialog opened.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
#End Region

End Class
