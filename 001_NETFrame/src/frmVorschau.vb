' Shows a 2D preview of a position. On screen it draws into an off-screen bitmap, and Paint copies
' that bitmap to the form. For printing it renders into a separate 192 dpi bitmap. Setting
' PreviewType, CurrentPositionData or StabTyp, and every resize, runs UpdatePreview. UpdatePreview
' either shows the accessory picture for the current language in a centred picture box or hides
' that box, then calls DoPreviewBitmap. DoPreviewBitmap first copies the position data into the
' preview objects through SetPreviewData and then lets the object that matches PreviewType draw.
Option Strict On
Option Explicit On

#Region " Imports Statements "
#End Region

Partial Public Class frmVorschau

    ''' <summary>
    ''' The shared language object supplies the culture code that decides which accessory picture is
    ''' loaded.
    ''' </summary>
    Private WithEvents _Language As meldeFen.cLanguage = meldeFen.cLanguage.Obj

#Region " Properties "

    ' welches Preview
    Private _PreviewType As enPreviewType = enPreviewType.Bemessung_StabRohr
    ''' <summary>
    ''' Each of these setters redraws at once, so setting several properties in a row redraws once
    ''' per property.
    ''' </summary>
    Public Property PreviewType() As enPreviewType
        Get
            Return _PreviewType
        End Get
        Set(ByVal value As enPreviewType)
            _PreviewType = value
            UpdatePreview()
        End Set
    End Property

    ' Daten der Position
    Private _CurrentPositionData As cDataElement
    ''' <summary>
    ''' Nothing is accepted here; SetPreviewData then leaves the preview objects with their earlier
    ''' settings, but the preview is still drawn.
    ''' </summary>
    Public Property CurrentPositionData() As cDataElement
        Get
            Return _CurrentPositionData
        End Get
        Set(ByVal value As cDataElement)
            _CurrentPositionData = value
            UpdatePreview()
        End Set
    End Property

    ' ------------------------------------------------------------------------------------
    ' 1: Stabile Druckrohre
    ' ------------------------------------------------------------------------------------
    Private _StabTyp As Integer
    ''' <summary>
    ''' StabTyp is passed only to the Bemessung_StabRohr drawing in DoPreviewBitmap.
    ''' </summary>
    Public Property StabTyp() As Integer
        Get
            Return _StabTyp
        End Get
        Set(ByVal value As Integer)
            _StabTyp = value
            UpdatePreview()
        End Set
    End Property

    ' ------------------------------------------------------------------------------------

    Private _Preview2D_Bemessung As New cPreview2D_Bemessung
    ''' <summary>
    ''' Replacing a preview object does not redraw, and the label strings copied on Load stay with
    ''' the object that was replaced.
    ''' </summary>
    Public Property InputPreview2D() As cPreview2D_Bemessung
        Get
            Return _Preview2D_Bemessung
        End Get
        Set(ByVal value As cPreview2D_Bemessung)
            _Preview2D_Bemessung = value
        End Set
    End Property

    Private _Preview2D_Einzelstabsystem As New cPreview2D_Einzelstabsystem
    Public Property ConfigPreview2D() As cPreview2D_Einzelstabsystem
        Get
            Return _Preview2D_Einzelstabsystem
        End Get
        Set(ByVal value As cPreview2D_Einzelstabsystem)
            _Preview2D_Einzelstabsystem = value
        End Set
    End Property

    Private _Preview2D_Kreisscheibe As New cPreview2D_Kreisscheibe
    Public Property KreisscheibePreview2D() As cPreview2D_Kreisscheibe
        Get
            Return _Preview2D_Kreisscheibe
        End Get
        Set(ByVal value As cPreview2D_Kreisscheibe)
            _Preview2D_Kreisscheibe = value
        End Set
    End Property

    Private _Preview2D_Kreuzverband As New cPreview2D_Kreuzverband
    Public Property KreuzverbandPreview2D() As cPreview2D_Kreuzverband
        Get
            Return _Preview2D_Kreuzverband
        End Get
        Set(ByVal value As cPreview2D_Kreuzverband)
            _Preview2D_Kreuzverband = value
        End Set
    End Property

    Private _Preview2D_Gabelstueck As New cPreview2D_Gabelstueck
    Public Property GabelstueckPreview2D() As cPreview2D_Gabelstueck
        Get
            Return _Preview2D_Gabelstueck
        End Get
        Set(ByVal value As cPreview2D_Gabelstueck)
            _Preview2D_Gabelstueck = value
        End Set
    End Property

#End Region


#Region " Private Routines/Functions "

    '--- Private globale Variable ---------------------------------------------------------------------------------------'

    Private bmpBuffor As New Bitmap(1, 1)

#Region " öffentliche Funktionen "


    ''' <summary>
    ''' DoPrintBitmap disposes and replaces this bitmap on every call, so callers must read it after
    ''' the call and must not keep references to an earlier one.
    ''' </summary>
    Public bmpPrintImage As New Bitmap(1, 1)
    ''' <summary>
    ''' DoPrintBitmap reads only the width, as millimetres, and turns it into pixels at 192 dpi.
    ''' </summary>
    Public recPrintClientBounds As New RectangleF(0, 0, 1, 1)


