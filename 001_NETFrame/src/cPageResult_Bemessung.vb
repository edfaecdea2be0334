' Turns the values held by a cCalculation_Bemessung into numbered report lines. It then either
' draws those lines onto a GDI+ page in millimetres or copies them into string lists for other
' code to show. Init stores the printer wrapper and the page rectangle, and Calculation supplies
' the result object; only after both are set does one of the Draw methods or GetResultsStrings
' run. Each of these methods rebuilds a local array of lines from scratch, filling it from the
' calculation's fields and My.Resources texts. It chooses between an Nd branch and an Nz branch
' and then lays the lines out below a two-line header. Title, Subtitle and the published lists
' change only as a side effect of those calls, so they stay empty or stale until one has run.
Imports SellaVia

''' <summary>
''' Shared state is small: the printer wrapper, the clip rectangle, the calculation, and the outputs
''' Title, Subtitle, FehlerListe, ErgebnissListe and FehlerFound. No method keeps row text between
''' calls, so the methods can be called repeatedly and in any order once Init and Calculation have
''' been set.
''' </summary>
Public Class cPageResult_Bemessung
    ''' <summary>
    ''' Used by every Draw method both as the clip region and as the origin of each X and Y offset,
    ''' in millimetres. RectangleF is a structure, so Init stores a copy, and later changes to the
    ''' caller's rectangle do not reach this field. Assigning Nothing leaves the default rectangle
    ''' in place until Init runs.
    ''' </summary>
    Private _ClientBounds As RectangleF = Nothing
    ''' <summary>
    ''' Only two parts of it are read: the default page orientation of its PrintDocument and its
    ''' Drive270 method. Every Draw method dereferences it, so drawing before Init throws inside the
    ''' method and ends in the method's message box.
    ''' </summary>
    Private _Printer As Print_PHYSICAL
    Private _Count As Integer = 1
    Friend _Calculation As cCalculation_Bemessung
    ''' <summary>
    ''' Filled only by GetResultsStrings, which clears it first so entries never pile up across
    ''' calls. The translated texts of the set error flags come first, then the ErrorSysLaenge and
    ''' ErrorDruckstabLR texts, each behind the frmResult_err prefix.
    ''' </summary>
    Friend FehlerListe As New List(Of String)
    ''' <summary>
    ''' Filled only by GetResultsStrings with rows 2 to 100 of its line array. Row 1 is never
    ''' included, because the header texts are published through Title and Subtitle instead.
    ''' </summary>
    Friend ErgebnissListe As New List(Of String)
    ''' <summary>
    ''' Set by GetResultsStrings to True when any of the error flags 1 to 7 is set, or when
    ''' ErrorSysLaenge or ErrorDruckstabLR is non-empty; otherwise set to False.
    ''' </summary>
    Friend FehlerFound As Boolean = False
    ''' <summary>
    ''' Set together with _Subtitle by Draw_withUnderlineBug, Draw and GetResultsStrings. Draw_test
    ''' does not touch either field.
    ''' </summary>
    Private _Title As String = ""
    Private _Subtitle As String = ""
    ReadOnly Property Title As String
        Get
            Return _Title
        End Get
    End Property
    ReadOnly Property Subtitle As String
        Get
            Return _Subtitle
        End Get
    End Property

    ReadOnly Property Count As Integer
        Get
            Return _Count
        End Get
    End Property

    ''' <summary>
    ''' Must be assigned before any Draw method or GetResultsStrings, since all of them read it
    ''' through With. If it is Nothing, the first member access throws, and that method's own
    ''' handler turns the exception into a message box.
    ''' </summary>
    Property Calculation As cCalculation_Bemessung
        Get
            Return _Calculation
        End Get
        Set(value As cCalculation_Bemessung)
            _Calculation = value
        End Set
    End Property

    ''' <summary>
    ''' Copies both arguments into fields. ByRef has no further effect, because neither argument is
    ''' reassigned here. The Draw methods depend on this call, since they read _Printer and
    ''' _ClientBounds. GetResultsStrings does not, because it draws nothing.
    ''' </summary>
    Sub Init(ByRef Printer As Print_PHYSICAL, ByRef ClientBounds As RectangleF)

        _Printer = Printer
        _ClientBounds = ClientBounds


    End Sub
    ''' <summary>
    ''' Minimal drawing path that fills only rows 1 and 2 of the line array and then draws rows 2 to
    ''' 39 at a fixed 6 mm pitch. Unlike the other methods, it builds no error list and leaves Title
    ''' and Subtitle unchanged.
    ''' </summary>
    Sub Draw_test(g As System.Drawing.Graphics, Page As Byte)
        Dim l As Integer
        Try


            Dim bFehlerGefunden As Boolean = False
            Dim lstFehler As New List(Of String)
            Dim f As New FString
            Dim schriftgrad As Single = 10
            Dim gotoy As Integer
            Dim G_header As String
            ' With an upper bound of 100 the array has indices 0 to 100. Only indices 1 upward are
            ' written, and the drawing loops start at 2, so index 0 is never used and row 1 is
            ' never drawn.
            Dim strArray(100) As String

            With _Calculation

                ' The single-space filler is applied only when Nd is positive. For Nd of zero or
                ' below, rows 3 to 39 keep their initial Nothing value and are still handed to
                ' f.Draw.
                If .Nd > 0.0# Then

                    For l = 1 To 100
                        strArray(l) = " "
                    Next

                End If

                ' Row 1 is built here, but the drawing loop below starts at row 2, so this text
                ' never reaches the page.
                strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_ctDruckstab + " - " + ProductName()

                ' Only MaterialIndex 0 produces row 2. For any other index, row 2 stays as the
                ' space filler when Nd is positive, and as Nothing otherwise.
                Select Case .MaterialIndex
                    Case 0

                        Dim sZulassung As String = String.Empty
                        ' The norm is matched by the text of its enum value. A value outside these
                        ' twelve names leaves sZulassung empty, so the line ends right after the
                        ' literal code text and the closing tag.
                        Select Case .CalculationNorm.ToString
                            Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                            Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                            Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                            Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                            Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                            Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                            Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                            Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                            Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                            Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                            Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                            Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                        End Select
                        strArray(2) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                End Select
            End With
            ' Millimetre units at scale 1 turn every offset below into a plain millimetre
            ' distance. For example, gotoy = 12 places text 12 mm below the top edge of
            ' _ClientBounds.
            g.PageUnit = Drawing.GraphicsUnit.Millimeter
            g.PageScale = 1.0#

            ' Landscape pages are passed to Drive270 before the clip is set. This way the clip
            ' rectangle and all text coordinates are read in whatever coordinate space that call
            ' leaves in place.
            If _Printer.PrintDocument.DefaultPageSettings.Landscape Then
                _Printer.Drive270(g)
            End If

            ' SetClip with a rectangle is taken in the current world coordinates, which is why it
            ' follows the unit and orientation setup. Anything drawn outside the bounds is cut off
            ' rather than moved.
            g.SetClip(_ClientBounds)

            With _ClientBounds

                gotoy = 0

                ' Rows 2 to 39 go down in 6 mm steps whether or not they hold text. Row 2 lands at
                ' Y+6, row 3 at Y+12, and row 39 at Y+228.
                For l = 2 To 39

                    gotoy += 6

                    f.Draw(strArray(l), g, New Font("Arial", schriftgrad), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)

                Next

            End With

        Catch ex As Exception
            ' Any exception stops drawing at the point where it was raised. The message and stack
            ' trace are shown in a modal box and the exception is not rethrown, so the caller
            ' carries on with a partly drawn page.
            Dim MerkText As String = ""
            MerkText &= ex.Message & vbCrLf
            MerkText &= ex.StackTrace
            MessageBox.Show(MerkText)

        End Try
    End Sub

    ''' <summary>
    ''' Draws the full report: headings wrapped in the unl tag, a 10 pt body, red error lines, and a
    ''' member sketch. Every row from 2 to 39 is placed at a 6 mm pitch, blank rows included. The
    ''' rows it builds match those of GetResultsStrings except for the grade string in row 3, so
    ''' both methods change together when row content changes.
    ''' </summary>
    Sub Draw_withUnderlineBug(g As System.Drawing.Graphics, Page As Byte)
        Try


            Dim bFehlerGefunden As Boolean = False
            Dim lstFehler As New List(Of String)
            Dim f As New FString
            Dim schriftgrad As Single = 10
            Dim gotoy As Integer
            Dim G_header As String
            Dim strArray(100) As String

            With _Calculation

                ' Starts with the label and appends the text of whichever enMaterialAusfuehrung
                ' value matches. The six checks are independent Ifs, so a value matching none of
                ' them leaves only the label and colon. The result is appended to the material row
                ' in both the Nd and the Nz branch.
                Dim MatQualitaet As String = My.Resources.frmResult_cdcMaterialAusfuehrung + " :  "
                If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_ep
                If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_sp


                ' Nd branch, taken whenever Nd is positive. The Nz check further down can still
                ' throw away everything built here, because it clears every row before writing its
                ' own.
                If .Nd > 0.0# Then

                    ' Every row is reset to a single space. Unset rows then draw as blank lines,
                    ' which keeps the fixed 6 mm spacing of the drawing loop.
                    For l = 1 To 100
                        strArray(l) = " "
                    Next

                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_ctDruckstab + " - " + ProductName()

                    ' MaterialIndex 0 and 1 each set the regulation line in row 2 and the material
                    ' row in row 3. For any other value, both rows stay as spaces before the
                    ' finish text is appended to row 3.
                    Select Case .MaterialIndex
                        Case 0

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            ' For VollstabOderRohrIndex 0 the grade string depends on DGew alone:
                            ' DGew 16 prints the S 460 N text, and DGew 12 or less prints S 355.
                            ' Index 1 always prints S 355. Only the M1 and M2 partial factors are
                            ' listed in this method.
                            If .VollstabOderRohrIndex = 0 And .DGew > 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 460 N" + "  ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .DGew <= 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355" + "  ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")


                        Case 1

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            ' Row 3 is first set to the W1.4404 text, and the next line replaces
                            ' it when VollstabOderRohrIndex is 0. The W1.4404 text therefore
                            ' survives only for other index values.
                            strArray(3) = My.Resources.frmResult_cdcMaterial + " :  W1.4404 / 235" + "  ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl + ";  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")

                    End Select
                    ' The finish text is appended after the Select, so it is added even when no
                    ' material case matched and row 3 still holds only the filler space.
                    strArray(3) &= "  ; " + MatQualitaet

                    ' The ##,##0 pattern rounds to whole numbers and groups thousands according to
                    ' the current culture. For example, an E-Modul of 210000 prints as 210,000
                    ' under an English culture.
                    strArray(4) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    ' The printed force is Nd multiplied by gamma_f and is not read from a
                    ' separate design value. For example, Nd 40 with gamma_f 1.35 prints 54.00 kN.
                    strArray(5) = My.Resources.frmResult_pgrDruckkraft + " N</bot/S,d/> = " + Format(.Nd * .gamma_f, "##,##0.00") + " kN"
                    strArray(6) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"

                    ' Rohr case: the lengths LR and KR are derived from DGew, D and Sl using a
                    ' tangent of 15 degrees, computed with pi approximated as 3.1415.
                    If .VollstabOderRohrIndex = 1 Then

                        Dim aLRStahlrohr As Double = Nothing
                        Dim aKRStahlrohr As Double = Nothing
                        Dim hilfswertForKRLR As Double = Nothing

                        ' Select Case on a Double uses exact equality, so DGew must equal one of
                        ' the listed sizes exactly. Any other value leaves both lengths at 0. LR
                        ' is then shown as 0.0 through the 2*D check below, and KR as 0.0
                        ' directly.
                        Select Case .DGew

                            Case 10.0

                                ' Worked case with DGew 10 and D 20: (20-10)/2 = 5, and tan(15
                                ' degrees) is about 0.2679, giving 5/0.2679 ≈ 18.66. So KR ≈
                                ' 54.5+18.66 = 73.2 mm. For Sl 1000, LR ≈ 1000-2*(84.5+18.66) =
                                ' 793.7 mm.
                                aLRStahlrohr = (.Sl - (2 * (84.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (54.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 12.0

                                aLRStahlrohr = (.Sl - (2 * (108.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (72.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 16.0

                                aLRStahlrohr = (.Sl - (2 * (123.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (81.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 20.0

                                aLRStahlrohr = (.Sl - (2 * (149.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (95.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 24.0

                                aLRStahlrohr = (.Sl - (2 * (177.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (42.3 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 27.0

                                aLRStahlrohr = (.Sl - (2 * (193.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (123.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 30.0

                                aLRStahlrohr = (.Sl - (2 * (203.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (129.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 36.0

                                aLRStahlrohr = (.Sl - (2 * (237.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (147.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 42.0

                                aLRStahlrohr = (.Sl - (2 * (273.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (163.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 48.0

                                aLRStahlrohr = (.Sl - (2 * (313.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (181.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 52.0

                                aLRStahlrohr = (.Sl - (2 * (336.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (198.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 56.0

                                aLRStahlrohr = (.Sl - (2 * (359.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (215.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 60.0

                                ' From DGew 60 upward, both lengths add hilfswertForKRLR plus 10
                                ' to the tangent term, and LR also subtracts a size-specific base.
                                ' With D 100: (100-60)/2/0.2679 ≈ 74.6, so KR ≈ 222+10+74.6 =
                                ' 306.6 mm. For Sl 3000, LR ≈ 3000-2*(162+232+74.6) = 2062.8 mm.
                                hilfswertForKRLR = 222
                                aLRStahlrohr = (.Sl - (2 * (162.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 76.0

                                hilfswertForKRLR = 302
                                aLRStahlrohr = (.Sl - (2 * (216.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 85.0

                                hilfswertForKRLR = 340
                                aLRStahlrohr = (.Sl - (2 * (241.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 95.0

                                hilfswertForKRLR = 420
                                aLRStahlrohr = (.Sl - (2 * (266.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                        End Select
                        strArray(7) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcStahlrohr + "  1--1/>"
                        ' A remaining length LR of at most twice D is printed as 0.0. For example,
                        ' D 48 with a computed LR of 90 gives 90 <= 96, so 0.0 appears; a negative
                        ' LR is shown as 0.0 the same way. KR gets no such check.
                        If aLRStahlrohr <= (2 * .D) Then aLRStahlrohr = 0.0

                        ' The ####,##0.0 pattern prints the lengths with one decimal. For example,
                        ' 793.68 appears as 793.7, while D and T use two decimals.
                        strArray(8) = My.Resources.frmResult_calcStahlrohr + " : System - " + My.Resources.frmResult_fi + " Ds = " + Format(.D, "##,##0.00") + " mm ; " + "t = " + Format(.T, "##,##0.00") + " mm ; " + "LR = " + Format(aLRStahlrohr, "####,##0.0") + " mm ; " + "KR = " + Format(aKRStahlrohr, "####,##0.0") + " mm"

                    Else

                        ' Vollstab case: no length split is derived, and row 8 shows only D with
                        ' two decimals.
                        strArray(7) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcVollstab + "  1--1/>"
                        strArray(8) = My.Resources.frmResult_calcVollstab + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.D, "##,##0.00") + " mm"

                    End If

                    ' Neither beta nor Sk is calculated here. The relation l = beta * L is only
                    ' label text, and Sk is printed as delivered by the calculation, rounded to
                    ' whole millimetres.
                    strArray(9) = "(l/L) = " + Format(.beta, "##,##0.00") + " ; " + "l = </sym/b/> * L = " + Format(.Sk, "##,##0") + " mm"

                    ' Rows 10 to 16 are produced only for a positive D. With D of 0 they stay
                    ' blank instead of printing the calculation's section values.
                    If .D > 0.0# Then

                        strArray(10) = My.Resources.frmResult_pgrFlaeche + " A = " + Format(.AStab, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IStab, "##,##0") + " mm</top/4/>"

                        strArray(11) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Stab, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k, "##,##0.00")


                        ' Rows 12 to 16 are identical for MaterialIndex 0 and 1, and any other
                        ' index leaves them blank. The curve letter in row 14 depends only on
                        ' VollstabOderRohrIndex: a for 1 and c for 0.
                        Select Case .MaterialIndex

                            Case 0, 1

                                strArray(12) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a, "##,##0.00")
                                strArray(13) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                If .VollstabOderRohrIndex = 1 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " a ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                If .VollstabOderRohrIndex = 0 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                ' Npld is divided by 1000 before being labelled kN. For example,
                                ' 125400 prints as 125.40 kN. The next row scales Sicherheit_R by
                                ' 100, so 0.734 prints as 73.40 %.
                                strArray(15) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld / 1000.0#, "##,##0.00") + " kN"
                                strArray(16) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R * 100.0#, "##,##0.00") + " %"

                        End Select

                    End If


                    ' Rohr case only: rows 17 to 35 add the DGew-based check, built from the _Gew
                    ' fields, and the block of maximum values.
                    If .VollstabOderRohrIndex = 1 Then

                        strArray(17) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + "/" + My.Resources.frmResult_calcSchaft + "  2--2/>"
                        ' The system length in row 18 is recovered as Sk_Gew / beta_Gew. For
                        ' example, Sk_Gew 150 with beta_Gew 0.5 prints L = 300.00 mm.
                        strArray(18) = My.Resources.frmResult_calcGabel + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.DGew, "##,##0") + " mm ; L = " + Format(.Sk_Gew / .beta_Gew, "##,##0.00") + " mm"
                        strArray(19) = "(l/L) = " + Format(.beta_Gew, "##,##0.00") + " ; " + "l = </sym/b/> * L = " + Format(.Sk_Gew, "##,##0.00") + " mm"

                        ' As with D above, rows 20 to 26 need a positive DGew. Otherwise rows 18
                        ' and 19 are followed by blank rows.
                        If .DGew > 0.0# Then


                            strArray(20) = My.Resources.frmResult_pgrKernquerschnitt + " A = " + Format(.AGew, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IGew, "##,##0") + " mm</top/4/>"

                            strArray(21) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Gew, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k_Gew, "##,##0.00")

                            Select Case .MaterialIndex

                                Case 0, 1

                                    strArray(22) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a_Gew, "##,##0.00")
                                    strArray(23) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k_Gew, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                    strArray(24) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa_Gew, "##,##0.00")
                                    strArray(25) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld_Gew / 1000.0#, "##,##0.00") + " kN"
                                    strArray(26) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R_Gew * 100.0#, "##,##0.00") + " %"

                            End Select

                        End If

                        ' NRd_WZ and NRd_GZ are divided by 1000 in the same way as Npld, but
                        ' Nz_res is printed as stored, without that division. Rows 27 and 35 stay
                        ' as spaces to frame the block.
                        strArray(27) = " "
                        strArray(28) = "</unl/" + My.Resources.frmResult_pgrDruckstab_MaxTragfaehigkeiten + "/>"
                        strArray(29) = My.Resources.frmResult_pgrNachweisSchweissnaht_Rohr + " " + My.Resources.frmResult_pgrMit + "  " + "</sym/s/></bot/w,R,d/> = " + Format(.sigma_wRd, "##,##0.00") + " N/mm</top/2/>: "
                        strArray(30) = "max N</bot/R,d/> = " + Format(.NRd_WZ / 1000.0#, "##,##0.00") + " kN"
                        strArray(31) = My.Resources.frmResult_pgrNachweisGewinde_RohrKonus + ": "
                        strArray(32) = "max N</bot/R,d/> = " + Format(.NRd_GZ / 1000.0#, "##,##0.00") + " kN"
                        strArray(33) = My.Resources.frmResult_pgrNachweisGabel_DETAN + ": "
                        strArray(34) = "max N</bot/R,d/> = " + Format(.Nz_res, "##,##0.00") + " kN"
                        strArray(35) = " "

                    End If


                End If

                ' Nz branch, taken when Nd is below 0.001 and Nz is positive. It resets every row,
                ' so it also overrides the Nd text when Nd is positive but tiny. For example, Nd
                ' 0.0005 with Nz 10 yields only the Nz report, while the subtitle still follows Nd
                ' > 0.
                If (.Nd < 0.001 And .Nz > 0.0#) Then 'prüfen auf zugstab
                    For l = 1 To 100
                        strArray(l) = " "
                    Next
                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_calcZugstab + " - " + ProductName()
                    strArray(2) = " "
                    Dim sZulassung As String = String.Empty
                    Select Case .CalculationNorm.ToString
                        Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                        Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                        Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                        Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                        Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                        Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                        Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                        Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                        Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                        Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                        Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                        Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                    End Select

                    ' MaterialIndex 1 prints only the Duplexstahl text. For MaterialIndex 0 with
                    ' VollstabOderRohrIndex 0, the grade follows M_erf, and the checks run in
                    ' order so a later match overwrites an earlier one. M_erf 80 matches > 12 and
                    ' then > 76, ending as S 470; M_erf 20 stays S 520; M_erf 12 gives S 355.
                    Select Case .MaterialIndex
                        Case 1
                            strArray(3) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA_Edelstahl + " " + sZulassung + "/>"

                            strArray(4) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl

                        Case 0
                            strArray(3) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA + " " + sZulassung + "/>"
                            If .VollstabOderRohrIndex = 0 And .M_erf > 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 520" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf > 76 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 470" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf <= 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                    End Select
                    strArray(4) &= "  ; " + MatQualitaet

                    strArray(5) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    ' Row 6 shows Nz, gamma_f and their product. For example, Nz 20 with gamma_f
                    ' 1.35 prints 27.00 kN.
                    strArray(6) = My.Resources.frmResult_calcZugkraft + " : N</bot/S,d/> = " + Format(.Nz, "##,##0.00") + " kN ; " + "</sym/g/> </bot/f/> = " + Format(.gamma_f, "##,##0.00") + " ; N</bot/z,d/> = " + Format(.Nz * .gamma_f, "##,##0.00") + " kN"
                    strArray(7) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"
                    strArray(8) = " "
                    ' M_erf appears twice, once after M and once as ds, each rounded to a whole
                    ' number. The whole row is wrapped in the bold tag.
                    strArray(9) = "</bold/" + My.Resources.frmResult_calcGabel + " : M" + Format(.M_erf, "##,##0") + " ; " + "System - " + My.Resources.frmResult_fi + " ds = " + Format(.M_erf, "##,##0") + " mm/>"
                    strArray(10) = My.Resources.frmResult_pgrTraglast + " : Z = " + Format(.Nz_res, "##,##0.00") + " kN"
                    ' The percentage is computed here from the printed values as Nz * gamma_f /
                    ' Nz_res * 100. For example, 27 / 54 * 100 gives 50.00 %.
                    strArray(11) = My.Resources.frmResult_calcAuslastung + " " + Format(.Nz * .gamma_f / .Nz_res * 100.0#, "##,##0.00") + " %"
                End If

                'fehler
                Dim strfehler As String = ""
                ' Collects texts for error flags 1 to 7 in index order. Each set flag adds one
                ' line to lstFehler and marks an error. Building the name err1 to err7 and
                ' matching it picks the resource for each index, and the fallback text covers any
                ' name without a case.
                gotoy = 0
                For l = 1 To 7
                    If .Error(l) = True Then
                        G_header = "err" + l.ToString
                        Select Case G_header
                            Case "err1"
                                G_header = My.Resources.frmResult_err1
                            Case "err2"
                                G_header = My.Resources.frmResult_err2
                            Case "err3"
                                G_header = My.Resources.frmResult_err3
                            Case "err4"
                                G_header = My.Resources.frmResult_err4
                            Case "err5"
                                G_header = My.Resources.frmResult_err5
                            Case "err6"
                                G_header = My.Resources.frmResult_err6
                            Case "err7"
                                G_header = My.Resources.frmResult_err7
                            Case Else
                                G_header = "<<Translation not found>>"
                        End Select
                        lstFehler.Add(G_header)
                        bFehlerGefunden = True
                    End If

                Next
            End With
            ' The page setup is repeated in each Draw method, because every call may receive a
            ' fresh Graphics object whose unit, transform and clip must be set again.
            g.PageUnit = Drawing.GraphicsUnit.Millimeter
            g.PageScale = 1.0#

            If _Printer.PrintDocument.DefaultPageSettings.Landscape Then
                _Printer.Drive270(g)
            End If

            g.SetClip(_ClientBounds)

            With _ClientBounds
                'zeile 1
                Dim text1 As String = ProductName() + " - " + My.Resources.frmResult_Application_ProductName.ToString.Replace("DETAN", "").Trim.ToUpper
                f.Draw("</bold/" + text1 + "/>", g, New Font("Arial", 14), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + 5)
                'zeile 2
                Dim text2 As String = My.Resources.frmResult_calcBemessung + " "
                ' The subtitle depends only on Nd > 0. It therefore shows the Zugstab text
                ' whenever Nd is not positive, even if neither branch built any rows.
                If _Calculation.Nd > 0.0# Then
                    text2 += My.Resources.frmResult_ctDruckstab
                Else
                    text2 += My.Resources.frmResult_calcZugstab
                End If

                f.Draw(text2, g, New Font("Arial", 14), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + 11)

                ' Title and Subtitle are stored after the header is drawn, so callers can reuse
                ' the exact header text. A failure earlier in the method leaves them at the
                ' previous values.
                _Title = text1
                _Subtitle = text2

                gotoy = 0

                ' The starting offset is 15 mm when either error text is present and 18 mm
                ' otherwise. Such a text also forces the red block below, even when none of the
                ' flags 1 to 7 is set.
                If _Calculation.ErrorSysLaenge <> "" Or _Calculation.ErrorDruckstabLR <> "" Then

                    bFehlerGefunden = True
                    gotoy += 15

                Else
                    gotoy += 18


                End If

                ' Red lines go down in 5 mm steps: flag texts first, then ErrorSysLaenge, then
                ' ErrorDruckstabLR. With two flags and a system length text the lines land at 20,
                ' 25 and 30 mm. With a flag but neither error text, the block starts from 18.
                If bFehlerGefunden Then

                    For Each sFehler As String In lstFehler
                        gotoy += 5

                        f.Draw(sFehler, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)
                    Next

                    If _Calculation.ErrorSysLaenge <> "" Then

                        gotoy += 5
                        f.Draw(My.Resources.frmResult_err + _Calculation.ErrorSysLaenge, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)

                    End If

                    If _Calculation.ErrorDruckstabLR <> "" Then

                        gotoy += 5
                        f.Draw(My.Resources.frmResult_err + _Calculation.ErrorDruckstabLR, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)

                    End If

                End If

                ' The sketch is chosen by VollstabOderRohrIndex and placed 110 mm right and 72 mm
                ' down, at 50 by 150 mm. An index other than 0 or 1 draws no sketch.
                If _Calculation.VollstabOderRohrIndex = 0 Then
                    g.DrawImage(My.Resources.vollstab2, _ClientBounds.X + 110, _ClientBounds.Y + 72, 50, 150)
                End If
                If _Calculation.VollstabOderRohrIndex = 1 Then
                    g.DrawImage(My.Resources.rohr3, _ClientBounds.X + 110, _ClientBounds.Y + 72, 50, 150)
                End If


                ' Result rows continue from the end of the error block in 6 mm steps. With no
                ' errors at all, row 2 sits at Y+24 and row 39 at Y+246.
                For l = 2 To 39

                    gotoy += 6

                    f.Draw(strArray(l), g, New Font("Arial", schriftgrad), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)

                Next

            End With

        Catch ex As Exception
            Dim MerkText As String = ""
            MerkText &= ex.Message & vbCrLf
            MerkText &= ex.StackTrace
            MessageBox.Show(MerkText)

        End Try
    End Sub


    ''' <summary>
    ''' Draws the report with a 9 pt body, headings in the bold tag, a logo in the header and four
    ''' bold disclaimer lines. After those come only the rows that hold text. Rows start as
    ''' String.Empty rather than a space, so the drawing loop can skip unused rows and close the
    ''' gaps at a 5 mm pitch.
    ''' </summary>
    Sub Draw(g As System.Drawing.Graphics, Page As Byte)
        Try


            Dim bFehlerGefunden As Boolean = False
            Dim lstFehler As New List(Of String)
            Dim f As New FString
            Dim schriftgrad As Single = 9
            Dim gotoy As Integer
            Dim G_header As String
            Dim strArray(100) As String

            With _Calculation

                Dim MatQualitaet As String = My.Resources.frmResult_cdcMaterialAusfuehrung + " :  "
                If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_handpoliert
                If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_ep
                If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_sp


                ' Nd branch. As in the other methods, the Nz branch below replaces all of it when
                ' Nd is below 0.001 and Nz is positive.
                If .Nd > 0.0# Then

                    ' Resetting to String.Empty instead of a space is what lets IsNullOrEmpty in
                    ' the drawing loop drop every row this branch leaves unset.
                    For l = 1 To 100
                        strArray(l) = String.Empty
                    Next

                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_ctDruckstab + " - " + ProductName()

                    Select Case .MaterialIndex
                        Case 0

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</bold/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            ' Grade by DGew for VollstabOderRohrIndex 0, where later checks
                            ' overwrite earlier ones. DGew 80 matches > 12 and then > 76, printing
                            ' S 470; DGew 20 prints S 520; DGew 12 prints S 355. In this method
                            ' all three partial factors, M0, M1 and M2, are listed.
                            If .VollstabOderRohrIndex = 0 And .DGew > 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 520 " + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .DGew > 76.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 470 " + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .DGew <= 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")


                        Case 1

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</bold/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            ' For MaterialIndex 1, index 1 prints the W1.4404 text and index 0 the
                            ' Duplexstahl text. Any other value leaves row 3 empty until the
                            ' finish text is appended, so the row then starts with the separator.
                            If .VollstabOderRohrIndex = 1 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  W1.4404 / 235" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl + ";  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")

                    End Select
                    strArray(3) &= "  ; " + MatQualitaet

                    strArray(4) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    strArray(5) = My.Resources.frmResult_pgrDruckkraft + " N</bot/S,d/> = " + Format(.Nd * .gamma_f, "##,##0.00") + " kN"
                    strArray(6) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"

                    If .VollstabOderRohrIndex = 1 Then

                        Dim aLRStahlrohr As Double = Nothing
                        Dim aKRStahlrohr As Double = Nothing
                        Dim hilfswertForKRLR As Double = Nothing

                        ' Same exact-match table as in the other methods, with DGew 6 and 8 added.
                        ' For DGew 8 and D 20: (20-8)/2/0.2679 ≈ 22.4, so KR ≈ 69.4 mm. For Sl
                        ' 1000, LR ≈ 1000-2*(72.5+22.4) = 810.2 mm.
                        Select Case .DGew

                            Case 6.0

                                aLRStahlrohr = (.Sl - (2 * (64.8 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (42.3 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 8.0

                                aLRStahlrohr = (.Sl - (2 * (72.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (47.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 10.0

                                aLRStahlrohr = (.Sl - (2 * (84.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (54.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 12.0

                                aLRStahlrohr = (.Sl - (2 * (108.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (72.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 16.0

                                aLRStahlrohr = (.Sl - (2 * (123.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (81.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 20.0

                                aLRStahlrohr = (.Sl - (2 * (149.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (95.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 24.0

                                aLRStahlrohr = (.Sl - (2 * (177.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (42.3 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 27.0

                                aLRStahlrohr = (.Sl - (2 * (193.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (123.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 30.0

                                aLRStahlrohr = (.Sl - (2 * (203.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (129.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 36.0

                                aLRStahlrohr = (.Sl - (2 * (237.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (147.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 42.0

                                aLRStahlrohr = (.Sl - (2 * (273.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (163.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 48.0

                                aLRStahlrohr = (.Sl - (2 * (313.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (181.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 52.0

                                aLRStahlrohr = (.Sl - (2 * (336.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (198.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 56.0

                                aLRStahlrohr = (.Sl - (2 * (359.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (215.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 60.0

                                hilfswertForKRLR = 222
                                aLRStahlrohr = (.Sl - (2 * (162.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 76.0

                                hilfswertForKRLR = 302
                                aLRStahlrohr = (.Sl - (2 * (216.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 85.0

                                hilfswertForKRLR = 340
                                aLRStahlrohr = (.Sl - (2 * (241.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 95.0

                                hilfswertForKRLR = 420
                                aLRStahlrohr = (.Sl - (2 * (266.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                        End Select
                        strArray(7) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcStahlrohr + "  1--1/>"
                        ' Same rule as in the other methods: an LR of at most twice D, or a DGew
                        ' outside the table, prints 0.0.
                        If aLRStahlrohr <= (2 * .D) Then aLRStahlrohr = 0.0

                        strArray(8) = My.Resources.frmResult_calcStahlrohr + " : System - " + My.Resources.frmResult_fi + " Ds = " + Format(.D, "##,##0.00") + " mm ; " + "t = " + Format(.T, "##,##0.00") + " mm ; " + "LR = " + Format(aLRStahlrohr, "####,##0.0") + " mm ; " + "KR = " + Format(aKRStahlrohr, "####,##0.0") + " mm"

                    Else

                        strArray(7) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcVollstab + "  1--1/>"
                        strArray(8) = My.Resources.frmResult_calcVollstab + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.D, "##,##0.00") + " mm"

                    End If

                    strArray(9) = "(l/L) = " + Format(.beta, "##,##0.00") + " ; " + "l = </sym/b/> * L = " + Format(.Sk, "##,##0") + " mm"

                    ' Rows 10 to 16 need a positive D. Because rows start empty here, a D of 0
                    ' simply removes them from the page instead of leaving blank lines.
                    If .D > 0.0# Then

                        strArray(10) = My.Resources.frmResult_pgrFlaeche + " A = " + Format(.AStab, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IStab, "##,##0") + " mm</top/4/>"

                        strArray(11) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Stab, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k, "##,##0.00")

                        ' MaterialIndex changes only the wording of row 14. Index 0 names curve a
                        ' or c by VollstabOderRohrIndex, while index 1 prints two fixed parameter
                        ' values as literal text. The kappa value shown is the same field in both
                        ' cases.
                        Select Case .MaterialIndex

                            Case 0

                                strArray(12) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a, "##,##0.00")
                                strArray(13) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                If .VollstabOderRohrIndex = 1 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " a ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                If .VollstabOderRohrIndex = 0 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                strArray(15) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld / 1000.0#, "##,##0.00") + " kN"
                                strArray(16) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R * 100.0#, "##,##0.00") + " %"

                            Case 1

                                strArray(12) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a, "##,##0.00")
                                strArray(13) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                If .VollstabOderRohrIndex = 1 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " </sym/a/>=0,49 & </sym/l/></bot/0/>=0,40 ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                If .VollstabOderRohrIndex = 0 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " </sym/a/>=0,76 & </sym/l/></bot/0/>=0,20 ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                strArray(15) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld / 1000.0#, "##,##0.00") + " kN"
                                strArray(16) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R * 100.0#, "##,##0.00") + " %"

                        End Select

                    End If


                    ' Rohr case: rows 17 to 36 cover the DGew check, the Fcrd check and the
                    ' maximum values. Vollstab case: only rows 17 to 19 with the Fcrd check
                    ' follow. The Rohr rows are filled only when DGew is positive and
                    ' MaterialIndex is 0 or 1.
                    If .VollstabOderRohrIndex = 1 Then

                        strArray(17) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + "/" + My.Resources.frmResult_calcSchaft + "  2--2/>"
                        ' The system length L2 is recovered as Sk_Gew / beta_Gew. For example, 150
                        ' / 0.5 prints 300.00 mm; row 19 then repeats beta_Gew and Sk_Gew.
                        strArray(18) = My.Resources.frmResult_calcGabel + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.DGew, "##,##0") + " mm ; L</bot/2/> = " + Format(.Sk_Gew / .beta_Gew, "##,##0.00") + " mm"
                        strArray(19) = "(l/L</bot/2/>) = " + Format(.beta_Gew, "##,##0.00") + " ; " + "l = </sym/b/> * L</bot/2/> = " + Format(.Sk_Gew, "##,##0.00") + " mm"


                        If .DGew > 0.0# Then

                            strArray(20) = My.Resources.frmResult_pgrKernquerschnitt + " A = " + Format(.AGew, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IGew, "##,##0") + " mm</top/4/>"

                            strArray(21) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Gew, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k_Gew, "##,##0.00")

                            Select Case .MaterialIndex

                                Case 0

                                    strArray(22) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a_Gew, "##,##0.00")
                                    strArray(23) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k_Gew, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                    strArray(24) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa_Gew, "##,##0.00")
                                    strArray(25) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld_Gew / 1000.0#, "##,##0.00") + " kN"
                                    strArray(26) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R_Gew * 100.0#, "##,##0.00") + " %"
                                    ' The row 27 heading uses the frmResult_pgrZulassung_ETA text
                                    ' for MaterialIndex 0, while the MaterialIndex 1 case uses the
                                    ' _Edelstahl variant. Rows 28 onward are worded the same in
                                    ' both cases.
                                    strArray(27) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + " (" + My.Resources.frmResult_pgrZulassung_ETA + " " + My.Resources.frmResult_Anhang + " A)/>"
                                    ' Fcrd is divided by 1000 for the kN label. Sicherheit_R_Fcrd
                                    ' is scaled by 100, so 0.42 prints as 42.00 %.
                                    strArray(28) = My.Resources.frmResult_prgBemwertDruckbeanspruchbar + " F </bot/c,Rd/> = " + Format(.Fcrd / 1000.0#, "##,##0.00") + " kN"
                                    strArray(29) = My.Resources.frmResult_calcAuslastung + " N / F</bot/c,Rd/> * 100 = " + Format(.Sicherheit_R_Fcrd * 100.0#, "##,##0.00") + " %"
                                    strArray(30) = " "
                                    strArray(31) = "</bold/" + My.Resources.frmResult_pgrDruckstab_MaxTragfaehigkeiten + "/>"
                                    strArray(32) = My.Resources.frmResult_pgrNachweisSchweissnaht_Rohr + " " + My.Resources.frmResult_pgrMit + "  " + "</sym/s/></bot/w,R,d/> = " + Format(.sigma_wRd, "##,##0.00") + " N/mm</top/2/>: "
                                    strArray(33) = "max N</bot/R,d/> = " + Format(.NRd_WZ / 1000.0#, "##,##0.00") + " kN"
                                    strArray(34) = My.Resources.frmResult_pgrNachweisGewinde_RohrKonus + ": "
                                    strArray(35) = "max N</bot/R,d/> = " + Format(.NRd_GZ / 1000.0#, "##,##0.00") + " kN"
                                    ' In this method the label and value of Nz_res share one row,
                                    ' where the other methods split them over two.
                                    strArray(36) = My.Resources.frmResult_pgrNachweisGabel_DETAN + ": max N</bot/R,d/> = " + Format(.Nz_res, "##,##0.00") + " kN"


                                Case 1

                                    strArray(22) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a_Gew, "##,##0.00")
                                    strArray(23) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k_Gew, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                    strArray(24) = My.Resources.frmResult_pgrKnickspannungslinie + " </sym/a/>=0,76 & </sym/l/></bot/0/>=0,20 ;  " + "</sym/k/> = " + Format(.kappa_Gew, "##,##0.00")
                                    strArray(25) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/M1/> = " + Format(.Npld_Gew / 1000.0#, "##,##0.00") + " kN"
                                    strArray(26) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R_Gew * 100.0#, "##,##0.00") + " %"
                                    strArray(27) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + " (" + My.Resources.frmResult_pgrZulassung_ETA_Edelstahl + " " + My.Resources.frmResult_Anhang + " A)/>"
                                    strArray(28) = My.Resources.frmResult_prgBemwertDruckbeanspruchbar + " F </bot/c,Rd/> = " + Format(.Fcrd / 1000.0#, "##,##0.00") + " kN"
                                    strArray(29) = My.Resources.frmResult_calcAuslastung + " N / F</bot/c,Rd/> * 100 = " + Format(.Sicherheit_R_Fcrd * 100.0#, "##,##0.00") + " %"
                                    strArray(30) = " "
                                    strArray(31) = "</bold/" + My.Resources.frmResult_pgrDruckstab_MaxTragfaehigkeiten + "/>"
                                    strArray(32) = My.Resources.frmResult_pgrNachweisSchweissnaht_Rohr + " " + My.Resources.frmResult_pgrMit + "  " + "</sym/s/></bot/w,R,d/> = " + Format(.sigma_wRd, "##,##0.00") + " N/mm</top/2/>: "
                                    strArray(33) = "max N</bot/R,d/> = " + Format(.NRd_WZ / 1000.0#, "##,##0.00") + " kN"
                                    strArray(34) = My.Resources.frmResult_pgrNachweisGewinde_RohrKonus + ": "
                                    strArray(35) = "max N</bot/R,d/> = " + Format(.NRd_GZ / 1000.0#, "##,##0.00") + " kN"
                                    strArray(36) = My.Resources.frmResult_pgrNachweisGabel_DETAN + ": max N</bot/R,d/> = " + Format(.Nz_res, "##,##0.00") + " kN"

                            End Select

                        End If

                    Else

                        ' Vollstab case: only the heading text depends on MaterialIndex, with 0
                        ' taking one resource and any other value the _Edelstahl one. The Fcrd
                        ' rows are the same in both cases.
                        If .MaterialIndex = 0 Then
                            strArray(17) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + " (" + My.Resources.frmResult_pgrZulassung_ETA + " " + My.Resources.frmResult_Anhang + " A)/>"
                        Else
                            strArray(17) = "</bold/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + " (" + My.Resources.frmResult_pgrZulassung_ETA_Edelstahl + " " + My.Resources.frmResult_Anhang + " A)/>"
                        End If
                        strArray(18) = My.Resources.frmResult_prgBemwertDruckbeanspruchbar + " F</bot/c,Rd/> = " + Format(.Fcrd / 1000.0#, "##,##0.00") + " kN"
                        strArray(19) = My.Resources.frmResult_calcAuslastung + " N / F</bot/c,Rd/> * 100 = " + Format(.Sicherheit_R_Fcrd * 100.0#, "##,##0.00") + " %"

                    End If

                End If

                ' In this method the Nz branch leaves row 2 empty, so the drawing loop skips it
                ' and row 3 follows directly after the disclaimer.
                If (.Nd < 0.001 And .Nz > 0.0#) Then 'prüfen auf zugstab
                    For l = 1 To 100
                        strArray(l) = String.Empty
                    Next
                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_calcZugstab + " - " + ProductName()
                    Dim sZulassung As String = String.Empty
                    Select Case .CalculationNorm.ToString
                        Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                        Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                        Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                        Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                        Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                        Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                        Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                        Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                        Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                        Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                        Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                        Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                    End Select
                    Select Case .MaterialIndex
                        Case 1
                            strArray(3) = "</bold/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA_Edelstahl + " " + sZulassung + "/>"

                            strArray(4) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl

                        Case 0
                            strArray(3) = "</bold/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA + " " + sZulassung + "/>"
                            ' The grade checks run in order, as described for the other methods. A
                            ' later match overwrites an earlier one, so M_erf above 76 ends as S
                            ' 470.
                            If .VollstabOderRohrIndex = 0 And .M_erf > 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 520" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf > 76 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 470" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf <= 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                    End Select
                    strArray(4) &= "  ; " + MatQualitaet

                    strArray(5) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    strArray(6) = My.Resources.frmResult_calcZugkraft + " : N</bot/S,d/> = " + Format(.Nz, "##,##0.00") + " kN ; " + "</sym/g/> </bot/f/> = " + Format(.gamma_f, "##,##0.00") + " ; N</bot/z,d/> = " + Format(.Nz * .gamma_f, "##,##0.00") + " kN"
                    strArray(7) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"
                    strArray(8) = " "
                    strArray(9) = "</bold/" + My.Resources.frmResult_calcGabel + " : M" + Format(.M_erf, "##,##0") + " ; " + "System - " + My.Resources.frmResult_fi + " ds = " + Format(.M_erf, "##,##0") + " mm/>"
                    strArray(10) = My.Resources.frmResult_pgrTraglast + " : N</bot/R,d/> = " + Format(.Nz_res, "##,##0.00") + " kN"
                    ' The percentage is Nz * gamma_f / Nz_res * 100. For example, Nz 20, gamma_f
                    ' 1.35 and Nz_res 54 print 50.00 %.
                    strArray(11) = My.Resources.frmResult_calcAuslastung + " " + Format(.Nz * .gamma_f / .Nz_res * 100.0#, "##,##0.00") + " %"

                End If

                'fehler
                Dim strfehler As String = ""
                gotoy = 0
                ' Same flag collection as before, with one translated line per set flag among 1 to
                ' 7, in index order.
                For l = 1 To 7
                    If .Error(l) = True Then
                        G_header = "err" + l.ToString
                        Select Case G_header
                            Case "err1"
                                G_header = My.Resources.frmResult_err1
                            Case "err2"
                                G_header = My.Resources.frmResult_err2
                            Case "err3"
                                G_header = My.Resources.frmResult_err3
                            Case "err4"
                                G_header = My.Resources.frmResult_err4
                            Case "err5"
                                G_header = My.Resources.frmResult_err5
                            Case "err6"
                                G_header = My.Resources.frmResult_err6
                            Case "err7"
                                G_header = My.Resources.frmResult_err7
                            Case Else
                                G_header = "<<Translation not found>>"
                        End Select
                        lstFehler.Add(G_header)
                        bFehlerGefunden = True
                    End If

                Next
            End With
            g.PageUnit = Drawing.GraphicsUnit.Millimeter
            g.PageScale = 1.0#

            If _Printer.PrintDocument.DefaultPageSettings.Landscape Then
                _Printer.Drive270(g)
            End If

            g.SetClip(_ClientBounds)


            With _ClientBounds
                'zeile 1
                Dim text1 As String = ProductName() + " - " + My.Resources.frmResult_Application_ProductName.ToString.Replace("DETAN", "").Trim.ToUpper
                f.Draw("</bold/" + text1 + "/>", g, New Font("Arial", 14), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + 5)
                'zeile 2
                Dim text2 As String = My.Resources.frmResult_calcBemessung + " "
                If _Calculation.Nd > 0.0# Then
                    text2 += My.Resources.frmResult_ctDruckstab
                Else
                    text2 += My.Resources.frmResult_calcZugstab
                End If

                f.Draw(text2, g, New Font("Arial", 14), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + 11)

                _Title = text1
                _Subtitle = text2

                ' The logo image sits in the header band at X+120 from the top edge, 32 by 20 mm,
                ' to the right of the two header lines.
                g.DrawImage(My.Resources.DALNONO_logo, _ClientBounds.X + 120.0F, _ClientBounds.Y, 32.0F, 20.0F)

                gotoy = 0

                ' Same starting offset rule as before: 15 mm with an error text present, 18 mm
                ' otherwise.
                If _Calculation.ErrorSysLaenge <> "" Or _Calculation.ErrorDruckstabLR <> "" Then

                    bFehlerGefunden = True
                    gotoy += 15

                Else
                    gotoy += 18


                End If

                If bFehlerGefunden Then

                    For Each sFehler As String In lstFehler
                        gotoy += 5

                        f.Draw(sFehler, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)
                    Next

                    If _Calculation.ErrorSysLaenge <> "" Then

                        gotoy += 5
                        f.Draw(My.Resources.frmResult_err + _Calculation.ErrorSysLaenge, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)

                    End If

                    If _Calculation.ErrorDruckstabLR <> "" Then

                        gotoy += 5
                        f.Draw(My.Resources.frmResult_err + _Calculation.ErrorDruckstabLR, g, New Font("Arial", schriftgrad), Brushes.Red, _ClientBounds.X, _ClientBounds.Y + gotoy)

                    End If

                End If

                If _Calculation.VollstabOderRohrIndex = 0 Then
                    g.DrawImage(My.Resources.vollstab2, _ClientBounds.X + 110, _ClientBounds.Y + 72, 50, 150)
                End If
                If _Calculation.VollstabOderRohrIndex = 1 Then
                    g.DrawImage(My.Resources.rohr3, _ClientBounds.X + 110, _ClientBounds.Y + 72, 50, 150)
                End If

                ' The four disclaimer lines follow the error block in 5 mm steps, and a further 5
                ' mm gap comes after them. With no errors they land at Y+23, 28, 33 and 38, and
                ' gotoy ends at 43.
                gotoy += 5
                f.Draw(My.Resources.disclaimer_zeile1, g, New Font("Arial", schriftgrad, FontStyle.Bold), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)
                gotoy += 5
                f.Draw(My.Resources.disclaimer_zeile2, g, New Font("Arial", schriftgrad, FontStyle.Bold), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)
                gotoy += 5
                f.Draw(My.Resources.disclaimer_zeile3, g, New Font("Arial", schriftgrad, FontStyle.Bold), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)
                gotoy += 5
                f.Draw(My.Resources.disclaimer_zeile4, g, New Font("Arial", schriftgrad, FontStyle.Bold), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)
                gotoy += 5

                For l = 2 To 39
                    ' Only rows with text are drawn, each 5 mm below the previous one, so with no
                    ' errors the first result row is at Y+48. IsNullOrEmpty also skips Nothing,
                    ' which is what every row holds when neither branch ran, for example with Nd 0
                    ' and Nz 0.
                    If Not String.IsNullOrEmpty(strArray(l)) Then
                        gotoy += 5
                        f.Draw(strArray(l), g, New Font("Arial", schriftgrad), Brushes.Black, _ClientBounds.X, _ClientBounds.Y + gotoy)
                    End If
                Next

            End With

        Catch ex As Exception
            Dim MerkText As String = ""
            MerkText &= ex.Message & vbCrLf
            MerkText &= ex.StackTrace
            MessageBox.Show(MerkText)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the same rows as Draw_withUnderlineBug without drawing, then publishes them. Error
    ''' texts go to FehlerListe, the error state to FehlerFound, rows 2 to 100 to ErgebnissListe,
    ''' and the header texts to Title and Subtitle. It needs Calculation, but neither Init nor a
    ''' Graphics object; the font, FString and gotoy values set up here take no part in the output.
    ''' </summary>
    Sub GetResultsStrings()
        Try
            Dim bFehlerGefunden As Boolean = False
            Dim lstFehler As New List(Of String)
            Dim f As New FString
            Dim schriftgrad As Single = 10
            Dim gotoy As Integer
            Dim G_header As String
            Dim strArray(100) As String

            With _Calculation

                Dim MatQualitaet As String = My.Resources.frmResult_cdcMaterialAusfuehrung + " :  "
                If .MatAusfuehrung = enMaterialAusfuehrung.walzblank Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_walzblank
                If .MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_feuerverzinkt
                If .MatAusfuehrung = enMaterialAusfuehrung.poliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_poliert
                If .MatAusfuehrung = enMaterialAusfuehrung.elektropoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_ep
                If .MatAusfuehrung = enMaterialAusfuehrung.satinpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_sp
                If .MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatQualitaet &= My.Resources.frmResult_cdcMatAusfuehrung_handpoliert


                ' Nd branch. As in the Draw methods, the Nz branch below replaces every row when
                ' Nd is below 0.001 and Nz is positive.
                If .Nd > 0.0# Then

                    ' The single-space filler matters for ErgebnissListe as well. A space is not
                    ' equal to "", so every row reset here is later published, even if no text was
                    ' written to it.
                    For l = 1 To 100
                        strArray(l) = " "
                    Next

                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_ctDruckstab + " - " + ProductName()

                    Select Case .MaterialIndex
                        Case 0

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            ' The grade checks run in order, and later matches overwrite earlier
                            ' ones. DGew 80 ends as S 470, DGew 20 as S 520, DGew 12 as S 355, and
                            ' VollstabOderRohrIndex 1 always prints S 355.
                            If .VollstabOderRohrIndex = 0 And .DGew > 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 520   ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .DGew > 76.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 470   ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .DGew <= 12.0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")


                        Case 1

                            Dim sZulassung As String = String.Empty
                            Select Case .CalculationNorm.ToString
                                Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                                Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                                Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                                Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                                Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                                Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                                Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                                Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                                Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                                Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                                Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                                Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                            End Select
                            strArray(2) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : EC 3 " + sZulassung + "/>"

                            If .VollstabOderRohrIndex = 1 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " :  W1.4404 / 235" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 Then strArray(3) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl + ";  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M1, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")

                    End Select
                    strArray(3) &= "  ; " + MatQualitaet

                    strArray(4) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    strArray(5) = My.Resources.frmResult_pgrDruckkraft + " N</bot/S,d/> = " + Format(.Nd * .gamma_f, "##,##0.00") + " kN"
                    strArray(6) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"

                    If .VollstabOderRohrIndex = 1 Then

                        Dim aLRStahlrohr As Double = Nothing
                        Dim aKRStahlrohr As Double = Nothing
                        Dim hilfswertForKRLR As Double = Nothing

                        ' Same exact-match table as Draw_withUnderlineBug, starting at DGew 10. A
                        ' DGew of 6 or 8 matches no case here, so both lengths stay 0.
                        Select Case .DGew

                            Case 10.0

                                aLRStahlrohr = (.Sl - (2 * (84.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (54.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 12.0

                                aLRStahlrohr = (.Sl - (2 * (108.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (72.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 16.0

                                aLRStahlrohr = (.Sl - (2 * (123.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (81.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 20.0

                                aLRStahlrohr = (.Sl - (2 * (149.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (95.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 24.0

                                aLRStahlrohr = (.Sl - (2 * (177.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (42.3 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 27.0

                                aLRStahlrohr = (.Sl - (2 * (193.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (123.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 30.0

                                aLRStahlrohr = (.Sl - (2 * (203.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (129.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 36.0

                                aLRStahlrohr = (.Sl - (2 * (237.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (147.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 42.0

                                aLRStahlrohr = (.Sl - (2 * (273.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (163.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 48.0

                                aLRStahlrohr = (.Sl - (2 * (313.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (181.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 52.0

                                aLRStahlrohr = (.Sl - (2 * (336.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (198.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 56.0

                                aLRStahlrohr = (.Sl - (2 * (359.5 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (215.0 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 60.0

                                hilfswertForKRLR = 222
                                aLRStahlrohr = (.Sl - (2 * (162.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))

                            Case 76.0

                                hilfswertForKRLR = 302
                                aLRStahlrohr = (.Sl - (2 * (216.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 85.0

                                hilfswertForKRLR = 340
                                aLRStahlrohr = (.Sl - (2 * (241.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                            Case 95.0

                                hilfswertForKRLR = 420
                                aLRStahlrohr = (.Sl - (2 * (266.0 + hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))))
                                aKRStahlrohr = (hilfswertForKRLR + 10 + ((.D - .DGew) / 2.0) / Math.Tan(3.1415 / 180 * 15))


                        End Select
                        strArray(7) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcStahlrohr + "  1--1/>"
                        ' An LR of at most twice D is shown as 0.0. For example, D 48 with LR 90
                        ' gives 0.0.
                        If aLRStahlrohr <= (2 * .D) Then aLRStahlrohr = 0.0

                        strArray(8) = My.Resources.frmResult_calcStahlrohr + " : System - " + My.Resources.frmResult_fi + " Ds = " + Format(.D, "##,##0.00") + " mm ; " + "t = " + Format(.T, "##,##0.00") + " mm ; " + "LR = " + Format(aLRStahlrohr, "####,##0.0") + " mm ; " + "KR = " + Format(aKRStahlrohr, "####,##0.0") + " mm"

                    Else

                        strArray(7) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcVollstab + "  1--1/>"
                        strArray(8) = My.Resources.frmResult_calcVollstab + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.D, "##,##0.00") + " mm"

                    End If

                    strArray(9) = "(l/L) = " + Format(.beta, "##,##0.00") + " ; " + "l = </sym/b/> * L = " + Format(.Sk, "##,##0") + " mm"

                    If .D > 0.0# Then

                        strArray(10) = My.Resources.frmResult_pgrFlaeche + " A = " + Format(.AStab, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IStab, "##,##0") + " mm</top/4/>"

                        strArray(11) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Stab, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k, "##,##0.00")


                        ' Rows 12 to 16 are the same for MaterialIndex 0 and 1, and row 14 picks
                        ' curve a or c by VollstabOderRohrIndex alone.
                        Select Case .MaterialIndex

                            Case 0, 1

                                strArray(12) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a, "##,##0.00")
                                strArray(13) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                If .VollstabOderRohrIndex = 1 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " a ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                If .VollstabOderRohrIndex = 0 Then strArray(14) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa, "##,##0.00")
                                strArray(15) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/m/> = " + Format(.Npld / 1000.0#, "##,##0.00") + " kN"
                                strArray(16) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R * 100.0#, "##,##0.00") + " %"

                        End Select

                    End If


                    If .VollstabOderRohrIndex = 1 Then

                        strArray(17) = "</unl/" + My.Resources.frmResult_calcNachweis + " " + My.Resources.frmResult_calcGewinde + "/" + My.Resources.frmResult_calcSchaft + "  2--2/>"
                        strArray(18) = My.Resources.frmResult_calcGabel + " : System - " + My.Resources.frmResult_fi + " ds = " + Format(.DGew, "##,##0") + " mm ; L = " + Format(.Sk_Gew / .beta_Gew, "##,##0.00") + " mm"
                        strArray(19) = "(l/L) = " + Format(.beta_Gew, "##,##0.00") + " ; " + "l = </sym/b/> * L = " + Format(.Sk_Gew, "##,##0.00") + " mm"

                        If .DGew > 0.0# Then


                            strArray(20) = My.Resources.frmResult_pgrKernquerschnitt + " A = " + Format(.AGew, "##,##0.0") + " mm</top/2/> ; " + My.Resources.frmResult_pgrTraegheitsmoment + " I = " + Format(.IGew, "##,##0") + " mm</top/4/>"

                            strArray(21) = My.Resources.frmResult_pgrTraegheitsradius + " i = " + Format(.i_Gew, "##,##0.00") + " mm ;  " + "</sym/l/> = l / i = " + Format(.lambda_k_Gew, "##,##0.00")

                            Select Case .MaterialIndex

                                Case 0, 1

                                    strArray(22) = My.Resources.frmResult_pgrBezugsSchlankheitsgrad + " </sym/l/> </bot/1/> = </sym/p/>*</sym/Ö/>(E / f</bot/y,k/>) = " + Format(.lambda_a_Gew, "##,##0.00")
                                    strArray(23) = " </sym/l/> </bot/" + My.Resources.frmResult_quer + "/> = </sym/l/> / </sym/l/> </bot/1/> * </sym/Ö/> </sym/b/></bot/A/> = " + Format(.lambda_s_k_Gew, "##,##0.00") + " ; ( </sym/b/></bot/A/> = 1 )"
                                    strArray(24) = My.Resources.frmResult_pgrKnickspannungslinie + " c ;  " + "</sym/k/> = " + Format(.kappa_Gew, "##,##0.00")
                                    strArray(25) = My.Resources.frmResult_pgrGrenzwertGegBiegeknicken + " N</bot/b,R,d/> = </sym/k/> * A * f</bot/y,k/> / </sym/g/> </bot/m/> = " + Format(.Npld_Gew / 1000.0#, "##,##0.00") + " kN"
                                    strArray(26) = My.Resources.frmResult_calcAuslastung + " N / N</bot/b,R,d/> * 100 = " + Format(.Sicherheit_R_Gew * 100.0#, "##,##0.00") + " %"

                            End Select

                        End If

                        ' Rows 27 to 35 hold the block of maximum values. NRd_WZ and NRd_GZ are
                        ' divided by 1000, while Nz_res is published as stored.
                        strArray(27) = " "
                        strArray(28) = "</unl/" + My.Resources.frmResult_pgrDruckstab_MaxTragfaehigkeiten + "/>"
                        strArray(29) = My.Resources.frmResult_pgrNachweisSchweissnaht_Rohr + " " + My.Resources.frmResult_pgrMit + "  " + "</sym/s/></bot/w,R,d/> = " + Format(.sigma_wRd, "##,##0.00") + " N/mm</top/2/>: "
                        strArray(30) = "max N</bot/R,d/> = " + Format(.NRd_WZ / 1000.0#, "##,##0.00") + " kN"
                        strArray(31) = My.Resources.frmResult_pgrNachweisGewinde_RohrKonus + ": "
                        strArray(32) = "max N</bot/R,d/> = " + Format(.NRd_GZ / 1000.0#, "##,##0.00") + " kN"
                        strArray(33) = My.Resources.frmResult_pgrNachweisGabel_DETAN + ": "
                        strArray(34) = "max N</bot/R,d/> = " + Format(.Nz_res, "##,##0.00") + " kN"
                        strArray(35) = " "

                    End If


                End If

                ' Nz branch: it resets all rows to a single space, including any Nd text already
                ' built. Row 2 is kept as a space, so it is still published.
                If (.Nd < 0.001 And .Nz > 0.0#) Then 'prüfen auf zugstab
                    For l = 1 To 100
                        strArray(l) = " "
                    Next
                    strArray(1) = My.Resources.frmResult_calcBemessung + " " + My.Resources.frmResult_calcZugstab + " - " + ProductName()
                    strArray(2) = " "
                    Dim sZulassung As String = String.Empty
                    Select Case .CalculationNorm.ToString
                        Case "Germany" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Germany
                        Case "UK" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_England
                        Case "France" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_France
                        Case "Poland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Poland
                        Case "Czech" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Czech
                        Case "Spain" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Spain
                        Case "Italy" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Italy
                        Case "Netherlands" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Netherlands
                        Case "Sweden" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Sweden
                        Case "Denmark" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Denmark
                        Case "Finland" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_Finland
                        Case "UserInput" : sZulassung = My.Resources.frmResult_pgrZulassung_ETA_Quelle_UserInput
                    End Select

                    Select Case .MaterialIndex
                        Case 1
                            strArray(3) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA_Edelstahl + " " + sZulassung + "/>"

                            strArray(4) = My.Resources.frmResult_cdcMaterial + " : " + My.Resources.frmResult_Duplexstahl

                        Case 0
                            strArray(3) = "</unl/" + My.Resources.frmResult_pgrVorschrift + " : " + My.Resources.frmResult_pgrZulassung_ETA + " " + sZulassung + "/>"
                            ' The ordered checks mean M_erf 80 ends as S 470, M_erf 20 as S 520,
                            ' and M_erf 12 as S 355.
                            If .VollstabOderRohrIndex = 0 And .M_erf > 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 520" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf > 76 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 470" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 0 And .M_erf <= 12 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + "  ;  " + "</sym/g/> </bot/M0/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                            If .VollstabOderRohrIndex = 1 Then strArray(4) = My.Resources.frmResult_cdcMaterial + " :  S 355" + " ;  " + "</sym/g/> </bot/M1/> = " + Format(.gamma_M0, "##,##0.00") + ",  " + "</sym/g/> </bot/M2/> = " + Format(.gamma_M2, "##,##0.00")
                    End Select
                    strArray(4) &= "  ; " + MatQualitaet

                    strArray(5) = "f</bot/y,k/> = " + Format(.fyk, "##,##0") + " N/mm</top/2/> ; " + "f</bot/u,k/> = " + Format(.fuk, "##,##0") + " N/mm</top/2/>; E-Modul = " + Format(.EMod, "##,##0") + " N/mm</top/2/>"
                    strArray(6) = My.Resources.frmResult_calcZugkraft + " : N</bot/S,d/> = " + Format(.Nz, "##,##0.00") + " kN ; " + "</sym/g/> </bot/f/> = " + Format(.gamma_f, "##,##0.00") + " ; N</bot/z,d/> = " + Format(.Nz * .gamma_f, "##,##0.00") + " kN"
                    strArray(7) = My.Resources.frmResult_cdcSysLaenge + " L = " + Format(.Sl, "##,##0") + " mm"
                    strArray(8) = " "
                    strArray(9) = "</bold/" + My.Resources.frmResult_calcGabel + " : M" + Format(.M_erf, "##,##0") + " ; " + "System - " + My.Resources.frmResult_fi + " ds = " + Format(.M_erf, "##,##0") + " mm/>"
                    strArray(10) = My.Resources.frmResult_pgrTraglast + " : Z = " + Format(.Nz_res, "##,##0.00") + " kN"
                    strArray(11) = My.Resources.frmResult_calcAuslastung + " " + Format(.Nz * .gamma_f / .Nz_res * 100.0#, "##,##0.00") + " %"

                End If

                'fehler
                Dim strfehler As String = ""
                gotoy = 0
                ' Flag collection as in the Draw methods, with one translated line per set flag
                ' among 1 to 7, in index order.
                For l = 1 To 7
                    If .Error(l) = True Then
                        G_header = "err" + l.ToString
                        Select Case G_header
                            Case "err1"
                                G_header = My.Resources.frmResult_err1
                            Case "err2"
                                G_header = My.Resources.frmResult_err2
                            Case "err3"
                                G_header = My.Resources.frmResult_err3
                            Case "err4"
                                G_header = My.Resources.frmResult_err4
                            Case "err5"
                                G_header = My.Resources.frmResult_err5
                            Case "err6"
                                G_header = My.Resources.frmResult_err6
                            Case "err7"
                                G_header = My.Resources.frmResult_err7
                            Case Else
                                G_header = "<<Translation not found>>"
                        End Select
                        lstFehler.Add(G_header)
                        bFehlerGefunden = True
                    End If

                Next
                ' Either error text counts as an error, even when no flag is set. This matches the
                ' rule the Draw methods use to start their red block.
                If _Calculation.ErrorSysLaenge <> "" Or _Calculation.ErrorDruckstabLR <> "" Then

                    bFehlerGefunden = True

                End If
                ' FehlerListe is rebuilt in the same order the Draw methods print their red lines:
                ' flag texts, then ErrorSysLaenge, then ErrorDruckstabLR, each error text behind
                ' the frmResult_err prefix.
                FehlerListe.Clear()
                For Each sFehler As String In lstFehler
                    FehlerListe.Add(sFehler)
                Next
                If _Calculation.ErrorSysLaenge <> "" Then
                    FehlerListe.Add(My.Resources.frmResult_err + _Calculation.ErrorSysLaenge)
                End If

                If _Calculation.ErrorDruckstabLR <> "" Then
                    FehlerListe.Add(My.Resources.frmResult_err + _Calculation.ErrorDruckstabLR)
                End If
                FehlerFound = bFehlerGefunden

                ErgebnissListe.Clear()
                ' The array has indices 0 to 100, so GetLength(0) - 1 is 100 and rows 2 to 100 are
                ' checked. VB string comparison treats Nothing as equal to "", so untouched rows
                ' are skipped, but rows holding the single space are not. After either branch all
                ' 99 rows are added; when neither branch ran, none are.
                For l = 2 To strArray.GetLength(0) - 1
                    If strArray(l) <> "" Then
                        ErgebnissListe.Add(strArray(l))
                    End If
                Next

                'zeile 1
                Dim text1 As String = ProductName() + " - " + My.Resources.frmResult_Application_ProductName.ToString.Replace("DETAN", "").Trim.ToUpper
                'zeile 2
                Dim text2 As String = My.Resources.frmResult_calcBemessung + " "
                ' Same header rule as the Draw methods: Nd > 0 selects the Druckstab subtitle, and
                ' any other Nd selects the Zugstab one. Both texts are built exactly as they are
                ' drawn there.
                If _Calculation.Nd > 0.0# Then
                    text2 += My.Resources.frmResult_ctDruckstab
                Else
                    text2 += My.Resources.frmResult_calcZugstab
                End If
                _Title = text1
                _Subtitle = text2

            End With

        Catch ex As Exception
            ' An exception while the rows are being built leaves FehlerListe, ErgebnissListe,
            ' FehlerFound, Title and Subtitle holding the previous call's values, since they are
            ' only updated once the rows are complete. The message and stack trace are shown, and
            ' the exception is not rethrown.
            Dim MerkText As String = ""
            MerkText &= ex.Message & vbCrLf
            MerkText &= ex.StackTrace
            MessageBox.Show(MerkText)

        End Try
    End Sub

End Class
