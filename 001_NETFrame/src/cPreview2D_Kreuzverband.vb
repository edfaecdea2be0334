' Holds the shared drawing state for a 2D preview: pens, fixed part sizes, fill colors, a reusable
' gradient brush and path, a centered string format, and public options set by callers. The
' constructor derives the rod length and centers the text format. UpdateScale fits a
' 2000-unit-wide preview into a control and stores the factor in s, using Margin, which the
' ShowGabel setter changes.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Public Class cPreview2D_Kreuzverband
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds five strings; arrMuffenSegel, arrWinkel and
    ''' arrTeilWinkelHasFocus hold three, eight and eight.
    ''' </summary>
    Public arrClassStrings(4) As String
    Public prevMode As enPrevGraphicsMode = enPrevGraphicsMode.screen
    Public printRes As Integer = 300
    Public printContr As enPrintControllerType = enPrintControllerType.PagePreview

    Public Margin As Integer = 50
    ''' <summary>
    ''' A pen width of 0 draws one device pixel wide under any transform, so dimension lines stay
    ''' thin at every scale.
    ''' </summary>
    Dim p As New Pen(Color.Black), pHelp As New Pen(Color.LightGray),
        pDimLines As New Pen(Color.FromArgb(0, 0, 0), 0), s As Single,
        sizGabel As New SizeF(160, 75), GabelAchseOffset As Integer = 43,
        sizKontMutter As New SizeF(64, 46.5), sizKurzStab As New SizeF(60, 30),
        sizStab As New SizeF(900, 30), sizRohr As New SizeF(620, 100),
        sizKreischeibe As New SizeF(346, 346), sizMuffeOhneSegel As New SizeF(120, 54),
        sizKreuzMuffe As New SizeF(242, 54), sizMuffeMitSegel As New SizeF(120, 98),
        sizSegel As New SizeF(70, 45), _sizKreuzverband As New SizeF(1000, 1000)

    Public Property sizKreuzverband As SizeF
        Get
            Return _sizKreuzverband
        End Get
        Set(value As SizeF)
            _sizKreuzverband = value
        End Set
    End Property
    Dim sizKreuzverbandPreview As New SizeF(3000, 3000),
        KVWinkel As Single = 45
    Public KdnPraegung As String = ""
    Public GabelMode As Integer = 0
    Public arrMuffenSegel(2) As Boolean
    Public ShowKreisscheibe As Boolean = False,
        ShowKreuzmuffe As Boolean = False, MuffenAnzahl As Integer = 0,
        Muffentyp As enMuffentyp = enMuffentyp.Standardmuffe
    Public arrWinkel(7) As Single,
        WinkelAnzahl As Integer = 4, KreisscheibeDrehen As Boolean = True, arrTeilWinkelHasFocus(7) As Boolean

    ''' <summary>
    ''' The setter also sets Margin to 5 or 20, but the backing field starts True without passing
    ''' through it, so Margin stays 50 until this property is assigned.
    ''' </summary>
    Public Property ShowGabel As Boolean
        Get
            Return _bShowGabel
        End Get
        Set(value As Boolean)
            _bShowGabel = value
            If value Then
                Margin = 5
            Else
                Margin = 20
            End If
        End Set
    End Property
    Dim _bShowGabel As Boolean = True, systemLaenge As Single = 2594
    Public sizBoundBox As SizeF
    Dim DetanAchse_Y As Single
    ''' <summary>
    ''' Field initializers run in order and DetanAchse_Y has none, so every anchor starts at (0, 0);
    ''' PointF is a value type, so later changes to DetanAchse_Y do not move these points.
    ''' </summary>
    Dim arrSchnittSymbolAnchor() As PointF = {New PointF(0.0F, DetanAchse_Y),
                                  New PointF(0.0F, DetanAchse_Y), New PointF(0.0F, DetanAchse_Y),
                                  New PointF(0.0F, DetanAchse_Y)}
    ' gs: one saved state is shared by all Draw methods. A method must reach its Restore before
    ' another calls Save, or the first state is lost.
    ' path: every Draw method reuses this path and only resets it, so it must be assigned before any of
    ' them runs.
    Dim arrDashPattern(3) As Single,
        gs As Drawing2D.GraphicsState,
        ptStart As New PointF(0, 0), ptEnd As New PointF(0, 0), path As New GraphicsPath
    Dim FillColor_Brighter As Color = Color.FromArgb(215, 215, 215),
        FillColor_Darker As Color = Color.FromArgb(200, 200, 200),
        ShadowedDarkColor As Color = Color.FromArgb(115, 115, 115),
        BolzenColor As Color = Color.FromArgb(165, 165, 165)
    ''' <summary>
    ''' A 90 degree gradient from white to ShadowedDarkColor on a 1 by 1 rectangle;
    ''' ShadowedDarkColor is initialized above, so it is already set here.
    ''' </summary>
    Dim LinGradBrush As New Drawing2D.LinearGradientBrush(New RectangleF(0, 0, 1, 1),
        Color.White, ShadowedDarkColor, 90),
        DimLineOffset As Integer = 30, DimHelpLinesOffset As Integer = 4
    Dim f As New StringFormat, strMText As String = "",
        fontMText As New Font("Arial", 10, FontStyle.Regular),
        myArrowCap As New Drawing2D.AdjustableArrowCap(4, 4, True),
        DimLinesGap As Integer = 50
    Public bDickeLinie As Boolean = False, bShadowed As Boolean = False, bAntiAliasing As Boolean = False

    Public Sub New()
        systemLaenge = 2594
        ' With the default 2594 and an offset of 43 at each end, the rod becomes 2594 - 86 = 2508
        ' wide.
        sizStab.Width = systemLaenge - (GabelAchseOffset * 2)
        f.Alignment = StringAlignment.Center
        f.LineAlignment = StringAlignment.Center
    End Sub

    ''' <summary>
    ''' c is typed Object, so Height and Width are resolved by late binding at run time. Returns
    ''' False and leaves s unchanged when either side is not larger than twice Margin.
    ''' </summary>
    Protected Function UpdateScale(ByVal c As Object) As Boolean
        Dim sizGabelY As Single = 0.02,
            sizStabY As Single = 0.06,
            sizRohrY As Single = 0.01
        Dim PreviewImageWidth As Single = 2000.0F
        ' The preview keeps the aspect ratio at a fixed width of 2000; for the default 1000 by
        ' 1000 the ratio is 2 and the preview is 2000 by 2000.
        Dim sizeratio As Single = PreviewImageWidth / sizKreuzverband.Width
        sizKreuzverbandPreview.Height = sizeratio * sizKreuzverband.Height
        sizKreuzverbandPreview.Width = PreviewImageWidth
        If c.Height - (Margin * 2) > 0 And c.Width - (Margin * 2) > 0 Then
            ' Fits by the tighter side: a 500 by 300 control with Margin 50 leaves 400 by 200,
            ' whose ratio 0.5 is not above 1, so s = 200 / 2000 = 0.1.
            If ((c.Height - (Margin * 2)) / (c.Width - (Margin * 2))) > (sizKreuzverbandPreview.Height / sizKreuzverbandPreview.Width) Then
                s = (c.Width - (Margin * 2)) / sizKreuzverbandPreview.Width
            Else
                s = (c.Height - (Margin * 2)) / sizKreuzverbandPreview.Height
            End If

            Return True
        Else
            Return False
        End If

    End Function


End Class