#End Region

#Region "Events der Form "

    ''' <summary>
    ''' Paint only copies the buffer; all drawing happens in DoPreviewBitmap, so invalidating
    ''' without redrawing the buffer shows the old picture.
    ''' </summary>
    Private Sub frmVorschau_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        g.DrawImage(bmpBuffor, 0, 0)
    End Sub

#Region " Resize "

    ''' <summary>
    ''' A zero client size would make the new Bitmap below throw, so the handler returns before
    ''' touching the buffer.
    ''' </summary>
    Private Sub frmVorschau_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' ein “ein Pixel Formular” werfen wir keine Fehler von
        If Me.ClientSize.Width = 0 Or Me.ClientSize.Height = 0 Then Exit Sub

        ' The accessory picture box is centred and clamped at 0 when it is larger than the form,
        ' e.g. form width 800 and picture width 600 give Left = 100, while a picture width of 900
        ' gives Left = 0.
        If PreviewType = enPreviewType.Konfig_Zubehor Then
            If Me.Width - picVorschau.Width < 0 Then
                picVorschau.Left = 0
            Else
                picVorschau.Left = CInt((Me.Width - picVorschau.Width) / 2)
            End If
            If Me.Height - picVorschau.Height < 0 Then
                picVorschau.Top = 0
            Else
                picVorschau.Top = CInt((Me.Height - picVorschau.Height) / 2)
            End If
        End If

        ' neue Grafik Puffer erstellen
        bmpBuffor.Dispose()
        ' The buffer always matches the current client size, and the previews draw with that size.
        bmpBuffor = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)

        ' Images neu zeichnen
        UpdatePreview()

    End Sub


#End Region


