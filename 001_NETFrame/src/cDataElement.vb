' Stores one calculation position (loads, material values, tube and fork selections, partial
' safety factors and a nested cDetanConfig) and converts it to and from XML text. GetXML writes a
' root element named by Data_TAG with one child element per value, each carrying a value
' attribute, and LoadXML looks up the same element names, so the two must change together. A
' second pair, GetXML_MovexConfig and LoadXML_MovexConfig, writes and reads the item lists. Both
' pick either MovexConfig or DetanConfig.MovexConfig by PositionType, so PositionType must be set
' before either is called. The CalculationNorm setter derives gamma_M0 to gamma_M2 from Mat and
' the user-input factors, which makes the order of assignments matter in Clone and CloneTo.
Imports DETAN2.Datenverwaltung
Imports SellaVia

''' <summary>
''' Each instance is one position; Clone and CloneTo copy its values into a separate cDetanConfig,
''' but the copy shares the inner item lists of the MovexConfig data with the source.
''' </summary>
Public Class cDataElement
    Implements IDisposable

#Region "Variablen"

    ''' <summary>
    ''' Default name only for a newly created instance; LoadXML uses "Pos" instead when the Position
    ''' element is absent.
    ''' </summary>
    Private _Position As String = "neue Position"
    Private _Anzahl As Integer = 1
    ''' <summary>
    ''' Only the KdnPraegung setter limits this to nine characters; LoadXML and the constructor
    ''' assign the field directly, so a longer stored value is kept exactly as read.
    ''' </summary>
    Private _KdnPraegung As String = ""
    ''' <summary>
    ''' These values are stored, copied and serialised as they are; nothing in this class calculates
    ''' with them.
    ''' </summary>
    Private _Nz As Double
    Private _Nd As Double
    Private _Sl As Double
    Private _gamma_f As Double
    Private _gamma_m As Double
    Private _fyk As Double
    Private _fuk As Double
    Private _EMod As Double
    Private _Gabel As Integer
    Private _Stab As Integer
    Private _Rohr As Integer
    ''' <summary>
    ''' Selects the factor table in the CalculationNorm setter: 0 and 1 each have a table, and any
    ''' other value leaves gamma_M0 to gamma_M2 unchanged.
    ''' </summary>
    Private _Mat As Integer
    Private _D_extra As Double
    Private _t_extra As Double
    Private _MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
    Private _RohrModus As enRohrModus = enRohrModus.standard
    ''' <summary>
    ''' Initialised directly rather than through the property, so a new instance reports Germany
    ''' while gamma_M0 to gamma_M2 still hold 0 until CalculationNorm is assigned or LoadXML runs.
    ''' </summary>
    Private _CalculationNorm As enCalculationNorm = enCalculationNorm.Germany
    ''' <summary>
    ''' Derived partial factors, written only by the CalculationNorm setter and by LoadXML and
    ''' exposed read-only.
    ''' </summary>
    Private _gamma_M0 As Double
    Private _gamma_M1 As Double
    Private _gamma_M2 As Double

    ''' <summary>
    ''' Read only when CalculationNorm is UserInput, and only at the moment the setter runs;
    ''' changing them later has no effect on gamma_M0 to gamma_M2 until CalculationNorm is assigned
    ''' again.
    ''' </summary>
    Private _gamma_M0_UserInput As Double = 1.0
    Private _gamma_M1_UserInput As Double = 1.0
    Private _gamma_M2_UserInput As Double = 1.25

    Private _Bemerkung As String = ""

    ''' <summary>
    ''' Each inner list is one item made of key/value pairs. This list is used when PositionType is
    ''' anything but Konfiguration; for Konfiguration the list inside DetanConfig is used instead.
    ''' </summary>
    Public MovexConfig As New List(Of List(Of DictionaryEntry))
    ''' <summary>
    ''' Replacing DetanConfig through its setter swaps the whole object, whereas Clone and CloneTo
    ''' copy values into the target's existing DetanConfig.
    ''' </summary>
    Private _DetanConfig As New cDetanConfig
    Private _PositionType As enPositionType = enPositionType.Bemessung

    ''' <summary>
    ''' Shared and computed once from the assembly name, so an assembly named X gives the root tag
    ''' X_CALCULATION; LoadXML does not check this tag when reading.
    ''' </summary>
    Public Shared ReadOnly Property Data_TAG As String = My.Application.Info.AssemblyName & "_CALCULATION"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Apart from classifying the position, this value decides which item list the MovexConfig
    ''' methods and both clone methods read and write.
    ''' </summary>
    Public Property PositionType As enPositionType
        Get
            Return _PositionType
        End Get
        Set(value As enPositionType)
            _PositionType = value
        End Set
    End Property


    Public Property DetanConfig As cDetanConfig
        Get
            Return _DetanConfig
        End Get
        Set(value As cDetanConfig)
            _DetanConfig = value
        End Set
    End Property

    Public Property Position As String
        Get
            Return _Position
        End Get
        Set(value As String)
            _Position = value
        End Set
    End Property

    Public Property Anzahl As Integer
        Get
            Return _Anzahl
        End Get
        Set(value As Integer)
            _Anzahl = value
        End Set
    End Property

    Public Property KdnPraegung As String
        Get
            Return _KdnPraegung
        End Get
        Set(value As String)
            ' Keeps at most the first nine characters, so the 11-character value "ABCDEFGHIJK" is
            ' stored as "ABCDEFGHI". The value must not be Nothing, because .Length is read before
            ' anything else; an empty string is stored as it is.
            If value.Length > 9 Then
                _KdnPraegung = value.Substring(0, 9)
            Else
                _KdnPraegung = value
            End If

        End Set
    End Property

    Public Property Nz As Double
        Get
            Return _Nz
        End Get
        Set(value As Double)
            _Nz = value
        End Set
    End Property

    Public Property Nd As Double
        Get
            Return _Nd
        End Get
        Set(value As Double)
            _Nd = value
        End Set
    End Property

    Public Property Sl As Double
        Get
            Return _Sl
        End Get
        Set(value As Double)
            _Sl = value
        End Set
    End Property

    Public Property gamma_f As Double
        Get
            Return _gamma_f
        End Get
        Set(value As Double)
            _gamma_f = value
        End Set
    End Property

    Public Property gamma_m As Double
        Get
            Return _gamma_m
        End Get
        Set(value As Double)
            _gamma_m = value
        End Set
    End Property

    Public Property fyk As Double
        Get
            Return _fyk
        End Get
        Set(value As Double)
            _fyk = value
        End Set
    End Property

    Public Property fuk As Double
        Get
            Return _fuk
        End Get
        Set(value As Double)
            _fuk = value
        End Set
    End Property

    Public Property EMod As Double
        Get
            Return _EMod
        End Get
        Set(value As Double)
            _EMod = value
        End Set
    End Property

    Public Property Gabel As Integer
        Get
            Return _Gabel
        End Get
        Set(value As Integer)
            _Gabel = value
        End Set
    End Property

    Public Property Stab As Integer
        Get
            Return _Stab
        End Get
        Set(value As Integer)
            _Stab = value
        End Set
    End Property

    Public Property Rohr As Integer
        Get
            Return _Rohr
        End Get
        Set(value As Integer)
            _Rohr = value
        End Set
    End Property

    Public Property Mat As Integer
        Get
            Return _Mat
        End Get
        Set(value As Integer)
            _Mat = value
        End Set
    End Property

    Public Property D_extra As Double
        Get
            Return _D_extra
        End Get
        Set(value As Double)
            _D_extra = value
        End Set
    End Property

    Public Property t_extra As Double
        Get
            Return _t_extra
        End Get
        Set(value As Double)
            _t_extra = value
        End Set
    End Property

    Public Property MatAusfuehrung As enMaterialAusfuehrung
        Get
            Return _MatAusfuehrung
        End Get
        Set(value As enMaterialAusfuehrung)
            _MatAusfuehrung = value
        End Set
    End Property

    Public Property RohrModus As enRohrModus
        Get
            Return _RohrModus
        End Get
        Set(value As enRohrModus)
            _RohrModus = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the norm and also recomputes gamma_M0, gamma_M1 and gamma_M2 from the
    ''' current Mat. Mat, and for UserInput the three user-input factors, therefore have to be set
    ''' before this property.
    ''' </summary>
    Public Property CalculationNorm As enCalculationNorm
        Get
            Return _CalculationNorm
        End Get
        Set(value As enCalculationNorm)
            _CalculationNorm = value

            ' Mat 0 uses one table per country. Mat 1 distinguishes only Denmark, UserInput and a
            ' shared fallback. Any other Mat matches no case and keeps the factors that were
            ' already there.
            Select Case Mat
                Case 0
                    ' Example: Mat = 0 with Italy gives 1.05, 1.05 and 1.25, while Mat = 0 with UK
                    ' gives 1.0, 1.0 and 1.1.
                    Select Case _CalculationNorm
                        Case enCalculationNorm.Germany
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.1
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.Czechia
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.Italy
                            _gamma_M0 = 1.05
                            _gamma_M1 = 1.05
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.Spain
                            _gamma_M0 = 1.05
                            _gamma_M1 = 1.05
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.France
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.UK
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.1
                        Case enCalculationNorm.Poland
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.1
                        Case enCalculationNorm.Sweden
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.1
                        Case enCalculationNorm.Finland
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.25
                        Case enCalculationNorm.Denmark
                            _gamma_M0 = 1.1
                            _gamma_M1 = 1.2
                            _gamma_M2 = 1.35
                        Case enCalculationNorm.Netherlands
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.0
                            _gamma_M2 = 1.25
                        ' Copies the user-input values as they are at this moment; the factors are
                        ' not tied to them afterwards.
                        Case enCalculationNorm.UserInput
                            _gamma_M0 = _gamma_M0_UserInput
                            _gamma_M1 = _gamma_M1_UserInput
                            _gamma_M2 = _gamma_M2_UserInput
                        ' A norm without its own case gets the Germany values 1.0, 1.1 and 1.25.
                        Case Else
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.1
                            _gamma_M2 = 1.25
                    End Select
                Case 1
                    Select Case _CalculationNorm
                        Case enCalculationNorm.Denmark
                            _gamma_M0 = 1.1
                            _gamma_M1 = 1.2
                            _gamma_M2 = 1.35
                        Case enCalculationNorm.UserInput
                            _gamma_M0 = _gamma_M0_UserInput
                            _gamma_M1 = _gamma_M1_UserInput
                            _gamma_M2 = _gamma_M2_UserInput
                        ' For Mat = 1, every norm except Denmark and UserInput, Germany included,
                        ' gives 1.1, 1.1 and 1.25.
                        Case Else
                            _gamma_M0 = 1.1
                            _gamma_M1 = 1.1
                            _gamma_M2 = 1.25
                    End Select
            End Select

        End Set
    End Property

    ''' <summary>
    ''' There is no setter: the value comes from CalculationNorm or is restored by LoadXML.
    ''' </summary>
    Public ReadOnly Property gamma_M0 As Double
        Get
            Return _gamma_M0
        End Get
    End Property

    Public ReadOnly Property gamma_M1 As Double
        Get
            Return _gamma_M1
        End Get
    End Property

    Public ReadOnly Property gamma_M2 As Double
        Get
            Return _gamma_M2
        End Get
    End Property

    Public Property gamma_M0_UserInput As Double
        Get
            Return _gamma_M0_UserInput
        End Get
        Set(value As Double)
            _gamma_M0_UserInput = value
        End Set
    End Property

    Public Property gamma_M1_UserInput As Double
        Get
            Return _gamma_M1_UserInput
        End Get
        Set(value As Double)
            _gamma_M1_UserInput = value
        End Set
    End Property

    Public Property gamma_M2_UserInput As Double
        Get
            Return _gamma_M2_UserInput
        End Get
        Set(value As Double)
            _gamma_M2_UserInput = value
        End Set
    End Property

    Public Property Bemerkung As String
        Get
            Return _Bemerkung
        End Get
        Set(value As String)
            _Bemerkung = value
        End Set
    End Property


#End Region

#Region "Methoden"

    ''' <summary>
    ''' Returns the attribute's string when the element exists, and returns DefaultValue unchanged
    ''' when SelectSingleNode found no element. Callers therefore receive either a String or the
    ''' default's own type, and rely on implicit conversion to the target type. The default covers
    ''' only a missing element: a present element without the attribute gives Nothing from
    ''' Attributes, and reading .Value then raises into LoadXML's Catch.
    ''' </summary>
    Private Function GetAttributes(ByRef Node As System.Xml.XmlNode, Attribute As String, DefaultValue As Object) As Object
        If Node Is Nothing Then
            Return DefaultValue
        Else
            Return Node.Attributes(Attribute).Value
        End If
    End Function

    ''' <summary>
    ''' Reads every value that GetXML writes, mostly straight into the backing fields, so setters
    ''' such as KdnPraegung and CalculationNorm do not run. All reads run top to bottom inside one
    ''' Try. The first failure shows its message and stops the load, so fields read before it hold
    ''' new values and the rest keep their old ones. Nothing happens when XmlNode is Nothing.
    ''' </summary>
    Public Sub LoadXML(ByRef XmlNode As System.Xml.XmlNode)

        Dim strTmp As String
        ' Local variable that temporarily holds the surface finish of each section so handpoliert
        ' can be mapped before the value is stored.
        Dim MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank

        Try

            If XmlNode Is Nothing = False Then

                ' String fields take the attribute text as it is. When an element is missing,
                ' Position becomes "Pos" and KdnPraegung and Bemerkung become empty.
                _Position = GetAttributes(XmlNode.SelectSingleNode("Position"), "value", "Pos")
                ' Enum.Parse gets either the stored member name or the default member. The match
                ' is exact and case-sensitive, so an unknown name raises and ends the load.
                _PositionType = System.Enum.Parse(GetType(enPositionType), GetAttributes(XmlNode.SelectSingleNode("PositionType"), "value", enPositionType.Bemessung))
                ' The attribute text is converted to Integer implicitly; a missing element yields
                ' "1".
                _Anzahl = GetAttributes(XmlNode.SelectSingleNode("Anzahl"), "value", "1")
                _KdnPraegung = GetAttributes(XmlNode.SelectSingleNode("KdnPraegung"), "value", "")
                _Bemerkung = GetAttributes(XmlNode.SelectSingleNode("Bemerkung"), "value", "")

                ' Commas are turned into points before the invariant-culture parse, so "2,5" and
                ' "2.5" both read as 2.5. The "-" default is not a number, so a missing Nz element
                ' ends the load at this point.
                _Nz = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("Nz"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _Nd = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("Nd"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _Sl = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("Sl"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_f = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_f"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_m = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_m"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _fyk = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("fyk"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _fuk = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("fuk"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _EMod = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("EMod"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                ' Integer fields are converted implicitly from the attribute text; the "-" default
                ' cannot be converted, so these elements have to be present.
                _Gabel = GetAttributes(XmlNode.SelectSingleNode("Gabel"), "value", "-")
                _Stab = GetAttributes(XmlNode.SelectSingleNode("Stab"), "value", "-")
                _RohrModus = System.Enum.Parse(GetType(enRohrModus), GetAttributes(XmlNode.SelectSingleNode("RohrModus"), "value", enRohrModus.standard))
                _Rohr = GetAttributes(XmlNode.SelectSingleNode("Rohr"), "value", "-")
                _Mat = GetAttributes(XmlNode.SelectSingleNode("Mat"), "value", "-")
                _D_extra = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("D_extra"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _t_extra = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("t_extra"), "value", "-").ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

                ' A stored handpoliert finish is read but kept as poliert; each DetanConfig
                ' section below repeats this mapping.
                MatAusfuehrung = System.Enum.Parse(GetType(enMaterialAusfuehrung), GetAttributes(XmlNode.SelectSingleNode("MatAusfuehrung"), "value", enMaterialAusfuehrung.walzblank))
                If MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatAusfuehrung = enMaterialAusfuehrung.poliert

                _MatAusfuehrung = MatAusfuehrung

                ' Maps four alternative spellings onto the enum names before the exact Enum.Parse:
                ' England becomes UK, Czech becomes Czechia, Finnland becomes Finland and Danmark
                ' becomes Denmark. Any other text is parsed unchanged.
                strTmp = GetAttributes(XmlNode.SelectSingleNode("CalculationNorm"), "value", "Germany").ToString
                Select Case strTmp
                    Case "England"
                        strTmp = "UK"
                    Case "Czech"
                        strTmp = "Czechia"
                    Case "Finnland"
                        strTmp = "Finland"
                    Case "Danmark"
                        strTmp = "Denmark"
                End Select
                ' Assigned to the field rather than the property, so the stored gamma_M0 to
                ' gamma_M2 read next are kept instead of being recomputed from the table.
                _CalculationNorm = System.Enum.Parse(GetType(enCalculationNorm), strTmp)
                ' A missing element gives the Double default, whose ToString follows the current
                ' culture, for example "1,1" under a German culture. The comma replacement turns
                ' that into "1.1" for the invariant parse.
                _gamma_M0 = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M0"), "value", 1.0).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_M1 = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M1"), "value", 1.1).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_M2 = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M2"), "value", 1.25).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)

                _gamma_M0_UserInput = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M0_UserInput"), "value", 1.0).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_M1_UserInput = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M1_UserInput"), "value", 1.0).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                _gamma_M2_UserInput = Double.Parse(GetAttributes(XmlNode.SelectSingleNode("gamma_M2_UserInput"), "value", 1.25).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)


                ' The DetanConfig element must exist; otherwise SelectSingleNode returns Nothing,
                ' the next call raises, and the load ends.
                Dim movexNode = XmlNode.SelectSingleNode("DetanConfig")
                With DetanConfig
                    .ConfigType = System.Enum.Parse(GetType(enDetanConfigType), GetAttributes(movexNode.SelectSingleNode("ConfigType"), "value", enDetanConfigType.MuffenStab))
                End With


                ' Each section selects again from XmlNode because the local node variable is moved
                ' down into child array elements and must be reset before the next section is
                ' read.
                Dim einzelstabNode = XmlNode.SelectSingleNode("DetanConfig")
                einzelstabNode = einzelstabNode.SelectSingleNode("MuffenStab")
                With DetanConfig.Einzelstabsystem
                    .Material = System.Enum.Parse(GetType(enMaterial), GetAttributes(einzelstabNode.SelectSingleNode("Material"), "value", enMaterial.Stahl))
                    MatAusfuehrung = System.Enum.Parse(GetType(enMaterialAusfuehrung), GetAttributes(einzelstabNode.SelectSingleNode("MatAusfuehrung"), "value", enMaterialAusfuehrung.walzblank))
                    If MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatAusfuehrung = enMaterialAusfuehrung.poliert
                    .MatAusfuehrung = MatAusfuehrung
                    ' Diameter stored as a whole number; 10 when the element is missing.
                    .StabDurchmesser = GetAttributes(einzelstabNode.SelectSingleNode("StabDurchmesser"), "value", 10)
                    ' For steel, the diameters 6, 8 and 64 are replaced by 10 on load, and other
                    ' materials keep them. Example: Stahl with 8 becomes 10, while a non-steel
                    ' section with 8 stays at 8.
                    If .StabDurchmesser = 6 Or .StabDurchmesser = 8 Or .StabDurchmesser = 64 Then
                        If .Material = enMaterial.Stahl Then .StabDurchmesser = 10
                    End If
                    .SysLaenge = Single.Parse(GetAttributes(einzelstabNode.SelectSingleNode("SysLaenge"), "value", 1000).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    ' Only GabelKonfig has its own Try, so an unparseable value falls back to
                    ' Beide instead of ending the whole load.
                    Try
                        .GabelKonfig = System.Enum.Parse(GetType(enGabelConfig), GetAttributes(einzelstabNode.SelectSingleNode("GabelKonfig"), "value", enGabelConfig.Beide))
                    Catch ex As Exception
                        .GabelKonfig = enGabelConfig.Beide
                    End Try
                    ' The Links and Rechts element names map to the _1 and _2 properties, the same
                    ' pairing that GetXML writes.
                    .Gewindetyp_1 = System.Enum.Parse(GetType(enGewindetyp), GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeTyp_Links"), "value", enGewindetyp.linksgewinde))
                    .Gewindetyp_2 = System.Enum.Parse(GetType(enGewindetyp), GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeTyp_Rechts"), "value", enGewindetyp.rechtsgewinde))
                    .GewindelaengeModus_1 = System.Enum.Parse(GetType(enGewindelaengeModus), GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeModus_Links"), "value", enGewindelaengeModus.standard))
                    .GewindelaengeModus_2 = System.Enum.Parse(GetType(enGewindelaengeModus), GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeModus_Rechts"), "value", enGewindelaengeModus.standard))
                    ' Lengths, flags and counts are converted implicitly from text such as "True"
                    ' or "120". The defaults 100, False and 0 apply only to missing elements.
                    .Gewindelaenge_1 = GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeLaenge_Links"), "value", 100)
                    .Gewindelaenge_2 = GetAttributes(einzelstabNode.SelectSingleNode("StabGewindeLaenge_Rechts"), "value", 100)
                    .MitKreisscheibe = GetAttributes(einzelstabNode.SelectSingleNode("bKreisscheibe"), "value", False)
                    .MitKreuzmuffe = GetAttributes(einzelstabNode.SelectSingleNode("bKreuzmuffe"), "value", False)
                    .MuffenAnzahl = GetAttributes(einzelstabNode.SelectSingleNode("MuffenAnzahl"), "value", 0)

                    If cDataList.CurrFileVersion.IsFileVersionOlderThan(New cFileVersion("4.2.0.0")) Then

                        einzelstabNode = einzelstabNode.SelectSingleNode("arrMuffenSegel")
                        ' Three flags with indices 0 to 2, indexed by the arrMuffentyp loop below.
                        ' That loop stays in range while arrMuffentyp has three slots, the count
                        ' that Clone also copies.
                        Dim arrVorhandeneMoeffenSegel(2) As Boolean
                        For i As Integer = 0 To arrVorhandeneMoeffenSegel.GetLength(0) - 1
                            arrVorhandeneMoeffenSegel(i) = GetAttributes(einzelstabNode.SelectSingleNode("arrMuffenSegel_" & i), "value", False)
                        Next
                        For i As Integer = 0 To .arrMuffentyp.GetLength(0) - 1
                            ' True becomes StandardmuffeMitSegel; False or a missing entry becomes
                            ' Standardmuffe.
                            If arrVorhandeneMoeffenSegel(i) Then
                                .arrMuffentyp(i) = enMuffentyp.StandardmuffeMitSegel
                            Else
                                .arrMuffentyp(i) = enMuffentyp.Standardmuffe
                            End If
                        Next

                    Else

                        einzelstabNode = einzelstabNode.SelectSingleNode("arrMuffentypen")
                        For i As Integer = 0 To .arrMuffentyp.GetLength(0) - 1
                            .arrMuffentyp(i) = System.Enum.Parse(GetType(enMuffentyp), GetAttributes(einzelstabNode.SelectSingleNode("arrMuffentyp_" & i), "value", enMuffentyp.Standardmuffe))
                        Next
                    End If




                    ' Returns to MuffenStab, because einzelstabNode now points at arrMuffenSegel
                    ' or arrMuffentypen.
                    einzelstabNode = XmlNode.SelectSingleNode("DetanConfig")
                    einzelstabNode = einzelstabNode.SelectSingleNode("MuffenStab")
                    .TeilLaengenVerteilung = System.Enum.Parse(GetType(enVerteilungsTyp), GetAttributes(einzelstabNode.SelectSingleNode("TeilLaengenVerteilung"), "value", enVerteilungsTyp.Gleichmaessig))
                    .TeillaengenAnzahl = GetAttributes(einzelstabNode.SelectSingleNode("TeilLaengenAnzahl"), "value", 0)

                    ' The number of entries read comes from the target array, not from the file,
                    ' so surplus stored entries are ignored and missing ones become 0.
                    einzelstabNode = einzelstabNode.SelectSingleNode("arrTeillaengen")
                    For i As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                        .arrTeillaengen(i) = Single.Parse(GetAttributes(einzelstabNode.SelectSingleNode("arrTeillaengen_" & i), "value", 0).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Next

                    einzelstabNode = XmlNode.SelectSingleNode("DetanConfig")
                    einzelstabNode = einzelstabNode.SelectSingleNode("MuffenStab")
                    einzelstabNode = einzelstabNode.SelectSingleNode("arrTeillaengenSperre")
                    ' Each lock flag defaults to False when its indexed element is absent.
                    For i As Integer = 0 To .arrTeillaengenSperre.GetLength(0) - 1
                        .arrTeillaengenSperre(i) = GetAttributes(einzelstabNode.SelectSingleNode("arrTeillaengenSperre_" & i), "value", False)
                    Next
                End With

                ' The variable kreuzverbandNode is reused below for the Kreisscheibe and
                ' Gabelstueck sections.
                Dim kreuzverbandNode = XmlNode.SelectSingleNode("DetanConfig")
                kreuzverbandNode = kreuzverbandNode.SelectSingleNode("Kreuzverband")
                With DetanConfig.Kreuzverband
                    .Material = System.Enum.Parse(GetType(enMaterial), GetAttributes(kreuzverbandNode.SelectSingleNode("Material"), "value", enMaterial.Stahl))
                    MatAusfuehrung = System.Enum.Parse(GetType(enMaterialAusfuehrung), GetAttributes(kreuzverbandNode.SelectSingleNode("MatAusfuehrung"), "value", enMaterialAusfuehrung.walzblank))
                    If MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatAusfuehrung = enMaterialAusfuehrung.poliert
                    .MatAusfuehrung = MatAusfuehrung
                    .StabDurchmesser = GetAttributes(kreuzverbandNode.SelectSingleNode("StabDurchmesser"), "value", 10)
                    ' Single values follow the same comma-to-point rule as the Double fields, with
                    ' 1000 as the default height and width.
                    .Hoehe = Single.Parse(GetAttributes(kreuzverbandNode.SelectSingleNode("Hoehe"), "value", 1000).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    .Breite = Single.Parse(GetAttributes(kreuzverbandNode.SelectSingleNode("Breite"), "value", 1000).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    .KreuzVerbindung = System.Enum.Parse(GetType(enKreuzVerbindung), GetAttributes(kreuzverbandNode.SelectSingleNode("KreuzVerbindung"), "value", enKreuzVerbindung.Keine))
                    .MuffenAnzahl = GetAttributes(kreuzverbandNode.SelectSingleNode("MuffenAnzahl"), "value", 0)
                    .Muffentyp = System.Enum.Parse(GetType(enMuffentyp), GetAttributes(kreuzverbandNode.SelectSingleNode("Muffentyp"), "value", enMuffentyp.Standardmuffe))
                End With


                kreuzverbandNode = XmlNode.SelectSingleNode("DetanConfig")
                kreuzverbandNode = kreuzverbandNode.SelectSingleNode("Kreisscheibe")
                With DetanConfig.Kreisscheibe
                    .Material = System.Enum.Parse(GetType(enMaterial), GetAttributes(kreuzverbandNode.SelectSingleNode("Material"), "value", enMaterial.Stahl))
                    MatAusfuehrung = System.Enum.Parse(GetType(enMaterialAusfuehrung), GetAttributes(kreuzverbandNode.SelectSingleNode("MatAusfuehrung"), "value", enMaterialAusfuehrung.walzblank))
                    If MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatAusfuehrung = enMaterialAusfuehrung.poliert
                    .MatAusfuehrung = MatAusfuehrung
                    .StabDurchmesser = GetAttributes(kreuzverbandNode.SelectSingleNode("StabDurchmesser"), "value", 10)
                    ' Defaults to two holes when the element is absent.
                    .LoecherAnzahl = GetAttributes(kreuzverbandNode.SelectSingleNode("LoecherAnzahl"), "value", 2)
                    .WinkelVerteilung = System.Enum.Parse(GetType(enVerteilungsTyp), GetAttributes(kreuzverbandNode.SelectSingleNode("WinkelVerteilung"), "value", enVerteilungsTyp.Gleichmaessig))

                    ' Missing angles default to 180, and the loop length again comes from the
                    ' target array.
                    kreuzverbandNode = kreuzverbandNode.SelectSingleNode("arrWinkel")
                    For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                        .arrWinkel(i) = Single.Parse(GetAttributes(kreuzverbandNode.SelectSingleNode("arrWinkel_" & i), "value", 180).ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
                    Next

                    kreuzverbandNode = XmlNode.SelectSingleNode("DetanConfig")
                    kreuzverbandNode = kreuzverbandNode.SelectSingleNode("Kreisscheibe")
                    kreuzverbandNode = kreuzverbandNode.SelectSingleNode("arrWinkelSperre")
                    For i As Integer = 0 To .arrWinkelSperre.GetLength(0) - 1
                        .arrWinkelSperre(i) = GetAttributes(kreuzverbandNode.SelectSingleNode("arrWinkelSperre_" & i), "value", False)
                    Next
                End With

                ' The accessory section is read from the element named Gabelstueck, the name
                ' GetXML writes for Zubehor.
                kreuzverbandNode = XmlNode.SelectSingleNode("DetanConfig")
                kreuzverbandNode = kreuzverbandNode.SelectSingleNode("Gabelstueck")
                With DetanConfig.Zubehor
                    .Material = System.Enum.Parse(GetType(enMaterial), GetAttributes(kreuzverbandNode.SelectSingleNode("Material"), "value", enMaterial.Stahl))
                    MatAusfuehrung = System.Enum.Parse(GetType(enMaterialAusfuehrung), GetAttributes(kreuzverbandNode.SelectSingleNode("MatAusfuehrung"), "value", enMaterialAusfuehrung.walzblank))
                    If MatAusfuehrung = enMaterialAusfuehrung.handpoliert Then MatAusfuehrung = enMaterialAusfuehrung.poliert
                    .MatAusfuehrung = MatAusfuehrung
                    .StabDurchmesser = GetAttributes(kreuzverbandNode.SelectSingleNode("StabDurchmesser"), "value", 10)
                    .ZubehorGruppe = System.Enum.Parse(GetType(enZubehorGruppe), GetAttributes(kreuzverbandNode.SelectSingleNode("ZubehorGruppe"), "value", enZubehorGruppe.AnschlussSet))
                    .ZubehorOption = System.Enum.Parse(GetType(enZubehorOption), GetAttributes(kreuzverbandNode.SelectSingleNode("ZubehorOption"), "value", enZubehorOption.Linksgewinde))
                    .Zubehorteil = System.Enum.Parse(GetType(enZubehorteil), GetAttributes(kreuzverbandNode.SelectSingleNode("Zubehorteil"), "value", enZubehorteil.AnschlussSet_Linksgewinde))
                End With


            End If

        Catch ex As Exception

            ' The exception stops here after the message; the caller carries on with whatever
            ' fields were read before the failure.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Builds a POSITION element that holds the escaped position name, followed by Item1, Item2 and
    ''' so on, one per inner list. Each item contains one empty element per pair, named after the
    ''' key and carrying the value in a value attribute. Two lists of three pairs give Item1 and
    ''' Item2 with three children each. An empty list still yields POSITION with its Position child.
    ''' </summary>
    Public Function GetXML_MovexConfig() As String

        Dim strXML As String = ""
        Dim MovexList As List(Of DictionaryEntry)

        strXML &= "<POSITION>"

        strXML &= "<Position value=" & Chr(34) & _Position.EscapeXMLChars & Chr(34) & " />"

        Dim Config = MovexConfig
        ' Konfiguration positions keep their item lists in DetanConfig; every other type uses the
        ' MovexConfig field.
        If PositionType = enPositionType.Konfiguration Then
            Config = DetanConfig.MovexConfig
        End If

        For ii As Integer = 0 To Config.Count - 1
            MovexList = Config.Item(ii)
            ' Numbering starts at 1, so the list at index 0 is written as Item1.
            strXML &= "<Item" & (ii + 1).ToString & ">"
            For jj As Integer = 0 To MovexList.Count - 1
                ' The key's text becomes the element name and the value's ToString becomes the
                ' attribute, so every value is read back as a string.
                strXML &= "<" & MovexList.Item(jj).Key.ToString.EscapeXMLChars & " value=" & Chr(34) & MovexList.Item(jj).Value.ToString.EscapeXMLChars & Chr(34) & " />"
            Next
            strXML &= "</Item" & (ii + 1).ToString & ">"
        Next

        strXML &= "</POSITION>"

        Return strXML

    End Function

    ''' <summary>
    ''' Reverses GetXML_MovexConfig. Every child except the one named Position becomes one inner
    ''' list, in document order. Each grandchild adds a pair made of its element name and the value
    ''' of its first attribute. The ItemN numbers are not read; only the order counts.
    ''' </summary>
    Public Sub LoadXML_MovexConfig(ByRef XmlNode As System.Xml.XmlNode)

        Dim XmlPositionNode As System.Xml.XmlNode
        Dim XmlTmpNode As System.Xml.XmlNode

        Dim Config = MovexConfig
        If PositionType = enPositionType.Konfiguration Then
            Config = DetanConfig.MovexConfig
        End If

        ' Clearing happens before the Try and before the null check. A Nothing node therefore
        ' leaves the chosen list empty, and a failure part-way keeps the items read up to that
        ' point.
        Config.Clear()

        Try

            If XmlNode Is Nothing = False Then

                For i As Integer = 0 To XmlNode.ChildNodes.Count - 1

                    XmlPositionNode = XmlNode.ChildNodes(i)
                    ' The Position child is skipped, so this method never changes the Position
                    ' field.
                    If XmlPositionNode.Name = "Position" Then Continue For

                    Config.Add(New List(Of DictionaryEntry))

                    For k As Integer = 0 To XmlPositionNode.ChildNodes.Count - 1
                        XmlTmpNode = XmlPositionNode.ChildNodes(k)
                        ' Attributes(0) takes the first attribute whatever its name; a child
                        ' without attributes raises and ends the loop through the Catch.
                        Config.Item(Config.Count - 1).Add(New DictionaryEntry(XmlTmpNode.Name, XmlTmpNode.Attributes(0).Value))
                    Next

                Next


            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

    End Sub


    ''' <summary>
    ''' Builds the XML by string concatenation, with the root element named by Data_TAG. Every
    ''' element name here matches what LoadXML selects, so renaming one side stops that value from
    ''' loading. Numbers use the invariant culture with a point as decimal separator, enums use
    ''' their member names and Booleans use True or False. Only Position, KdnPraegung, Bemerkung and
    ''' the root tag pass through EscapeXMLChars.
    ''' </summary>
    Public Function GetXML() As String

        Dim strXML As String = ""

        strXML &= "<" & _Data_TAG.EscapeXMLChars & ">"

        strXML &= "<Position value=" & Chr(34) & _Position.EscapeXMLChars & Chr(34) & " />"
        strXML &= "<PositionType value=" & Chr(34) & _PositionType.ToString & Chr(34) & " />"
        strXML &= "<Anzahl value=" & Chr(34) & _Anzahl.ToString & Chr(34) & " />"
        strXML &= "<KdnPraegung value=" & Chr(34) & _KdnPraegung.EscapeXMLChars & Chr(34) & " />"
        strXML &= "<Bemerkung value=" & Chr(34) & _Bemerkung.EscapeXMLChars & Chr(34) & " />"
        strXML &= "<Nz value=" & Chr(34) & _Nz.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<Nd value=" & Chr(34) & _Nd.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<Sl value=" & Chr(34) & _Sl.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_f value=" & Chr(34) & _gamma_f.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_m value=" & Chr(34) & _gamma_m.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<fyk value=" & Chr(34) & _fyk.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<fuk value=" & Chr(34) & _fuk.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<EMod value=" & Chr(34) & _EMod.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<Gabel value=" & Chr(34) & _Gabel.ToString & Chr(34) & " />"
        strXML &= "<Stab value=" & Chr(34) & _Stab.ToString & Chr(34) & " />"
        strXML &= "<RohrModus value=" & Chr(34) & _RohrModus.ToString & Chr(34) & " />"
        strXML &= "<Rohr value=" & Chr(34) & _Rohr.ToString & Chr(34) & " />"
        strXML &= "<Mat value=" & Chr(34) & _Mat.ToString & Chr(34) & " />"
        strXML &= "<D_extra value=" & Chr(34) & _D_extra.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<t_extra value=" & Chr(34) & _t_extra.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<MatAusfuehrung value=" & Chr(34) & _MatAusfuehrung.ToString & Chr(34) & " />"
        strXML &= "<CalculationNorm value=" & Chr(34) & _CalculationNorm.ToString & Chr(34) & " />"
        ' The derived factors are written as they stand, so LoadXML restores them without going
        ' through the table in the CalculationNorm setter.
        strXML &= "<gamma_M0 value=" & Chr(34) & _gamma_M0.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_M1 value=" & Chr(34) & _gamma_M1.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_M2 value=" & Chr(34) & _gamma_M2.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"

        strXML &= "<gamma_M0_UserInput value=" & Chr(34) & _gamma_M0_UserInput.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_M1_UserInput value=" & Chr(34) & _gamma_M1_UserInput.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
        strXML &= "<gamma_M2_UserInput value=" & Chr(34) & _gamma_M2_UserInput.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"

        ' Sections are nested under DetanConfig in the order MuffenStab, Kreuzverband,
        ' Kreisscheibe and Gabelstueck. LoadXML finds each one by name, so this order itself is
        ' not required.
        strXML &= "<DetanConfig>"

        With DetanConfig
            strXML &= "<ConfigType value=" & Chr(34) & .ConfigType.ToString & Chr(34) & " />"
        End With

        strXML &= "<MuffenStab>"
        With DetanConfig.Einzelstabsystem
            strXML &= "<Material value=" & Chr(34) & .Material.ToString & Chr(34) & " />"
            strXML &= "<MatAusfuehrung value=" & Chr(34) & .MatAusfuehrung.ToString & Chr(34) & " />"
            strXML &= "<StabDurchmesser value=" & Chr(34) & .StabDurchmesser.ToString & Chr(34) & " />"
            strXML &= "<SysLaenge value=" & Chr(34) & .SysLaenge.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
            strXML &= "<GabelKonfig value=" & Chr(34) & .GabelKonfig.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeTyp_Links value=" & Chr(34) & .Gewindetyp_1.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeTyp_Rechts value=" & Chr(34) & .Gewindetyp_2.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeModus_Links value=" & Chr(34) & .GewindelaengeModus_1.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeModus_Rechts value=" & Chr(34) & .GewindelaengeModus_2.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeLaenge_Links value=" & Chr(34) & .Gewindelaenge_1.ToString & Chr(34) & " />"
            strXML &= "<StabGewindeLaenge_Rechts value=" & Chr(34) & .Gewindelaenge_2.ToString & Chr(34) & " />"
            strXML &= "<bKreisscheibe value=" & Chr(34) & .MitKreisscheibe.ToString & Chr(34) & " />"
            strXML &= "<bKreuzmuffe value=" & Chr(34) & .MitKreuzmuffe.ToString & Chr(34) & " />"
            strXML &= "<MuffenAnzahl value=" & Chr(34) & .MuffenAnzahl.ToString & Chr(34) & " />"
            ' Only the arrMuffentypen form is written; arrMuffenSegel is read only for files older
            ' than 4.2.0.0.
            strXML &= "<arrMuffentypen>"
            ' One element per array slot, named with its index, so three slots give arrMuffentyp_0
            ' to arrMuffentyp_2.
            For i As Integer = 0 To .arrMuffentyp.GetLength(0) - 1
                strXML &= "<arrMuffentyp_" & i & " value=" & Chr(34) & .arrMuffentyp(i).ToString & Chr(34) & " />"
            Next
            strXML &= "</arrMuffentypen>"
            strXML &= "<TeilLaengenVerteilung value=" & Chr(34) & .TeilLaengenVerteilung.ToString & Chr(34) & " />"
            strXML &= "<TeilLaengenAnzahl value=" & Chr(34) & .TeillaengenAnzahl.ToString & Chr(34) & " />"
            strXML &= "<arrTeillaengen>"
            For i As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                strXML &= "<arrTeillaengen_" & i & " value=" & Chr(34) & .arrTeillaengen(i).ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
            Next
            strXML &= "</arrTeillaengen>"
            strXML &= "<arrTeillaengenSperre>"
            For i As Integer = 0 To .arrTeillaengenSperre.GetLength(0) - 1
                strXML &= "<arrTeillaengenSperre_" & i & " value=" & Chr(34) & .arrTeillaengenSperre(i).ToString & Chr(34) & " />"
            Next
            strXML &= "</arrTeillaengenSperre>"
        End With
        strXML &= "</MuffenStab>"

        strXML &= "<Kreuzverband>"
        With DetanConfig.Kreuzverband
            strXML &= "<Material value=" & Chr(34) & .Material.ToString & Chr(34) & " />"
            strXML &= "<MatAusfuehrung value=" & Chr(34) & .MatAusfuehrung.ToString & Chr(34) & " />"
            strXML &= "<StabDurchmesser value=" & Chr(34) & .StabDurchmesser.ToString & Chr(34) & " />"
            strXML &= "<Hoehe value=" & Chr(34) & .Hoehe.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
            strXML &= "<Breite value=" & Chr(34) & .Breite.ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
            strXML &= "<KreuzVerbindung value=" & Chr(34) & .KreuzVerbindung.ToString & Chr(34) & " />"
            strXML &= "<MuffenAnzahl value=" & Chr(34) & .MuffenAnzahl.ToString & Chr(34) & " />"
            strXML &= "<Muffentyp value=" & Chr(34) & .Muffentyp.ToString & Chr(34) & " />"
        End With
        strXML &= "</Kreuzverband>"

        strXML &= "<Kreisscheibe>"
        With DetanConfig.Kreisscheibe
            strXML &= "<Material value=" & Chr(34) & .Material.ToString & Chr(34) & " />"
            strXML &= "<MatAusfuehrung value=" & Chr(34) & .MatAusfuehrung.ToString & Chr(34) & " />"
            strXML &= "<StabDurchmesser value=" & Chr(34) & .StabDurchmesser.ToString & Chr(34) & " />"
            strXML &= "<LoecherAnzahl value=" & Chr(34) & .LoecherAnzahl.ToString & Chr(34) & " />"
            strXML &= "<WinkelVerteilung value=" & Chr(34) & .WinkelVerteilung.ToString & Chr(34) & " />"
            strXML &= "<arrWinkel>"
            For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                strXML &= "<arrWinkel_" & i & " value=" & Chr(34) & .arrWinkel(i).ToString(System.Globalization.CultureInfo.InvariantCulture) & Chr(34) & " />"
            Next
            strXML &= "</arrWinkel>"
            strXML &= "<arrWinkelSperre>"
            For i As Integer = 0 To .arrWinkelSperre.GetLength(0) - 1
                strXML &= "<arrWinkelSperre_" & i & " value=" & Chr(34) & .arrWinkelSperre(i).ToString & Chr(34) & " />"
            Next
            strXML &= "</arrWinkelSperre>"
        End With
        strXML &= "</Kreisscheibe>"

        ' Zubehor data is written under the element name Gabelstueck, where LoadXML looks for it.
        strXML &= "<Gabelstueck>"
        With DetanConfig.Zubehor
            strXML &= "<Material value=" & Chr(34) & .Material.ToString & Chr(34) & " />"
            strXML &= "<MatAusfuehrung value=" & Chr(34) & .MatAusfuehrung.ToString & Chr(34) & " />"
            strXML &= "<StabDurchmesser value=" & Chr(34) & .StabDurchmesser.ToString & Chr(34) & " />"
            strXML &= "<ZubehorGruppe value=" & Chr(34) & .ZubehorGruppe.ToString & Chr(34) & " />"
            strXML &= "<ZubehorOption value=" & Chr(34) & .ZubehorOption.ToString & Chr(34) & " />"
            strXML &= "<Zubehorteil value=" & Chr(34) & .Zubehorteil.ToString & Chr(34) & " />"
        End With
        strXML &= "</Gabelstueck>"

        strXML &= "</DetanConfig>"

        strXML &= "</" & _Data_TAG.EscapeXMLChars & ">"

        Return strXML

    End Function

#End Region

#Region "IDisposable"

    ''' <summary>
    ''' The body is empty, so calling Dispose, directly or through Using, leaves the instance
    ''' unchanged.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

    End Sub

#End Region

#Region "Clone"

    ''' <summary>
    ''' Creates a new instance and copies every value through the public setters. It then copies
    ''' DetanConfig section by section into the new instance's own cDetanConfig. Because
    ''' CalculationNorm goes through its setter, gamma_M0 to gamma_M2 in the copy come from the
    ''' table, so factors loaded from a file that differ from the table are not carried over.
    ''' </summary>
    Public Function Clone() As cDataElement

        ' tConfig keeps a reference to the source's configuration, because inside the With blocks
        ' a leading dot refers to the copy.
        Dim tConfig = DetanConfig
        Dim clObj As New cDataElement
        With clObj
            .Position = Position
            .PositionType = PositionType
            .Anzahl = Anzahl
            ' Goes through the KdnPraegung setter, which keeps at most nine characters.
            .KdnPraegung = KdnPraegung
            .Bemerkung = Bemerkung
            .Nz = Nz
            .Nd = Nd
            .Sl = Sl
            .gamma_f = gamma_f
            .gamma_m = gamma_m
            .fyk = fyk
            .fuk = fuk
            .EMod = EMod
            .Gabel = Gabel
            .Stab = Stab
            .RohrModus = RohrModus
            .Rohr = Rohr
            .Mat = Mat
            .D_extra = D_extra
            .t_extra = t_extra
            .MatAusfuehrung = MatAusfuehrung
            .RohrModus = RohrModus
            .gamma_M0_UserInput = gamma_M0_UserInput
            .gamma_M1_UserInput = gamma_M1_UserInput
            .gamma_M2_UserInput = gamma_M2_UserInput
            ' Assigned after Mat and the three user-input factors, so the setter recomputes the
            ' copy's factors from the inputs just copied.
            .CalculationNorm = CalculationNorm

            .DetanConfig.ConfigType = tConfig.ConfigType

            With .DetanConfig.Einzelstabsystem
                .Material = tConfig.Einzelstabsystem.Material
                .MatAusfuehrung = tConfig.Einzelstabsystem.MatAusfuehrung
                .StabDurchmesser = tConfig.Einzelstabsystem.StabDurchmesser
                .SysLaenge = tConfig.Einzelstabsystem.SysLaenge
                .GabelKonfig = tConfig.Einzelstabsystem.GabelKonfig
                .Gewindetyp_1 = tConfig.Einzelstabsystem.Gewindetyp_1
                .Gewindetyp_2 = tConfig.Einzelstabsystem.Gewindetyp_2
                .GewindelaengeModus_1 = tConfig.Einzelstabsystem.GewindelaengeModus_1
                .GewindelaengeModus_2 = tConfig.Einzelstabsystem.GewindelaengeModus_2
                .Gewindelaenge_1 = tConfig.Einzelstabsystem.Gewindelaenge_1
                .Gewindelaenge_2 = tConfig.Einzelstabsystem.Gewindelaenge_2
                .MitKreisscheibe = tConfig.Einzelstabsystem.MitKreisscheibe
                .MitKreuzmuffe = tConfig.Einzelstabsystem.MitKreuzmuffe
                .MuffenAnzahl = tConfig.Einzelstabsystem.MuffenAnzahl
                ' The muff types are copied by explicit index 0 to 2, so both arrays need at least
                ' three slots.
                .arrMuffentyp(0) = tConfig.Einzelstabsystem.arrMuffentyp(0)
                .arrMuffentyp(1) = tConfig.Einzelstabsystem.arrMuffentyp(1)
                .arrMuffentyp(2) = tConfig.Einzelstabsystem.arrMuffentyp(2)
                .TeilLaengenVerteilung = tConfig.Einzelstabsystem.TeilLaengenVerteilung
                .TeillaengenAnzahl = tConfig.Einzelstabsystem.TeillaengenAnzahl
                ' Array values are copied element by element into the copy's existing arrays, so
                ' the two instances do not share these arrays; the loop bound comes from the
                ' copy's array.
                For i As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengen(i) = tConfig.Einzelstabsystem.arrTeillaengen(i)
                Next
                For i As Integer = 0 To .arrTeillaengenSperre.GetLength(0) - 1
                    .arrTeillaengenSperre(i) = tConfig.Einzelstabsystem.arrTeillaengenSperre(i)
                Next
            End With

            With .DetanConfig.Kreuzverband
                .Material = tConfig.Kreuzverband.Material
                .MatAusfuehrung = tConfig.Kreuzverband.MatAusfuehrung
                .StabDurchmesser = tConfig.Kreuzverband.StabDurchmesser
                .Hoehe = tConfig.Kreuzverband.Hoehe
                .Breite = tConfig.Kreuzverband.Breite
                .KreuzVerbindung = tConfig.Kreuzverband.KreuzVerbindung
                .MuffenAnzahl = tConfig.Kreuzverband.MuffenAnzahl
                .Muffentyp = tConfig.Kreuzverband.Muffentyp
            End With

            With .DetanConfig.Kreisscheibe
                .Material = tConfig.Kreisscheibe.Material
                .MatAusfuehrung = tConfig.Kreisscheibe.MatAusfuehrung
                .StabDurchmesser = tConfig.Kreisscheibe.StabDurchmesser
                .LoecherAnzahl = tConfig.Kreisscheibe.LoecherAnzahl
                .WinkelVerteilung = tConfig.Kreisscheibe.WinkelVerteilung
                For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkel(i) = tConfig.Kreisscheibe.arrWinkel(i)
                Next
                For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkelSperre(i) = tConfig.Kreisscheibe.arrWinkelSperre(i)
                Next
            End With

            With .DetanConfig.Zubehor
                .Material = tConfig.Zubehor.Material
                .MatAusfuehrung = tConfig.Zubehor.MatAusfuehrung
                .StabDurchmesser = tConfig.Zubehor.StabDurchmesser
                .ZubehorGruppe = tConfig.Zubehor.ZubehorGruppe
                .ZubehorOption = tConfig.Zubehor.ZubehorOption
                .Zubehorteil = tConfig.Zubehor.Zubehorteil
            End With

            ' Chooses the list on both sides by the source's PositionType, which has already been
            ' copied to the target.
            Dim Config = MovexConfig
            Dim TargetConfig = .MovexConfig
            If PositionType = enPositionType.Konfiguration Then
                Config = tConfig.MovexConfig
                TargetConfig = .DetanConfig.MovexConfig
            End If

            TargetConfig.Clear()

            ' Adds the same inner list objects rather than copies, so both instances share each
            ' item list. Changing a pair in one shows in the other, but adding or removing whole
            ' items affects only one instance.
            For Each tmpList As List(Of DictionaryEntry) In Config
                TargetConfig.Add(tmpList)
            Next

        End With

        Return clObj

    End Function


    ''' <summary>
    ''' Performs the same copy as Clone but into an existing instance. It overwrites that instance's
    ''' values and the contents of its DetanConfig while keeping the DetanConfig object itself. The
    ''' CloneObj reference is never reassigned.
    ''' </summary>
    Public Sub CloneTo(ByRef CloneObj As cDataElement)

        Dim tConfig = DetanConfig
        With CloneObj
            .Position = Position
            .PositionType = PositionType
            .Anzahl = Anzahl
            .KdnPraegung = KdnPraegung
            .Bemerkung = Bemerkung
            .Nz = Nz
            .Nd = Nd
            .Sl = Sl
            .gamma_f = gamma_f
            .gamma_m = gamma_m
            .fyk = fyk
            .fuk = fuk
            .EMod = EMod
            .Gabel = Gabel
            .Stab = Stab
            .RohrModus = RohrModus
            .Rohr = Rohr
            .Mat = Mat
            .D_extra = D_extra
            .t_extra = t_extra
            .MatAusfuehrung = MatAusfuehrung
            .RohrModus = RohrModus
            .gamma_M0_UserInput = gamma_M0_UserInput
            .gamma_M1_UserInput = gamma_M1_UserInput
            .gamma_M2_UserInput = gamma_M2_UserInput
            ' Assigned last for the same reason as in Clone; the target's earlier gamma_M0 to
            ' gamma_M2 are replaced by the table values for the copied Mat and norm.
            .CalculationNorm = CalculationNorm

            .DetanConfig.ConfigType = tConfig.ConfigType

            With .DetanConfig.Einzelstabsystem
                .Material = tConfig.Einzelstabsystem.Material
                .MatAusfuehrung = tConfig.Einzelstabsystem.MatAusfuehrung
                .StabDurchmesser = tConfig.Einzelstabsystem.StabDurchmesser
                .SysLaenge = tConfig.Einzelstabsystem.SysLaenge
                .GabelKonfig = tConfig.Einzelstabsystem.GabelKonfig
                .Gewindetyp_1 = tConfig.Einzelstabsystem.Gewindetyp_1
                .Gewindetyp_2 = tConfig.Einzelstabsystem.Gewindetyp_2
                .GewindelaengeModus_1 = tConfig.Einzelstabsystem.GewindelaengeModus_1
                .GewindelaengeModus_2 = tConfig.Einzelstabsystem.GewindelaengeModus_2
                .Gewindelaenge_1 = tConfig.Einzelstabsystem.Gewindelaenge_1
                .Gewindelaenge_2 = tConfig.Einzelstabsystem.Gewindelaenge_2
                .MitKreisscheibe = tConfig.Einzelstabsystem.MitKreisscheibe
                .MitKreuzmuffe = tConfig.Einzelstabsystem.MitKreuzmuffe
                .MuffenAnzahl = tConfig.Einzelstabsystem.MuffenAnzahl
                .arrMuffentyp(0) = tConfig.Einzelstabsystem.arrMuffentyp(0)
                .arrMuffentyp(1) = tConfig.Einzelstabsystem.arrMuffentyp(1)
                .arrMuffentyp(2) = tConfig.Einzelstabsystem.arrMuffentyp(2)
                .TeilLaengenVerteilung = tConfig.Einzelstabsystem.TeilLaengenVerteilung
                .TeillaengenAnzahl = tConfig.Einzelstabsystem.TeillaengenAnzahl
                For i As Integer = 0 To .arrTeillaengen.GetLength(0) - 1
                    .arrTeillaengen(i) = tConfig.Einzelstabsystem.arrTeillaengen(i)
                Next
                For i As Integer = 0 To .arrTeillaengenSperre.GetLength(0) - 1
                    .arrTeillaengenSperre(i) = tConfig.Einzelstabsystem.arrTeillaengenSperre(i)
                Next
            End With

            With .DetanConfig.Kreuzverband
                .Material = tConfig.Kreuzverband.Material
                .MatAusfuehrung = tConfig.Kreuzverband.MatAusfuehrung
                .StabDurchmesser = tConfig.Kreuzverband.StabDurchmesser
                .Hoehe = tConfig.Kreuzverband.Hoehe
                .Breite = tConfig.Kreuzverband.Breite
                .KreuzVerbindung = tConfig.Kreuzverband.KreuzVerbindung
                .MuffenAnzahl = tConfig.Kreuzverband.MuffenAnzahl
                .Muffentyp = tConfig.Kreuzverband.Muffentyp
            End With

            With .DetanConfig.Kreisscheibe
                .Material = tConfig.Kreisscheibe.Material
                .MatAusfuehrung = tConfig.Kreisscheibe.MatAusfuehrung
                .StabDurchmesser = tConfig.Kreisscheibe.StabDurchmesser
                .LoecherAnzahl = tConfig.Kreisscheibe.LoecherAnzahl
                .WinkelVerteilung = tConfig.Kreisscheibe.WinkelVerteilung
                For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkel(i) = tConfig.Kreisscheibe.arrWinkel(i)
                Next
                For i As Integer = 0 To .arrWinkel.GetLength(0) - 1
                    .arrWinkelSperre(i) = tConfig.Kreisscheibe.arrWinkelSperre(i)
                Next
            End With

            With .DetanConfig.Zubehor
                .Material = tConfig.Zubehor.Material
                .MatAusfuehrung = tConfig.Zubehor.MatAusfuehrung
                .StabDurchmesser = tConfig.Zubehor.StabDurchmesser
                .ZubehorGruppe = tConfig.Zubehor.ZubehorGruppe
                .ZubehorOption = tConfig.Zubehor.ZubehorOption
                .Zubehorteil = tConfig.Zubehor.Zubehorteil
            End With

            ' Only the list chosen by PositionType is cleared and refilled, so the target's other
            ' item list keeps its previous contents.
            Dim Config = MovexConfig
            Dim TargetConfig = .MovexConfig
            If PositionType = enPositionType.Konfiguration Then
                Config = tConfig.MovexConfig
                TargetConfig = .DetanConfig.MovexConfig
            End If

            TargetConfig.Clear()

            For Each tmpList As List(Of DictionaryEntry) In Config
                TargetConfig.Add(tmpList)
            Next

        End With

    End Sub

#End Region


End Class