#Region " Preview Update "

    ''' <summary>
    ''' Updates the picture box for the accessory type, then rebuilds the screen buffer and requests
    ''' a repaint.
    ''' </summary>
    Public Sub UpdatePreview()

        If PreviewType = enPreviewType.Konfig_Zubehor Then

            Try
                ' Only the first two letters are used, e.g. "fr-CH" becomes "fr" and the resource
                ' name "zubehor_fr"; any language other than de, fr or it falls back to "en".
                Dim sCultureCode As String = _Language.GetCultureCode(_Language.NationalLanguage).Substring(0, 2)
                If sCultureCode <> "de" And sCultureCode <> "fr" And sCultureCode <> "it" Then
                    sCultureCode = "en"
                End If
                ' GetObject returns Nothing for an unknown name, so bmpZub.Width throws and the
                ' Catch loads the English picture instead; a culture code shorter than two
                ' characters ends up in the same Catch.
                Dim bmpZub As Bitmap = CType(My.Resources.ResourceManager.GetObject("zubehor_" & sCultureCode), Bitmap)
                picVorschau.Size = New Size(bmpZub.Width, bmpZub.Height)
                ' The new image is assigned before the old one is disposed, so the picture box
                ' never holds a disposed image.
                Dim imgAlt As Image = picVorschau.Image
                picVorschau.Image = bmpZub
                If imgAlt IsNot Nothing Then imgAlt.Dispose()
            Catch ex As Exception
                ' If even the English picture fails, the picture box keeps its previous image and
                ' size.
                Try
                    Dim bmpZub As Bitmap = My.Resources.zubehor_en
                    picVorschau.Size = New Size(bmpZub.Width, bmpZub.Height)
                    Dim imgAlt As Image = picVorschau.Image
                    picVorschau.Image = bmpZub
                    If imgAlt IsNot Nothing Then imgAlt.Dispose()
                Catch ex1 As Exception
                End Try
            End Try

            picVorschau.Visible = True
            Me.AutoScroll = True

            If Me.Width - picVorschau.Width < 0 Then
                picVorschau.Left = 0
            Else
                picVorschau.Left = CInt((Me.Width - picVorschau.Width) / 2)
            End If
            If Me.Height - picVorschau.Height < 0 Then
                picVorschau.Top = 0
            Else
                picVorschau.Top = CInt((Me.Height - picVorschau.Height) / 2)
            End If

        Else
            ' All other types hide the picture box and turn scrolling off, so the drawing in the
            ' form buffer is visible.
            picVorschau.Visible = False
            Me.AutoScroll = False
        End If

        ' alles neu zeichnen
        DoPreviewBitmap()

        ' Erledigt
        Me.PerformLayout()
        ' Invalidate raises Paint, which copies the freshly drawn buffer to the form.
        Me.Invalidate()

    End Sub

#End Region

#End Region

#End Region


#Region " Preview-Routines "

    ''' <summary>
    ''' Renders the current preview for printing into bmpPrintImage. SetPreviewData is not called
    ''' here, so the printout uses whatever data the last screen drawing copied. Bemessung_StabRohr
    ''' and Konfig_Zubehor leave the bitmap plain white.
    ''' </summary>
    Public Sub DoPrintBitmap()

        Dim szPreview As New Size(1, 1)
        ' Millimetres to pixels at 192 dpi, height half the width: 170 mm gives CInt(1285.04) =
        ' 1285 px wide and CInt(642.5) = 642 px high (VB rounds halves to even).
        szPreview.Width = CInt(recPrintClientBounds.Width * 192 / 25.4)
        szPreview.Height = CInt(szPreview.Width / 2)
        ' Druckbuffer nach gegebener Grösse und Methode erstellen

        bmpPrintImage.Dispose()
        bmpPrintImage = New Bitmap(szPreview.Width, szPreview.Height)
        bmpPrintImage.SetResolution(192, 192)
        Dim g As Graphics = Graphics.FromImage(bmpPrintImage)
        g.Clear(Color.White)

        '#####################################################################

        Select Case PreviewType

            Case Is = enPreviewType.Bemessung_StabRohr

            Case Is = enPreviewType.Konfig_Einzelstabsystem
                ' The print mode stays set until the next DoPreviewBitmap switches it back to
                ' screen.
                ConfigPreview2D.prevMode = enPrevGraphicsMode.print
                ConfigPreview2D.DrawPreview(g, bmpPrintImage)

            Case Is = enPreviewType.Konfig_Kreisscheibe
                KreisscheibePreview2D.prevMode = enPrevGraphicsMode.print
                KreisscheibePreview2D.DrawPreview(g, bmpPrintImage)

            Case Is = enPreviewType.Konfig_Kreuzverband
                KreuzverbandPreview2D.prevMode = enPrevGraphicsMode.print
                KreuzverbandPreview2D.DrawPreview(g, bmpPrintImage)

            Case Is = enPreviewType.Konfig_Zubehor

        End Select
        g.Dispose()

        '#####################################################################

    End Sub

    ''' <summary>
    ''' Redraws the screen buffer for the current PreviewType; the caller is responsible for
    ''' invalidating the form afterwards.
    ''' </summary>
    Private Sub DoPreviewBitmap()

        ' Maßvorschau-Bitmap
        ' --------------------------------------------
        Dim g As Graphics = Graphics.FromImage(bmpBuffor)

        ' Clearing with the form's BackColor makes unused areas blend into the form.
        g.Clear(BackColor)
        ' A clip the size of the buffer: the previews cut their marks out of it (ExcludeClip),
        ' which libgdiplus cannot do on the unbounded clip a new Graphics starts with.
        g.SetClip(New Rectangle(0, 0, bmpBuffor.Width, bmpBuffor.Height))
        ' The data is copied in before any drawing, so every preview reflects the current
        ' CurrentPositionData.
        SetPreviewData()

        '#####################################################################

        Select Case PreviewType

            Case Is = enPreviewType.Bemessung_StabRohr

                ' The Bemessung preview gets StabTyp as an argument and has no screen or print
                ' mode set here.
                InputPreview2D.DrawPreview(g, bmpBuffor, StabTyp)

            Case Is = enPreviewType.Konfig_Einzelstabsystem
                ConfigPreview2D.prevMode = enPrevGraphicsMode.screen
                ConfigPreview2D.DrawPreview(g, bmpBuffor)

            Case Is = enPreviewType.Konfig_Kreisscheibe
                KreisscheibePreview2D.prevMode = enPrevGraphicsMode.screen
                KreisscheibePreview2D.DrawPreview(g, bmpBuffor)

            Case Is = enPreviewType.Konfig_Kreuzverband
                KreuzverbandPreview2D.prevMode = enPrevGraphicsMode.screen
                KreuzverbandPreview2D.DrawPreview(g, bmpBuffor)

            ' Nothing is drawn into the buffer for the accessory; the picture box shows it
            ' instead.
            Case Is = enPreviewType.Konfig_Zubehor

        End Select
        g.Dispose()

        '#####################################################################

    End Sub

    ''' <summary>
    ''' Copies the same five resource strings, indices 0 to 4, into the Bemessung, configuration and
    ''' Kreuzverband previews; the Kreisscheibe preview receives none here.
    ''' </summary>
    Private Sub SetFormsStrings()

        'Bemessung Preview
        InputPreview2D.arrClassStrings(0) = My.Resources.frmVorschau_systemlaenge
        InputPreview2D.arrClassStrings(1) = My.Resources.frmVorschau_fiDT
        InputPreview2D.arrClassStrings(2) = My.Resources.frmVorschau_fiD
        InputPreview2D.arrClassStrings(3) = My.Resources.frmVorschau_t
        InputPreview2D.arrClassStrings(4) = My.Resources.frmVorschau_stablaenge

        'Konfig Preview
        ConfigPreview2D.arrClassStrings(0) = My.Resources.frmVorschau_systemlaenge
        ConfigPreview2D.arrClassStrings(1) = My.Resources.frmVorschau_fiDT
        ConfigPreview2D.arrClassStrings(2) = My.Resources.frmVorschau_fiD
        ConfigPreview2D.arrClassStrings(3) = My.Resources.frmVorschau_t
        ConfigPreview2D.arrClassStrings(4) = My.Resources.frmVorschau_stablaenge

        'Kreuzverband Preview
        KreuzverbandPreview2D.arrClassStrings(0) = My.Resources.frmVorschau_systemlaenge
        KreuzverbandPreview2D.arrClassStrings(1) = My.Resources.frmVorschau_fiDT
        KreuzverbandPreview2D.arrClassStrings(2) = My.Resources.frmVorschau_fiD
        KreuzverbandPreview2D.arrClassStrings(3) = My.Resources.frmVorschau_t
        KreuzverbandPreview2D.arrClassStrings(4) = My.Resources.frmVorschau_stablaenge

    End Sub
#End Region

#Region " private Functions "
    ''' <summary>
    ''' The configuration previews draw the system of the position data: forks, threads,
    ''' couplers, cross connection, bracing size and plate angles.
    ''' </summary>
    Private Sub SetPreviewData()
        ' Without position data the previews keep their earlier values.
        If _CurrentPositionData Is Nothing Then Exit Sub
        With _CurrentPositionData.DetanConfig.Einzelstabsystem
            ' The fork configuration enum is stored as its integer value.
            ConfigPreview2D.GabelMode = CInt(.GabelKonfig)
            ConfigPreview2D.Gewindetyp_Links = .Gewindetyp_1
            ConfigPreview2D.Gewindetyp_Rechts = .Gewindetyp_2
            ConfigPreview2D.GewindelaengeModus_Links = .GewindelaengeModus_1
            ConfigPreview2D.GewindelaengeModus_Rechts = .GewindelaengeModus_2
            ConfigPreview2D.MuffenAnzahl = .MuffenAnzahl
            ConfigPreview2D.arrMuffentyp = .arrMuffentyp
            ConfigPreview2D.MitKreisscheibe = .MitKreisscheibe
            ConfigPreview2D.MitKreuzmuffe = .MitKreuzmuffe
            ConfigPreview2D.KdnPraegung = _CurrentPositionData.KdnPraegung
        End With
        With _CurrentPositionData.DetanConfig.Kreuzverband
            KreuzverbandPreview2D.sizKreuzverband = New SizeF(.Breite, .Hoehe)
            ' Both flags test the same enum value, so at most one of them is true, and neither is
            ' true for any other connection type.
            KreuzverbandPreview2D.ShowKreisscheibe = (.KreuzVerbindung = enKreuzVerbindung.Kreisscheibe)
            KreuzverbandPreview2D.ShowKreuzmuffe = (.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe)
            KreuzverbandPreview2D.MuffenAnzahl = .MuffenAnzahl
            KreuzverbandPreview2D.Muffentyp = .Muffentyp
            KreuzverbandPreview2D.KdnPraegung = _CurrentPositionData.KdnPraegung
        End With
        With _CurrentPositionData.DetanConfig.Kreisscheibe
            KreisscheibePreview2D.arrWinkel = .arrWinkel
            ' The number of angles passed to the Kreisscheibe preview is the hole count of the
            ' plate.
            KreisscheibePreview2D.WinkelAnzahl = .LoecherAnzahl
        End With
        ' The accessory is printed as its picture, the bitmap named like the part.
        cPreview2D_Zubehor.Zubehorteil = _CurrentPositionData.DetanConfig.Zubehor.Zubehorteil
        ' The resource is looked up by the accessory enum's name; a name with no matching resource
        ' yields Nothing, and CType leaves it as Nothing.
        cPreview2D_Zubehor.ZubehorteilBitmapFileName = CType(My.Resources.ResourceManager.GetObject(cPreview2D_Zubehor.Zubehorteil.ToString), Bitmap)
    End Sub

    ''' <summary>
    ''' gibt bei Zubehör den richtigen Bitmap-File-Namen zurück
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetZubehorBitmapFileName() As String
        ' Builds "zubehor-" plus the two-letter code plus ".png", e.g. "de-CH" gives
        ' "zubehor-de.png"; unlike UpdatePreview, it does not fall back to English.
        Dim strLanguage As String = _Language.GetCultureCode(_Language.NationalLanguage).Substring(0, 2)
        Return ("zubehor-" & strLanguage & ".png")
    End Function

#End Region


    ''' <summary>
    ''' The label strings are copied once when the form loads, before the preview objects draw them.
    ''' </summary>
    Private Sub frmVorschau_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Fixstrings für Zeichnungen kopieren
        SetFormsStrings()
    End Sub

End Class
