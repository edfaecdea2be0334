' Sizes tension rods and compression struts, and for tube struts also the tube. From the loads,
' system length and material settings it picks the smallest threaded size, and where needed the
' smallest tube, whose resistance exceeds the factored load. It then builds an article number, a
' key/value configuration list and validation messages. The overridden ClassCalculation first
' rebuilds the tension-capacity table from the current gamma values and points the working size
' tables at the steel or duplex arrays. It then runs the compression searches and the tension
' search, and finally calls the article, configuration, validation and preselection helpers in
' that order. MaterialIndex must be set before CalculationNorm, because that setter reads it to
' fill the gamma values every formula divides by. Results and error flags stay in protected fields
' behind read-only properties, and GabelIndex is both an input and an output of the searches.
Imports System.Math

Public Class cCalculation_Bemessung
    Inherits SellaVia.CalculationBasis


#Region " Calculation"
    Protected _Nz As Double           'Zugkraft 
    Protected _Nd As Double           'Druckkraft
    Protected _Sl As Double           'Systemlaenge
    Protected _gamma_f As Double      'Lastsicherheitsbeiwert
    Protected _gamma_m As Double      'Materialsicherheitsbeiwert
    Protected _fyk As Double          'Quetschgrenze
    Protected _fuk As Double          'Zugfestigkeit
    Protected _EMod As Double         'Elastizitätsmodul

    ''' <summary>
    ''' Position in detan_m where the compression searches start, with 0 meaning the first real
    ''' size. The searches overwrite it with the position they end on, so a later run starts from
    ''' the last result unless the caller resets it.
    ''' </summary>
    Protected _GabelIndex As Integer
    ''' <summary>
    ''' ClassCalculation, the article code and the detail and configuration builders test only two
    ''' values here: 0 for the solid-bar path and 1 for the tube path.
    ''' </summary>
    Protected _VollstabOderRohrIndex As Integer
    ''' <summary>
    ''' One-based position in the tube tables where the tube search starts. Any value above 0 also
    ''' enables the check of the chosen thread against that tube's largest allowed thread size.
    ''' </summary>
    Protected _RohrIndex As Integer
    ''' <summary>
    ''' 0 selects the steel tables, strength bands and formulas, and 1 the duplex ones. The gamma
    ''' setter, the tension table and every material Select Case branch on this value.
    ''' </summary>
    Protected _MaterialIndex As Integer

    ''' <summary>
    ''' Required thread size found by the tension search, copied from detan_m. It is reset to 0 at
    ''' the start of the tension block, and 0 after the block sets error flag 7.
    ''' </summary>
    Protected _M_erf As Integer
    ''' <summary>
    ''' Capacity from the recalculated tension table at the chosen position. The table stores values
    ''' divided by 1000, so ClassCalculation multiplies this by 1000 wherever it is compared with
    ''' section resistances.
    ''' </summary>
    Protected _Nz_res As Double

    ''' <summary>
    ''' Results of the solid-bar or tube buckling evaluation. The search loops overwrite them for
    ''' each candidate, so after a run they describe the last candidate examined, which is the
    ''' chosen one when the search succeeded.
    ''' </summary>
    Protected _AStab As Double
    Protected _IStab As Double
    Protected _i_Stab As Double
    Protected _beta As Double
    Protected _Sk As Double
    Protected _alpha As Double
    Protected _lambda_k As Double
    Protected _lambda_s_k As Double
    Protected _lambda_a As Double
    Protected _ZW As Double
    Protected _kappa As Double
    Protected _Npld As Double
    Protected _Sicherheit_R As Double

    Public ReadOnly Property M_erf() As Integer
        Get
            Return _M_erf
        End Get
    End Property

    Public ReadOnly Property Nz_res() As Double
        Get
            Return _Nz_res
        End Get
    End Property

    Public ReadOnly Property AStab() As Double
        Get
            Return _AStab
        End Get
    End Property

    Public ReadOnly Property IStab() As Double
        Get
            Return _IStab
        End Get
    End Property

    Public ReadOnly Property i_Stab() As Double
        Get
            Return _i_Stab
        End Get
    End Property

    Public ReadOnly Property beta() As Double
        Get
            Return _beta
        End Get
    End Property

    Public ReadOnly Property Sk() As Double
        Get
            Return _Sk
        End Get
    End Property

    Public ReadOnly Property alpha() As Double
        Get
            Return _alpha
        End Get
    End Property

    Public ReadOnly Property lambda_k() As Double
        Get
            Return _lambda_k
        End Get
    End Property

    Public ReadOnly Property lambda_s_k() As Double
        Get
            Return _lambda_s_k
        End Get
    End Property

    Public ReadOnly Property lambda_a() As Double
        Get
            Return _lambda_a
        End Get
    End Property

    Public ReadOnly Property kappa() As Double
        Get
            Return _kappa
        End Get
    End Property

    Public ReadOnly Property Npld() As Double
        Get
            Return _Npld
        End Get
    End Property

    Public ReadOnly Property Sicherheit_R() As Double
        Get
            Return _Sicherheit_R
        End Get
    End Property

    ''' <summary>
    ''' Chosen outer diameter in the tube path and chosen bar size in the solid-bar path. It is 0
    ''' after a failed search, and the length lookups then skip their check.
    ''' </summary>
    Public ReadOnly Property D() As Double
        Get
            Return _D
        End Get
    End Property

    ''' <summary>
    ''' Wall thickness of the chosen tube. The solid-bar path sets it to 0.
    ''' </summary>
    Public ReadOnly Property T() As Double
        Get
            Return _T
        End Get
    End Property

    Public Property Nz() As Double
        Get
            Return _Nz
        End Get
        Set(ByVal Value As Double)
            _Nz = Value
        End Set
    End Property

    Public Property Nd() As Double
        Get
            Return _Nd
        End Get
        Set(ByVal Value As Double)
            _Nd = Value
        End Set
    End Property

    Public Property Sl() As Double
        Get
            Return _Sl
        End Get
        Set(ByVal Value As Double)
            _Sl = Value
        End Set
    End Property

    Public Property gamma_f() As Double
        Get
            Return _gamma_f
        End Get
        Set(ByVal Value As Double)
            _gamma_f = Value
        End Set
    End Property

    Public Property gamma_m() As Double
        Get
            Return _gamma_m
        End Get
        Set(ByVal Value As Double)
            _gamma_m = Value
        End Set
    End Property

    Public Property fyk() As Double
        Get
            Return _fyk
        End Get
        Set(ByVal Value As Double)
            _fyk = Value
        End Set
    End Property

    Public Property fuk() As Double
        Get
            Return _fuk
        End Get
        Set(ByVal Value As Double)
            _fuk = Value
        End Set
    End Property

    Public Property EMod() As Double
        Get
            Return _EMod
        End Get
        Set(ByVal Value As Double)
            _EMod = Value
        End Set
    End Property

    Public Property GabelIndex() As Integer
        Get
            Return _GabelIndex
        End Get
        Set(ByVal Value As Integer)
            _GabelIndex = Value
        End Set
    End Property

    Public Property VollstabOderRohrIndex() As Integer
        Get
            Return _VollstabOderRohrIndex
        End Get
        Set(ByVal Value As Integer)
            _VollstabOderRohrIndex = Value
        End Set
    End Property

    Public Property RohrIndex() As Integer
        Get
            Return _RohrIndex
        End Get
        Set(ByVal Value As Integer)
            _RohrIndex = Value
        End Set
    End Property

    Public Property MaterialIndex() As Integer
        Get
            Return _MaterialIndex
        End Get
        Set(ByVal Value As Integer)
            _MaterialIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Admissible tension after dividing by gamma_f. For tubes it is the smallest of the tube,
    ''' thread and table capacities. For solid bars it is the table capacity alone.
    ''' </summary>
    Protected _Nk_Zug As Double

    Public ReadOnly Property Nk_Zug() As Double
        Get
            Return _Nk_Zug
        End Get
    End Property

#End Region

#Region " Rohr"

    ''' <summary>
    ''' Thread results of the tube path. DGew is the chosen thread size; the other fields hold the
    ''' buckling and combined-check values of the last thread size examined.
    ''' </summary>
    Protected _DGew As Double
    Protected _AGew As Double

    Protected _IGew As Double
    Protected _i_Gew As Double
    Protected _beta_Gew As Double
    Protected _Sk_Gew As Double
    Protected _lambda_k_Gew As Double
    Protected _lambda_s_k_Gew As Double
    Protected _lambda_a_Gew As Double
    Protected _alpha_Gew As Double
    Protected _kappa_Gew As Double
    Protected _Npld_Gew As Double
    Protected _Sicherheit_R_Gew As Double

    ''' <summary>
    ''' Plateau slenderness in the buckling formula. It is set only in the duplex branches (0.2 for
    ''' threads, 0.4 for tubes); the steel branches use a literal 0.2 instead.
    ''' </summary>
    Protected _lambda_quer As Double

    ''' <summary>
    ''' Inputs and results of the final comparison between tube resistance and thread resistance in
    ''' the tube path.
    ''' </summary>
    Protected _Aw As Double
    ''' <summary>
    ''' Rounded constant used for areas, second moments and limit slenderness. The Fcrd formulas use
    ''' Math.PI instead.
    ''' </summary>
    Protected Const _pi As Double = 3.141592654
    Protected _sigma_wRd As Double
    Protected _alpha_w As Double
    ''' <summary>
    ''' Scratch values of the combined thread check, overwritten for every candidate size.
    ''' </summary>
    Private _As As Double
    Private _Wpls As Double
    Private _Fcrd As Double
    Private _Sicherheit_R_Fcrd As Double
    Protected _NRd_WZ As Double
    Protected _Asch As Double
    Protected _P As Double
    Protected _Asp As Double
    Protected _NRd_GZ As Double
    Protected _NRd_GZ1 As Double
    Protected _NRd_GZ2 As Double

#End Region

#Region " Anzeigefelder"

    Protected _D As Double
    Protected _T As Double

    Public ReadOnly Property AGew() As Double
        Get
            Return _AGew
        End Get
    End Property

    Public ReadOnly Property IGew() As Double
        Get
            Return _IGew
        End Get
    End Property

    Public ReadOnly Property i_Gew() As Double
        Get
            Return _i_Gew
        End Get
    End Property

    Public ReadOnly Property beta_Gew() As Double
        Get
            Return _beta_Gew
        End Get
    End Property

    Public ReadOnly Property Sk_Gew() As Double
        Get
            Return _Sk_Gew
        End Get
    End Property

    Public ReadOnly Property alpha_Gew() As Double
        Get
            Return _alpha_Gew
        End Get
    End Property

    Public ReadOnly Property lambda_k_Gew() As Double
        Get
            Return _lambda_k_Gew
        End Get
    End Property

    Public ReadOnly Property lambda_s_k_Gew() As Double
        Get
            Return _lambda_s_k_Gew
        End Get
    End Property

    Public ReadOnly Property lambda_a_Gew() As Double
        Get
            Return _lambda_a_Gew
        End Get
    End Property

    Public ReadOnly Property kappa_Gew() As Double
        Get
            Return _kappa_Gew
        End Get
    End Property

    Public ReadOnly Property lambda_quer() As Double
        Get
            Return _lambda_quer
        End Get
    End Property

    Public ReadOnly Property Npld_Gew() As Double
        Get
            Return _Npld_Gew
        End Get
    End Property

    Public ReadOnly Property Sicherheit_R_Gew() As Double
        Get
            Return _Sicherheit_R_Gew
        End Get
    End Property

    Public ReadOnly Property Fcrd() As Double
        Get
            Return _Fcrd
        End Get
    End Property

    Public ReadOnly Property Sicherheit_R_Fcrd() As Double
        Get
            Return _Sicherheit_R_Fcrd
        End Get
    End Property

    Public ReadOnly Property DGew() As Double
        Get
            Return _DGew
        End Get
    End Property

    Public ReadOnly Property NRd_WZ() As Double
        Get
            Return _NRd_WZ
        End Get
    End Property

    Public ReadOnly Property sigma_wRd() As Double
        Get
            Return _sigma_wRd
        End Get
    End Property

    Public ReadOnly Property NRd_GZ() As Double
        Get
            Return _NRd_GZ
        End Get
    End Property


    ''' <summary>
    ''' Error flags with upper bound 20, so 21 entries, cleared at the start of each
    ''' ClassCalculation. The code sets flags 1 to 7, each tied to one failed search or size limit
    ''' where it is assigned.
    ''' </summary>
    Protected _Fehler_Nr(20) As Boolean

    ''' <summary>
    ''' Default indexer, so an instance can be read as calc(3) for flag 3. Indices outside 0 to 20
    ''' throw IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property Fehler_Nr(ByVal index As Integer) As Boolean
        Get
            Return _Fehler_Nr(index)
        End Get
    End Property

    Protected _D_extra As Double
    Protected _t_extra As Double
    ''' <summary>
    ''' standard uses the fixed tube tables. sonder replaces them with one custom tube built from
    ''' D_extra and t_extra.
    ''' </summary>
    Protected _RohrModus As enRohrModus = enRohrModus.standard
    Public Property D_extra() As Double
        Get
            Return _D_extra
        End Get
        Set(ByVal Value As Double)
            _D_extra = Value
        End Set
    End Property
    Public Property t_extra() As Double
        Get
            Return _t_extra
        End Get
        Set(ByVal Value As Double)
            _t_extra = Value
        End Set
    End Property
    Public Property RohrModus() As enRohrModus
        Get
            Return _RohrModus
        End Get
        Set(ByVal Value As enRohrModus)
            _RohrModus = Value
        End Set
    End Property

    ''' <summary>
    ''' Surface finish. It chooses the steel tube article stem, the finish code in the detail
    ''' strings and the surface entry of the configuration list.
    ''' </summary>
    Private _MatAusfuehrung As enMaterialAusfuehrung = enMaterialAusfuehrung.walzblank
    Public Property MatAusfuehrung() As enMaterialAusfuehrung
        Get
            Return _MatAusfuehrung
        End Get
        Set(ByVal Value As enMaterialAusfuehrung)
            _MatAusfuehrung = Value
        End Set
    End Property


    ''' <summary>
    ''' Quantity copied unchanged into each configuration list.
    ''' </summary>
    Private _Stueck As Integer = 1
    Public Property Stueck() As Integer
        Get
            Return _Stueck
        End Get
        Set(ByVal Value As Integer)
            _Stueck = Value
        End Set
    End Property

    ''' <summary>
    ''' Free text copied unchanged into the configuration list, under a different key for tubes.
    ''' </summary>
    Private _KdnPraegung As String = ""
    Public Property KdnPraegung() As String
        Get
            Return _KdnPraegung
        End Get
        Set(ByVal Value As String)
            _KdnPraegung = Value
        End Set
    End Property

    ''' <summary>
    ''' Article stem plus detail string, rebuilt on every ClassCalculation.
    ''' </summary>
    Public ArtikelNummer As String
    ''' <summary>
    ''' Declared with upper bound 15, so it has 16 slots. SetKonfiguratorTabelle creates all 16
    ''' objects but fills only slots 0 to 14.
    ''' </summary>
    Public arrKonfigData() As cDetanKonfigurator = New cDetanKonfigurator(15) {}
    ''' <summary>
    ''' Holds the length table built once in the constructor. GetMinStabSysLaenge and
    ''' GetMaxStabSysLaenge read it by row position and column name.
    ''' </summary>
    Public dsDetanSystem As DataSet = New DataSet()

    ''' <summary>
    ''' Validation texts. Each is empty when its check passes; otherwise it is a leading space plus
    ''' a resource message, ready to append to other output.
    ''' </summary>
    Public ErrorSysLaenge As String
    Public ErrorDruckstabLR As String
    ''' <summary>
    ''' Cleared and refilled with exactly one inner list on every calculation.
    ''' </summary>
    Public MovexConfig As List(Of List(Of DictionaryEntry)) = New List(Of List(Of DictionaryEntry))()
    Public IsMovexConfigValid As Boolean = False
#End Region


#Region " Norm und Sicherheitsbeiwerte"

    ''' <summary>
    ''' Default norm. The active gamma fields stay 0 until CalculationNorm is assigned, because only
    ''' its setter fills them.
    ''' </summary>
    Private _CalculationNorm As enCalculationNorm = enCalculationNorm.Germany

    Private _gamma_M0 As Double
    Private _gamma_M1 As Double
    Private _gamma_M2 As Double
    ''' <summary>
    ''' User-defined gammas. They reach the active gamma fields only when CalculationNorm is set to
    ''' UserInput, so changing them later takes effect only after CalculationNorm is assigned again.
    ''' </summary>
    Private _gamma_M0_UserInput As Double = 1
    Private _gamma_M1_UserInput As Double = 1
    Private _gamma_M2_UserInput As Double = 1.25

    Public Property CalculationNorm() As enCalculationNorm
        Get
            Return _CalculationNorm
        End Get
        Set(ByVal Value As enCalculationNorm)
            ' The gamma set depends on both the norm and MaterialIndex, so MaterialIndex must
            ' already hold its final value. For a MaterialIndex other than 0 or 1 no case matches
            ' and the previous gammas remain.
            _CalculationNorm = Value

            Select Case MaterialIndex
                Case 0
                    ' Steel values per norm. For example, Germany gives M0 1.0, M1 1.1 and M2
                    ' 1.25, and any unlisted norm falls to Case Else with the same three values.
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
                        Case enCalculationNorm.UserInput
                            _gamma_M0 = _gamma_M0_UserInput
                            _gamma_M1 = _gamma_M1_UserInput
                            _gamma_M2 = _gamma_M2_UserInput
                        Case Else
                            _gamma_M0 = 1.0
                            _gamma_M1 = 1.1
                            _gamma_M2 = 1.25
                    End Select
                Case 1
                    ' Duplex uses one set for every norm except Denmark and UserInput: 1.1, 1.1
                    ' and 1.25.
                    Select Case _CalculationNorm
                        Case enCalculationNorm.Denmark
                            _gamma_M0 = 1.1
                            _gamma_M1 = 1.2
                            _gamma_M2 = 1.35
                        Case enCalculationNorm.UserInput
                            _gamma_M0 = _gamma_M0_UserInput
                            _gamma_M1 = _gamma_M1_UserInput
                            _gamma_M2 = _gamma_M2_UserInput
                        Case Else
                            _gamma_M0 = 1.1
                            _gamma_M1 = 1.1
                            _gamma_M2 = 1.25
                    End Select
            End Select
        End Set
    End Property

    ''' <summary>
    ''' gamma_M0 divides the yield terms of the tension table and of the Fcrd bending term. gamma_M1
    ''' becomes _gamma_m for buckling and section resistances, and gamma_M2 divides the
    ''' ultimate-strength terms of the thread checks.
    ''' </summary>
    Public ReadOnly Property gamma_M0() As Double
        Get
            Return _gamma_M0
        End Get
    End Property

    Public ReadOnly Property gamma_M1() As Double
        Get
            Return _gamma_M1
        End Get
    End Property

    Public ReadOnly Property gamma_M2() As Double
        Get
            Return _gamma_M2
        End Get
    End Property

    Public Property gamma_M0_UserInput() As Double
        Get
            Return _gamma_M0_UserInput
        End Get
        Set(value As Double)
            _gamma_M0_UserInput = value
        End Set
    End Property

    Public Property gamma_M1_UserInput() As Double
        Get
            Return _gamma_M1_UserInput
        End Get
        Set(value As Double)
            _gamma_M1_UserInput = value
        End Set
    End Property

    Public Property gamma_M2_UserInput() As Double
        Get
            Return _gamma_M2_UserInput
        End Get
        Set(value As Double)
            _gamma_M2_UserInput = value
        End Set
    End Property

#End Region

#Region " Gabel/Rohr Vorwahl"

    ''' <summary>
    ''' When True, CheckGabelVorwahl leaves the computed thread text empty, so only an empty
    ''' preselection compares equal.
    ''' </summary>
    Private _IsGabelAuto As Boolean = True
    Public Property IsGabelAuto As Boolean
        Get
            Return _IsGabelAuto
        End Get
        Set(ByVal value As Boolean)
            _IsGabelAuto = value
        End Set
    End Property

    Private _IsRohrAuto As Boolean = True
    Public Property IsRohrAuto As Boolean
        Get
            Return _IsRohrAuto
        End Get
        Set(ByVal value As Boolean)
            _IsRohrAuto = value
        End Set
    End Property

    ''' <summary>
    ''' Preselected thread size as text, for example "16". It is compared by exact string equality
    ''' with the computed size text.
    ''' </summary>
    Private _Gabel_Vorwahl As String = String.Empty
    Public Property Gabel_Vorwahl As String
        Get
            Return _Gabel_Vorwahl
        End Get
        Set(ByVal value As String)
            _Gabel_Vorwahl = value
        End Set
    End Property

    Private _Gabel_Berechnet As String = String.Empty
    Public Property Gabel_Berechnet As String
        Get
            Return _Gabel_Berechnet
        End Get
        Set(ByVal value As String)
            _Gabel_Berechnet = value
        End Set
    End Property

    ''' <summary>
    ''' Preselected tube diameter in comma-decimal form such as "60,3". The value "D" suppresses the
    ''' tube mismatch message.
    ''' </summary>
    Private _RohrDurchm_Vorwahl As String = String.Empty
    Public Property RohrDurchm_Vorwahl As String
        Get
            Return _RohrDurchm_Vorwahl
        End Get
        Set(ByVal value As String)
            _RohrDurchm_Vorwahl = value
        End Set
    End Property

    Private _RohrDurchm_Berechnet As String = String.Empty
    Public Property RohrDurchm_Berechnet As String
        Get
            Return _RohrDurchm_Berechnet
        End Get
        Set(ByVal value As String)
            _RohrDurchm_Berechnet = value
        End Set
    End Property

#End Region

#Region " Standardtabellen Stahl FV/WB"

    ''' <summary>
    ''' Working size tables chosen in ClassCalculation. Each points at one of the fixed arrays
    ''' below, and all share index positions, with position 0 as a zero placeholder that the
    ''' searches never pick.
    ''' </summary>
    Private detan_m() As Integer
    Private detan_p() As Double
    Private detan_Z_Stahl() As Double
    Private detan_Z_Edelstahl() As Double
    Private detan_GewLaenge() As Integer
    Private detan_MinSysLaenge() As Integer

    Private detan_m_Stahl() As Integer = {0, 10, 12, 16, 20, 24, 27, 30, 36, 42, 48, 52, 56, 60, 76}
    Private detan_m_Edelstahl() As Integer = {0, 6, 8, 10, 12, 16, 20, 24, 27, 30}

    Private detan_p_Stahl() As Double = {0, 1.5, 1.75, 2, 2.5, 3, 3, 3.5, 4, 4.5, 5, 5, 5.5, 5.5, 6, 6, 6}
    Private detan_p_Edelstahl() As Double = {0, 1, 1.25, 1.5, 1.75, 2, 2.5, 3, 3, 3.5, 4, 4.5, 5}

    Private detan_Z_Stahl_Standard() As Double = {0, 21.5, 31.3, 71, 111.0, 160.0, 209.0, 255.0, 371.0, 510.0, 670.0, 799.0, 923.0, 1074.0, 1725.0, 2157.0, 2695.0}
    Private detan_Z_Edelstahl_Standard() As Double = {0, 8.2, 14.7, 23, 33.1, 58.9, 92.1, 132.7, 167.9, 207.3, 299.0, 406.0, 531.0}

    Private detan_GewLaenge_Stahl() As Integer = {0, 80, 105, 121, 147, 178, 196, 206, 241, 278, 321, 346, 372, 409, 557, 626, 746}
    Private detan_GewLaenge_Edelstahl() As Integer = {0, 59, 67, 80, 105, 121, 147, 178, 196, 206, 241, 278, 321}
    Private detan_MinSysLaenge_Stahl() As Integer = {0, 189, 237, 267, 327, 384, 416, 446, 513, 586, 666, 713, 760, 828, 1042, 1152, 1272}
    Private detan_MinSysLaenge_Edelstahl() As Integer = {0, 139, 155, 189, 237, 267, 327, 384, 416, 446, 513, 586, 666}

#End Region

#Region " Tabellen ETA"

    ''' <summary>
    ''' Arrays indexed in parallel with the size arrays: pitch, thread length and minimum length per
    ''' position. Some steel pitch and length arrays are longer than the size array, and only
    ''' positions up to the size array's last index are read.
    ''' </summary>
    Private detan_m_Stahl_ETA() As Integer = {0, 10, 12, 16, 20, 24, 27, 30, 36, 42, 48, 52, 56, 60, 76}
    Private detan_m_Edelstahl_ETA() As Integer = {0, 6, 8, 10, 12, 16, 20, 24, 27, 30}
    Private detan_m_Duplexstahl_ETA() As Integer = {0, 8, 10, 12, 16, 20, 24, 30, 36, 42}

    Private detan_p_Stahl_ETA() As Double = {0, 1.5, 1.75, 2, 2.5, 3, 3, 3.5, 4, 4.5, 5, 5, 5.5, 5.5, 6, 6, 6}
    Private detan_p_Edelstahl_ETA() As Double = {0, 1, 1.25, 1.5, 1.75, 2, 2.5, 3, 3, 3.5, 4, 4.5, 5}
    Private detan_p_Duplexstahl_ETA() As Double = {0, 1.25, 1.5, 1.75, 2, 2.5, 3, 3.5, 4, 4.5}

    ''' <summary>
    ''' Filled by ReCalculate_ETA_table_with_gamma_M0M2 from the current gammas. For MaterialIndex
    ''' 0, ClassCalculation then assigns the result to detan_Z_Stahl.
    ''' </summary>
    Private detan_Z_Stahl_ETA() As Double
    Private detan_Z_Stahl_ETA_baseM2() As Double = {0, 26.62, 38.68, 88.13, 137.7, 198.28, 258.42, 315.33, 529.24, 726.35, 954.6, 1139.08, 1315.45, 1530.59, 2520.29, 2783.13, 3528.61}
    Private detan_Z_Stahl_ETA_baseM0() As Double = {0, 27.88, 40.15, 92.49, 144.51, 208.1, 263.38, 325.15, 529.3, 720.43, 940.97, 1104.33, 1280.76, 1470.27, 2358.96, 2610.27, 3260.58}

    Private detan_Z_Edelstahl_ETA() As Double
    Private detan_Z_Edelstahl_ETA_baseM2() As Double = {0, 11.77, 21.41, 33.93, 49.29, 91.6, 143.2, 206.2, 268.7, 327.9, 477.8, 655.7, 861.8}
    Private detan_Z_Edelstahl_ETA_baseM0() As Double = {0, 13.01, 23.12, 36.13, 52.02, 92.49, 144.51, 208.1, 263.38, 325.15, 468.22, 637.3, 832.4}

    ''' <summary>
    ''' Duplex tension table, computed in ReCalculate_ETA_table_with_gamma_M0M2 and read directly by
    ''' the duplex branches of ClassCalculation.
    ''' </summary>
    Private detan_Z_Duplexstahl_ETA() As Double

    Private detan_GewLaenge_Stahl_ETA() As Integer = {0, 80, 105, 121, 147, 178, 196, 206, 241, 278, 321, 346, 372, 409, 557, 626, 746}
    Private detan_GewLaenge_Edelstahl_ETA() As Integer = {0, 59, 67, 80, 105, 121, 147, 178, 196, 206, 241, 278, 321}
    Private detan_GewLaenge_Duplexstahl_ETA() As Integer = {0, 59, 70, 94, 111, 131, 161, 188, 220, 249}

    Private detan_MinSysLaenge_Stahl_ETA() As Integer = {0, 189, 237, 267, 327, 384, 416, 446, 513, 586, 666, 713, 760, 828, 1042, 1152, 1272}
    Private detan_MinSysLaenge_Edelstahl_ETA() As Integer = {0, 139, 155, 189, 237, 267, 327, 384, 416, 446, 513, 586, 666}
    Private detan_MinSysLaenge_Duplexstahl_ETA() As Integer = {0, 155, 189, 237, 267, 327, 384, 446, 513, 586}

    ''' <summary>
    ''' Thread geometry per size position: pitch and core diameters and the w, b and nRV values for
    ''' the combined Fcrd check. The steel arrays follow the steel size positions and the duplex
    ''' arrays the duplex ones.
    ''' </summary>
    Private datan_Flankendurchmesser_ds_Edelstahl() As Double = {0, 5.35, 7.188, 9.026, 10.863, 14.701, 18.376, 22.051, 25.051, 27.727}
    Private datan_Flankendurchmesser_ds_Stahl() As Double = {0, 9.026, 10.863, 14.701, 18.376, 22.051, 25.051, 27.727, 33.402, 39.077, 44.752, 48.752, 52.428, 56.428, 72.103, 81.103, 91.103}

    Private datan_Kerndurchmesser_dk_Edelstahl() As Double = {0, 4.773, 6.466, 8.16, 9.853, 13.546, 16.933, 20.319, 23.319, 25.706}
    Private datan_Kerndurchmesser_dk_Stahl() As Double = {0, 8.16, 9.853, 13.546, 16.933, 20.319, 23.319, 25.706, 31.093, 36.479, 41.866, 45.866, 49.252, 53.252, 68.639, 77.639, 87.639}

    Private datan_nRV_Edelstahl() As Double = {0, 32.7, 38.2, 45.2, 55.2, 65.2, 80.7, 98.2, 107.7, 116.7}
    Private datan_nRV_Stahl() As Double = {0, 45.2, 55.2, 65.2, 80.7, 98.2, 107.7, 116.7, 140.7, 165.2, 194.7, 209, 222.5, 247, 331, 371, 421}

    Private datan_w_Edelstahl() As Double = {0, 7, 9, 11, 13, 17, 21, 23, 26, 31}
    Private datan_w_Stahl() As Double = {0, 8.7, 10.7, 16, 19, 21, 23, 26, 31, 36, 41, 46, 51, 56, 67, 77, 88}

    Private datan_b_Edelstahl() As Double = {0, 6, 8, 10, 12, 16, 20, 22, 25, 30}
    Private datan_b_Stahl() As Double = {0, 8, 10, 15, 18, 20, 22, 25, 30, 35, 40, 45, 50, 55, 65, 75, 85}

    Private datan_Flankendurchmesser_ds_Duplexstahl() As Double = {0, 7.188, 9.026, 10.863, 14.701, 18.376, 22.051, 27.727, 33.402, 39.077}
    Private datan_Kerndurchmesser_dk_Duplexstahl() As Double = {0, 6.466, 8.16, 9.853, 13.546, 16.933, 20.319, 25.706, 31.093, 36.479}
    Private datan_nRV_Duplexstahl() As Double = {0, 29.95, 35.95, 43.7, 56, 66, 82, 99, 119, 138}
    Private datan_w_Duplexstahl() As Double = {0, 8.7, 10.7, 12.7, 16, 21, 21, 31, 31, 36}
    Private datan_b_Duplexstahl() As Double = {0, 8, 10, 12, 15, 20, 20, 30, 30, 35}

#End Region

#Region " Tabellen Rohr"

    ''' <summary>
    ''' Working tube tables: outer diameter, wall thickness and largest allowed thread size per
    ''' position, with position 0 unused. ClassCalculation points them at the standard arrays, or
    ''' re-creates them with two slots for a custom tube in slot 1.
    ''' </summary>
    Private Rohr_D() As Double
    Private Rohr_T() As Double
    Private Rohr_maxGabel() As Double

    Private Rohr_D_Standard_Stahl() As Double = {0, 42.4, 54.0, 60.3, 76.1, 88.9, 114.3, 139.7, 168.3, 219.1, 273.0, 323.9, 355.6, 406.4, _
        457.0, 508.0, 610.0}
    Private Rohr_T_Standard_Stahl() As Double = {0, 2.6, 2.6, 2.9, 2.9, 3.2, 3.6, 4.0, 4.5, 5.0, 6.3, 7.1, 7.1, 7.1, 7.1, 7.1, 7.1}
    Private Rohr_maxGabel_Standard_Stahl() As Double = {0, 36.0, 52.0, 56.0, 60.0, 76.0, 95.0, 95.0, 95.0, 95.0, 95.0, 95.0, 95.0, 95.0, _
        95.0, 95.0, 95.0}

    Private Rohr_D_Standard_Edelstahl() As Double = {0, 42.4, 54.0, 60.3, 76.1, 88.9, 114.3, 139.7, 168.3, 219.1}
    Private Rohr_T_Standard_Edelstahl() As Double = {0, 2.6, 2.6, 2.9, 2.9, 3.2, 3.6, 4.0, 4.5, 5.0}
    Private Rohr_maxGabel_Standard_Edelstahl() As Double = {0, 36.0, 52.0, 56.0, 60.0, 76.0, 95.0, 95.0, 95.0, 95.0}

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Both tables are built once here. SetDetanSystemMasse adds a named DataTable to the DataSet,
    ''' and adding a table with the same name again would throw DuplicateNameException, so it runs
    ''' only from the constructor.
    ''' </summary>
    Public Sub New()
        SetKonfiguratorTabelle()
        SetDetanSystemMasse()   'ConfigTabellen
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Returns True when Sl lies outside the allowed range for the current size, and fills
    ''' ErrorSysLaenge with the limits. It returns False when Sl is inside the range, or when either
    ''' limit is 0, which marks a missing size or an empty table cell.
    ''' </summary>
    Private Function ValidateStabSysLaenge() As Boolean
        ValidateStabSysLaenge = False : ErrorSysLaenge = ""

        Dim _MinSysLaenge As Integer = GetMinStabSysLaenge()
        Dim _MaxSysLaenge As Integer = GetMaxStabSysLaenge()
        If _MinSysLaenge = 0 Or _MaxSysLaenge = 0 Then Return False
        ' Example: a steel tension rod with M_erf 16 and Sl 300 reads 352 and 11935 from rows 2
        ' and 3. Since 300 is below 352, the message ends with "( Min = 352 mm / Max = 11935 mm
        ' )".
        If _Sl < _MinSysLaenge Then ValidateStabSysLaenge = True
        If _Sl > _MaxSysLaenge Then ValidateStabSysLaenge = True

        If ValidateStabSysLaenge = True Then
            ErrorSysLaenge = " " & My.Resources.frmResult_calcFehler_SysLaenge & _
                " ( Min = " & String.Format("{0:F0}", _MinSysLaenge) & " mm / Max = " & String.Format("{0:F0}", _MaxSysLaenge) & " mm ) "
        Else
            ErrorSysLaenge = ""
        End If
    End Function

    ''' <summary>
    ''' Reads the minimum length for the current size. The column name is the size as text, and the
    ''' row is fixed by position: 2 for steel and 6 for duplex, matching the order of rows added in
    ''' SetDetanSystemMasse.
    ''' </summary>
    Private Function GetMinStabSysLaenge() As Integer
        Dim _SysLaenge As Integer, _MRow As Integer
        Dim _Spalte As String
        Dim _TableName As String = "DetanMasstab"


        ' Solid compression bars use _D (20.0 formats as "20"), tubes always use column 10, and
        ' tension uses M_erf. A missing size returns 0 so the caller skips the check.
        If _Nd > 0 Then
            If _VollstabOderRohrIndex <> 1 Then
                If _D <> 0 Then
                    _Spalte = _D.ToString
                Else
                    Return 0
                End If
            Else
                _Spalte = 10
            End If
        Else
            If _M_erf <> 0 Then
                _Spalte = _M_erf.ToString
            Else
                Return 0
            End If
        End If

        Select Case _MaterialIndex
            Case 0
                _MRow = 2
            Case 1
                _MRow = 6
        End Select

        ' DataRow.Item with a column name throws ArgumentException when no such column exists, so
        ' every size written to _D or _M_erf must be one of the column names added to the table.
        _SysLaenge = CInt(dsDetanSystem.Tables(_TableName).Rows(_MRow).Item(_Spalte))

        Return _SysLaenge
    End Function

    ''' <summary>
    ''' Same lookup as GetMinStabSysLaenge, but on the maximum rows: 3 for steel and 7 for duplex.
    ''' </summary>
    Private Function GetMaxStabSysLaenge() As Integer
        Dim _SysLaenge As Integer, _MRow As Integer
        Dim _Spalte As String

        Dim _TableName As String = "DetanMasstab"


        If _Nd > 0 Then
            If _VollstabOderRohrIndex <> 1 Then
                If _D <> 0 Then
                    _Spalte = _D.ToString
                Else
                    Return 0
                End If
            Else
                _Spalte = 10
            End If
        Else
            If _M_erf <> 0 Then
                _Spalte = _M_erf.ToString
            Else
                Return 0
            End If
        End If

        Select Case _MaterialIndex
            Case 0
                _MRow = 3
            Case 1
                _MRow = 7
        End Select

        _SysLaenge = CInt(dsDetanSystem.Tables(_TableName).Rows(_MRow).Item(_Spalte))

        Return _SysLaenge
    End Function

    ''' <summary>
    ''' Builds the length table: a Name column plus one Double column per thread size from 6 to 95,
    ''' then eleven rows in a fixed order. The length lookups address rows by position, so inserting
    ''' or reordering rows changes which values they read. A 0 in a cell marks a size with no value
    ''' for that row.
    ''' </summary>
    Private Sub SetDetanSystemMasse()
        Dim myFloat As Type = Type.GetType("System.Double")
        Dim myString As Type = Type.GetType("System.String")
        Dim myInt As Type = Type.GetType("System.Int32")

        Dim tableName As String = "DetanMasstab"


        Dim dt As DataTable = New DataTable(tableName)
        dt.Columns.Add("Name", myString)
        dt.Columns.Add("6", myFloat)
        dt.Columns.Add("8", myFloat)
        dt.Columns.Add("10", myFloat)
        dt.Columns.Add("12", myFloat)
        dt.Columns.Add("16", myFloat)
        dt.Columns.Add("20", myFloat)
        dt.Columns.Add("24", myFloat)
        dt.Columns.Add("27", myFloat)
        dt.Columns.Add("30", myFloat)
        dt.Columns.Add("36", myFloat)
        dt.Columns.Add("42", myFloat)
        dt.Columns.Add("48", myFloat)
        dt.Columns.Add("52", myFloat)
        dt.Columns.Add("56", myFloat)
        dt.Columns.Add("60", myFloat)
        dt.Columns.Add("64", myFloat)
        dt.Columns.Add("76", myFloat)
        dt.Columns.Add("85", myFloat)
        dt.Columns.Add("95", myFloat)
        dsDetanSystem.Tables.Add(dt)

        Dim dr As System.Data.DataRow = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "KS_Lochkreis_fi_bei40" : dr("6") = 55.0 : dr("8") = 75.0 : dr("10") = 90.0 : dr("12") = 110.0 : dr("16") = 140.0 : dr("20") = 180.0 : dr("24") = 210.0 : dr("27") = 240.0 : dr("30") = 260.0 : dr("36") = 310.0
        dr("42") = 360.0 : dr("48") = 420.0 : dr("52") = 450.0 : dr("56") = 490.0 : dr("60") = 520.0 : dr("64") = 596.0 : dr("76") = 702.0 : dr("85") = 777.0 : dr("95") = 832.0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "KS_fi_bei40" : dr("6") = 75.0 : dr("8") = 99.0 : dr("10") = 120.0 : dr("12") = 146.0 : dr("16") = 186.0 : dr("20") = 238.0 : dr("24") = 280.0 : dr("27") = 318.0 : dr("30") = 346.0 : dr("36") = 412.0
        dr("42") = 480.0 : dr("48") = 558.0 : dr("52") = 600.0 : dr("56") = 652.0 : dr("60") = 692.0 : dr("64") = 810.0 : dr("76") = 960.0 : dr("85") = 1075.0 : dr("95") = 1150.0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        ' Row 2, the steel minimum read by GetMinStabSysLaenge for MaterialIndex 0.
        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MinStabSysLaenge_Stahl_S460" : dr("6") = 184.0 : dr("8") = 206.0 : dr("10") = 249.0 : dr("12") = 310.0 : dr("16") = 352.0 : dr("20") = 435.0 : dr("24") = 512.0 : dr("27") = 557.0 : dr("30") = 595.0 : dr("36") = 693.0
        dr("42") = 806.0 : dr("48") = 931.0 : dr("52") = 990.0 : dr("56") = 1049.0 : dr("60") = 1152.0 : dr("64") = 1242.0 : dr("76") = 1474.0 : dr("85") = 1634.0 : dr("95") = 1804.0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        ' Row 3, the steel maximum read by GetMaxStabSysLaenge for MaterialIndex 0.
        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MaxStabSysLaenge_Stahl_S460" : dr("6") = 3044.0 : dr("8") = 6051.0 : dr("10") = 6060.0 : dr("12") = 6073.0 : dr("16") = 11935.0 : dr("20") = 11957.0 : dr("24") = 11978.0 : dr("27") = 11990.0 : dr("30") = 11998.0 : dr("36") = 12029.0
        dr("42") = 12070.0 : dr("48") = 12114.0 : dr("52") = 12127.0 : dr("56") = 12140.0 : dr("60") = 12174.0 : dr("64") = 15356.0 : dr("76") = 15432.0 : dr("85") = 15482.0 : dr("95") = 15532.0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MinStabSysLaenge_Edelstahl_A4" : dr("6") = 184.0 : dr("8") = 206.0 : dr("10") = 249.0 : dr("12") = 310.0 : dr("16") = 352.0 : dr("20") = 435.0 : dr("24") = 512.0 : dr("27") = 557.0 : dr("30") = 595.0 : dr("36") = 693.0
        dr("42") = 806.0 : dr("48") = 931.0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MaxStabSysLaenge_Edelstahl_A4" : dr("6") = 3044.0 : dr("8") = 6051.0 : dr("10") = 6060.0 : dr("12") = 6073.0 : dr("16") = 6085.0 : dr("20") = 6107.0 : dr("24") = 6128.0 : dr("27") = 6140.0 : dr("30") = 6148.0 : dr("36") = 6179.0
        dr("42") = 6220.0 : dr("48") = 6264.0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        ' Row 6, the duplex minimum. Its zeros at sizes 6, 27 and from 48 upward make
        ' ValidateStabSysLaenge skip the check for those sizes.
        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MinStabSysLaenge_Duplexstahl" : dr("6") = 0 : dr("8") = 190.0 : dr("10") = 231.0 : dr("12") = 287.0 : dr("16") = 332.0 : dr("20") = 403.0 : dr("24") = 484.0 : dr("27") = 0 : dr("30") = 559.0 : dr("36") = 651.0
        dr("42") = 748.0 : dr("48") = 0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        ' Row 7, the duplex maximum read for MaterialIndex 1.
        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "MaxStabSysLaenge_Duplexstahl" : dr("6") = 0 : dr("8") = 6035.0 : dr("10") = 6042.0 : dr("12") = 6050.0 : dr("16") = 6065.0 : dr("20") = 6076.0 : dr("24") = 6100.0 : dr("27") = 6100.0 : dr("30") = 6113 : dr("36") = 6138.0
        dr("42") = 6162.0 : dr("48") = 0.0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "KS_Lochkreis_fi_bei40_Duplex" : dr("6") = 0 : dr("8") = 76.0 : dr("10") = 93.0 : dr("12") = 112.0 : dr("16") = 150.0 : dr("20") = 184.0 : dr("24") = 212.0 : dr("27") = 0 : dr("30") = 269.0 : dr("36") = 318.0
        dr("42") = 367.0 : dr("48") = 0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "KS_fi_bei40_Duplex" : dr("6") = 0 : dr("8") = 100 : dr("10") = 123.0 : dr("12") = 148.0 : dr("16") = 196.0 : dr("20") = 242.0 : dr("24") = 282 : dr("27") = 0 : dr("30") = 355.0 : dr("36") = 425.5
        dr("42") = 493.5 : dr("48") = 0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

        dr = dsDetanSystem.Tables("DetanMasstab").NewRow()
        dr("Name") = "KreuzmuffenLaenge" : dr("6") = 0 : dr("8") = 0 : dr("10") = 0 : dr("12") = 0 : dr("16") = 142.0 : dr("20") = 166.0 : dr("24") = 200.0 : dr("27") = 222.0 : dr("30") = 242.0 : dr("36") = 284.0
        dr("42") = 0 : dr("48") = 0 : dr("52") = 0 : dr("56") = 0 : dr("60") = 0 : dr("64") = 0 : dr("76") = 0 : dr("85") = 0 : dr("95") = 0
        dsDetanSystem.Tables("DetanMasstab").Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Creates a fresh object in every slot of arrKonfigData, then fills slots 0 to 14 with article
    ''' stem, alias, material letter, surface code, and size and description texts. Slot 15 keeps
    ''' the object's defaults. The texts come from My.Resources and so follow the UI culture current
    ''' at the time of the call.
    ''' </summary>
    Public Sub SetKonfiguratorTabelle()   'ConfigTabellen

        For i As Integer = 0 To arrKonfigData.GetLength(0) - 1
            arrKonfigData(i) = New cDetanKonfigurator()
        Next i

        arrKonfigData(0).ArtikelNummerStamm = "0800.060" : arrKonfigData(0).AliasNummer = "97_" : arrKonfigData(0).Material = "E" : arrKonfigData(0).Oberflaeche = "A4" : arrKonfigData(0).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(0).Bezeichnung = My.Resources.frmResult_ctZugstabSysOhneMuffe
        arrKonfigData(1).ArtikelNummerStamm = "0800.070" : arrKonfigData(1).AliasNummer = "97_" : arrKonfigData(1).Material = "E" : arrKonfigData(1).Oberflaeche = "A4" : arrKonfigData(1).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(1).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit1Muffe
        arrKonfigData(2).ArtikelNummerStamm = "0800.080" : arrKonfigData(2).AliasNummer = "97_" : arrKonfigData(2).Material = "E" : arrKonfigData(2).Oberflaeche = "A4" : arrKonfigData(2).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(2).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit2Muffen
        arrKonfigData(3).ArtikelNummerStamm = "0800.090" : arrKonfigData(3).AliasNummer = "97_" : arrKonfigData(3).Material = "E" : arrKonfigData(3).Oberflaeche = "A4" : arrKonfigData(3).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(3).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit3Muffen
        arrKonfigData(4).ArtikelNummerStamm = "0802.010" : arrKonfigData(4).AliasNummer = "95_" : arrKonfigData(4).Material = "S" : arrKonfigData(4).Oberflaeche = "FV" : arrKonfigData(4).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(4).Bezeichnung = My.Resources.frmResult_ctZugstabSysOhneMuffe
        arrKonfigData(5).ArtikelNummerStamm = "0802.020" : arrKonfigData(5).AliasNummer = "95_" : arrKonfigData(5).Material = "S" : arrKonfigData(5).Oberflaeche = "FV" : arrKonfigData(5).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(5).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit1Muffe
        arrKonfigData(6).ArtikelNummerStamm = "0802.030" : arrKonfigData(6).AliasNummer = "95_" : arrKonfigData(6).Material = "S" : arrKonfigData(6).Oberflaeche = "FV" : arrKonfigData(6).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(6).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit2Muffen
        arrKonfigData(7).ArtikelNummerStamm = "0802.040" : arrKonfigData(7).AliasNummer = "95_" : arrKonfigData(7).Material = "S" : arrKonfigData(7).Oberflaeche = "FV" : arrKonfigData(7).Groesse = My.Resources.frmResult_ctGroesse_Kompl : arrKonfigData(7).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit3Muffen
        arrKonfigData(8).ArtikelNummerStamm = "0805.960" : arrKonfigData(8).AliasNummer = "95_" : arrKonfigData(8).Material = "S" : arrKonfigData(8).Oberflaeche = "FV" : arrKonfigData(8).Groesse = My.Resources.frmResult_ctGroesse_EINZ : arrKonfigData(8).Bezeichnung = My.Resources.frmResult_ctNurZugstab6bis95
        arrKonfigData(9).ArtikelNummerStamm = "0805.980" : arrKonfigData(9).AliasNummer = "97_" : arrKonfigData(9).Material = "E" : arrKonfigData(9).Oberflaeche = "A4" : arrKonfigData(9).Groesse = My.Resources.frmResult_ctGroesse_EINZ : arrKonfigData(9).Bezeichnung = My.Resources.frmResult_ctNurZugstab6bis30
        arrKonfigData(10).ArtikelNummerStamm = "0806.019-00001" : arrKonfigData(10).AliasNummer = "97_051- Dr" : arrKonfigData(10).Material = "E" : arrKonfigData(10).Oberflaeche = "A4" : arrKonfigData(10).Groesse = My.Resources.frmResult_ctGroesse_SK : arrKonfigData(10).Bezeichnung = My.Resources.frmResult_ctDruckstab
        arrKonfigData(11).ArtikelNummerStamm = "0806.029-00001" : arrKonfigData(11).AliasNummer = "95_051 Dru" : arrKonfigData(11).Material = "S" : arrKonfigData(11).Oberflaeche = "WB" : arrKonfigData(11).Groesse = My.Resources.frmResult_ctGroesse_SK : arrKonfigData(11).Bezeichnung = My.Resources.frmResult_ctDruckstab
        arrKonfigData(12).ArtikelNummerStamm = "0806.029-00002" : arrKonfigData(12).AliasNummer = "95_051 Dru" : arrKonfigData(12).Material = "S" : arrKonfigData(12).Oberflaeche = "FV" : arrKonfigData(12).Groesse = My.Resources.frmResult_ctGroesse_SK : arrKonfigData(12).Bezeichnung = My.Resources.frmResult_ctDruckstab
        arrKonfigData(13).ArtikelNummerStamm = "0815.010" : arrKonfigData(13).AliasNummer = "97_061" : arrKonfigData(13).Material = "E" : arrKonfigData(13).Oberflaeche = "A4 EP" : arrKonfigData(13).Groesse = My.Resources.frmResult_ctGroesse_EINZ : arrKonfigData(13).Bezeichnung = My.Resources.frmResult_ctKreisscheibe
        arrKonfigData(14).ArtikelNummerStamm = "0815.020" : arrKonfigData(14).AliasNummer = "95_061" : arrKonfigData(14).Material = "S" : arrKonfigData(14).Oberflaeche = "DACR" : arrKonfigData(14).Groesse = My.Resources.frmResult_ctGroesse_EINZ : arrKonfigData(14).Bezeichnung = My.Resources.frmResult_ctKreisscheibe
    End Sub

#End Region

#Region " Standardtabellen Stahl FV/WB Duplex"

    ''' <summary>
    ''' Rebuilds the tension capacity per size position from the current gamma_M0 and gamma_M2. Each
    ''' entry is the smaller of a gross-area yield value and a 0.9-times-ultimate value on a reduced
    ''' area, both divided by 1000. Duplex writes detan_Z_Duplexstahl_ETA, and every other case
    ''' writes detan_Z_Stahl_ETA. Nothing is returned; callers rely only on the field that is
    ''' written.
    ''' </summary>
    Private Function ReCalculate_ETA_table_with_gamma_M0M2() As Double()  'berechnet nach Formeln r.Formeln (unsicher)
        Dim _m As Double, _steigung As Double, _As As Double, _d3 As Double

        ' These locals shadow the fyk and fuk fields, so the table uses the fixed strength bands
        ' below and never the strengths assigned through the properties.
        Dim _fyk As Double = 520
        Dim _fuk As Double = 720

        ' Same material test as ClassCalculation uses next, so the table filled here is the one it
        ' selects.
        If (_Nz > 0 Or _Nd > 0) And MaterialIndex = 1 Then 'DE
            Dim _array_size As Integer = detan_m_Duplexstahl_ETA.GetLength(0)
            Dim _Z1(_array_size - 1) As Double
            Dim _Z0(_array_size - 1) As Double
            Dim _Z_result(_array_size - 1) As Double
            For i As Integer = 0 To _array_size - 1
                _m = detan_m_Duplexstahl_ETA(i) : _steigung = detan_p_Duplexstahl_ETA(i)
                ' _As is the gross area of the nominal diameter. _d3 is an area from the mean of
                ' two reduced diameters, m - 0.6495p and m - 1.2269p. Example M16 with pitch 2:
                ' the gross area is 201.06, the diameters are 14.701 and 13.546, their mean is
                ' 14.124, and _d3 is about 156.7.
                _As = _m ^ 2 * _pi / 4.0 : _d3 = 0.7853981635 * ((_m - 0.6495 * _steigung + (_m - 1.2269 * _steigung)) / 2) ^ 2
                ' Duplex uses 460 and 650 for every size.
                _fyk = 460 : _fuk = 650
                _Z0(i) = _As * _fyk / _gamma_M0
                _Z1(i) = 0.9 * _fuk * _d3 / _gamma_M2
                ' Example M16 duplex with Germany-like gammas 1.0 and 1.25: 201.06*460 = 92488 and
                ' 0.9*650*156.7/1.25 = 73337, so the entry is about 73.3. Position 0 has size 0
                ' and gives 0 when the gammas are non-zero.
                _Z_result(i) = Math.Min(_Z0(i) / 1000, _Z1(i) / 1000)
            Next
            detan_Z_Duplexstahl_ETA = _Z_result
        Else  'EN
            Dim _array_size As Integer = detan_m_Stahl_ETA.GetLength(0)
            Dim _Z1(_array_size - 1) As Double
            Dim _Z0(_array_size - 1) As Double
            Dim _Z_result(_array_size - 1) As Double
            For i As Integer = 0 To _array_size - 1
                _m = detan_m_Stahl_ETA(i) : _steigung = detan_p_Stahl(i)
                _As = _m ^ 2 * _pi / 4.0 : _d3 = 0.7853981635 * ((_m - 0.6495 * _steigung + (_m - 1.2269 * _steigung)) / 2) ^ 2
                ' Steel strength bands by nominal size: up to 12 uses 355/510, above 12 up to 76
                ' uses 520/720, and above 76 uses 470/700. Example M16 with Germany gammas:
                ' 201.06*520/1.0 = 104553 and 0.9*720*156.7/1.25 = 81216, so the entry is about
                ' 81.2.
                If (_m > 12) And (_m <= 76) Then
                    _fyk = 520 : _fuk = 720
                ElseIf (_m > 76) Then
                    _fyk = 470 : _fuk = 700
                Else
                    _fyk = 355 : _fuk = 510
                End If
                _Z0(i) = _As * _fyk / _gamma_M0
                _Z1(i) = 0.9 * _fuk * _d3 / _gamma_M2
                _Z_result(i) = Math.Min(_Z0(i) / 1000, _Z1(i) / 1000)
            Next
            detan_Z_Stahl_ETA = _Z_result

        End If

    End Function

#End Region

#Region " Calculation "

    ''' <summary>
    ''' Runs the whole sizing. It selects tables, clears flags, sizes compression members (thread
    ''' then tube, or solid bar) when Nd is positive, and sizes the tension rod when Nz is positive;
    ''' both blocks run when both loads are positive. It then builds the article number and
    ''' configuration list, runs the length checks and compares results with the preselections.
    ''' detan_m is assigned only inside the first block and read unconditionally afterwards, so at
    ''' least one load must be positive.
    ''' </summary>
    Protected Overrides Sub ClassCalculation()

        'Menü Normen Konfiguration Auslegung Sicherheitsbeiwerte - ist ebenso eingebaut, wie die Anzeige 'in cCalculation_Bemessung.ClassCalculation()

        If (_Nz > 0 Or _Nd > 0) Then    'ETA Zulassung
            ' Must run before the table assignments below, because the steel branch copies
            ' detan_Z_Stahl_ETA, which this call has just recomputed from the current gammas.
            ReCalculate_ETA_table_with_gamma_M0M2()
            If (_Nz > 0 Or _Nd > 0) And (MaterialIndex = 1) Then   'Duplexstahl
                detan_m = detan_m_Duplexstahl_ETA
                detan_p = detan_p_Duplexstahl_ETA

                detan_GewLaenge = detan_GewLaenge_Duplexstahl_ETA
                detan_MinSysLaenge = detan_MinSysLaenge_Duplexstahl_ETA
                ' _gamma_m is replaced by gamma_M1 whenever a load is positive, so the active norm
                ' and material decide the value used in all buckling and section resistances.
                _gamma_m = _gamma_M1
            Else    'Stahl
                detan_m = detan_m_Stahl_ETA
                detan_p = detan_p_Stahl_ETA

                detan_Z_Stahl = detan_Z_Stahl_ETA
                detan_Z_Edelstahl = Nothing

                detan_GewLaenge = detan_GewLaenge_Stahl_ETA
                detan_MinSysLaenge = detan_MinSysLaenge_Stahl_ETA
                _gamma_m = _gamma_M1
            End If

        End If

        ' A custom tube replaces the tube tables with new two-slot arrays, so the standard arrays
        ' stay untouched. Slot 1 gets D_extra and t_extra, and its allowed thread size comes from
        ' a threshold ladder where the last threshold reached wins. For example, D_extra 40
        ' reaches 38.0 but not 44.5 and gets 36.
        If _RohrModus = enRohrModus.sonder Then
            ReDim Rohr_D(1)
            ReDim Rohr_T(1)
            ReDim Rohr_maxGabel(1)
            Rohr_D(1) = D_extra
            Rohr_T(1) = t_extra
            Rohr_maxGabel(1) = 95
            If _D_extra >= 10.2 Then Rohr_maxGabel(1) = 6
            If _D_extra >= 13.5 Then Rohr_maxGabel(1) = 10
            If _D_extra >= 16.0 Then Rohr_maxGabel(1) = 12
            If _D_extra >= 17.2 Then Rohr_maxGabel(1) = 16
            If _D_extra >= 25.0 Then Rohr_maxGabel(1) = 20
            If _D_extra >= 26.9 Then Rohr_maxGabel(1) = 24
            If _D_extra >= 30.0 Then Rohr_maxGabel(1) = 27
            If _D_extra >= 33.7 Then Rohr_maxGabel(1) = 30
            If _D_extra >= 38.0 Then Rohr_maxGabel(1) = 36
            If _D_extra >= 44.5 Then Rohr_maxGabel(1) = 42
            If _D_extra >= 51.0 Then Rohr_maxGabel(1) = 48
            If _D_extra >= 54.0 Then Rohr_maxGabel(1) = 52
            If _D_extra >= 60.3 Then Rohr_maxGabel(1) = 56
            If _D_extra >= 63.5 Then Rohr_maxGabel(1) = 60
            If _D_extra >= 82.5 Then Rohr_maxGabel(1) = 76
            If _D_extra >= 101.6 Then Rohr_maxGabel(1) = 85
            If _D_extra >= 114.3 Then Rohr_maxGabel(1) = 95
        Else
            ' Standard tubes are assigned by reference: the stainless arrays for MaterialIndex 1,
            ' the steel arrays otherwise.
            If _MaterialIndex = 1 Then
                Rohr_D = Rohr_D_Standard_Edelstahl
                Rohr_T = Rohr_T_Standard_Edelstahl
                Rohr_maxGabel = Rohr_maxGabel_Standard_Edelstahl
            Else
                Rohr_D = Rohr_D_Standard_Stahl
                Rohr_T = Rohr_T_Standard_Stahl
                Rohr_maxGabel = Rohr_maxGabel_Standard_Stahl
            End If
        End If

        Dim i As Integer

        ' Clears all 21 flags so only failures of this run remain.
        For i = 0 To 20
            _Fehler_Nr(i) = False
        Next i

        ' Last valid position of the working size table, for example 14 for steel and 9 for
        ' duplex.
        Dim _sizeArr As Integer = detan_m.GetLength(0) - 1

        If _Nd > 0 Then

            If _VollstabOderRohrIndex = 1 Then
                ' Thread search for the tube end. i is raised before use, so the first size
                ' examined is GabelIndex itself, or position 1 when GabelIndex is 0.
                i = _GabelIndex - 1

                If i < 0 Then i = 0

                ' The thread is checked for buckling over twice its thread length. Both ratios
                ' start at 10 so the loop body runs at least once.
                _beta_Gew = 2
                _Sicherheit_R_Gew = 10
                _Sicherheit_R_Fcrd = 10
                ' The loop stops at the first size whose buckling ratio and combined ratio are
                ' both below 1, or once i reaches _sizeArr. A ratio below 1 means the factored
                ' load is less than the resistance.
                While Not (_Sicherheit_R_Gew < 1 And _Sicherheit_R_Fcrd < 1 Or i > _sizeArr - 1)
                    i += 1
                    ' Sizes 6 and 27 are passed over and the ratios keep the previous size's
                    ' values. Since those values already failed the exit test, a passed-over size
                    ' cannot end the search.
                    If detan_m(i) = 6 Or detan_m(i) = 27 Then
                        'Do nothing
                    Else
                        ' Area and second moment use the reduced diameter m - 1.2269p. Example M16
                        ' with pitch 2: the diameter is 13.546, the radius 6.773, the area about
                        ' 144.1 and the radius of gyration 3.387. With thread length 121 the
                        ' buckling length is 242 and the slenderness about 71.5.
                        _AGew = ((detan_m(i) - 1.2269 * detan_p(i)) / 2) ^ 2 * _pi : _IGew = ((detan_m(i) - 1.2269 * detan_p(i)) / 2) ^ 4 * _pi / 4
                        _i_Gew = (_IGew / _AGew) ^ 0.5 : _Sk_Gew = detan_GewLaenge(i) * _beta_Gew : _lambda_k_Gew = _Sk_Gew / _i_Gew

                        Select Case _MaterialIndex
                            Case 0
                                ' Buckling reduction: relative slenderness = slenderness /
                                ' (pi*sqrt(E/fyk)), phi = 0.5*(1 + alpha*(rel - 0.2) + rel^2), and
                                ' kappa = 1/(phi + sqrt(phi^2 - rel^2)), capped at 1. Steel
                                ' threads use alpha 0.49. fyk is the field as last set by the
                                ' caller, a solid-bar run or the tension block.
                                _lambda_a_Gew = _pi * CDbl(_EMod / _fyk) ^ 0.5
                                _lambda_s_k_Gew = _lambda_k_Gew / _lambda_a_Gew
                                _alpha_Gew = 0.49 : _ZW = 0.5 * (1 + _alpha_Gew * (_lambda_s_k_Gew - 0.2) + _lambda_s_k_Gew ^ 2)
                                _kappa_Gew = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k_Gew ^ 2) ^ 0.5)
                                If _kappa_Gew > 1 Then _kappa_Gew = 1
                                _Npld_Gew = _kappa_Gew * _AGew * _fyk / _gamma_m
                                ' Buckling utilisation: Nd scaled by 1000 and by gamma_f, divided
                                ' by the buckling resistance.
                                _Sicherheit_R_Gew = _Nd * 1000 * _gamma_f / _Npld_Gew
                                ' Fcrd is the reciprocal of a tension term, gamma_M2/(As*fuk),
                                ' plus a bending term whose lever (w - b)/2 + nRV/50 acts on the
                                ' elastic modulus dk^3/6 with fyk/gamma_M0. Its ratio on the next
                                ' line uses Nd*1000 without gamma_f.
                                _As = (datan_Flankendurchmesser_ds_Stahl(i) + datan_Kerndurchmesser_dk_Stahl(i)) ^ 2 * Math.PI / 16 : _Wpls = datan_Kerndurchmesser_dk_Stahl(i) ^ 3 / 6 : _Fcrd = (gamma_M2 / (_As * CType(fuk, Double)) + ((datan_w_Stahl(i) - datan_b_Stahl(i)) / 2 + datan_nRV_Stahl(i) / 50) * _gamma_M0 / (_Wpls * CType(fyk, Double))) ^ -1
                                _Sicherheit_R_Fcrd = _Nd * 1000 / _Fcrd
                            Case 1
                                _lambda_a_Gew = _pi * CDbl(_EMod / _fyk) ^ 0.5 : _lambda_s_k_Gew = _lambda_k_Gew / _lambda_a_Gew
                                ' Duplex threads use alpha 0.76 with plateau 0.2 and the duplex
                                ' geometry arrays; otherwise the steps match the steel branch.
                                _alpha_Gew = 0.76 : _lambda_quer = 0.2
                                _ZW = 0.5 * (1 + _alpha_Gew * (_lambda_s_k_Gew - _lambda_quer) + _lambda_s_k_Gew ^ 2)
                                _kappa_Gew = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k_Gew ^ 2) ^ 0.5)
                                If _kappa_Gew > 1 Then _kappa_Gew = 1
                                _Npld_Gew = _kappa_Gew * _AGew * _fyk / _gamma_m
                                _Sicherheit_R_Gew = _Nd * 1000 * _gamma_f / _Npld_Gew
                                _As = (datan_Flankendurchmesser_ds_Duplexstahl(i) + datan_Kerndurchmesser_dk_Duplexstahl(i)) ^ 2 * Math.PI / 16 : _Wpls = datan_Kerndurchmesser_dk_Duplexstahl(i) ^ 3 / 6 : _Fcrd = (gamma_M2 / (_As * CType(fuk, Double)) + ((datan_w_Duplexstahl(i) - datan_b_Duplexstahl(i)) / 2 + datan_nRV_Duplexstahl(i) / 50) * _gamma_M0 / (_Wpls * CType(fyk, Double))) ^ -1
                                _Sicherheit_R_Fcrd = _Nd * 1000 / _Fcrd
                        End Select
                    End If
                End While

                ' Success needs a buckling ratio of at most 1 and a combined ratio below 1. A
                ' search that reached the last size without both sets flag 2 and zeroes DGew and
                ' its ratio.
                If _Sicherheit_R_Gew <= 1 And _Sicherheit_R_Fcrd < 1 Then
                    ' _P keeps the pitch for the stress area computed after the tube search.
                    _DGew = detan_m(i) : _P = detan_p(i)
                    Select Case _MaterialIndex
                        Case 1
                            If i <= _sizeArr Then
                                _Nz_res = detan_Z_Duplexstahl_ETA(i)
                            Else
                                _Nz_res = 0
                            End If
                        Case 0
                            ' After the loop i is at most _sizeArr, so the table value at the
                            ' chosen size is taken.
                            If i <= _sizeArr Then
                                _Nz_res = detan_Z_Stahl(i)
                            Else
                                _Nz_res = 0
                            End If
                    End Select
                    ' With a tube preselected, a thread larger than that tube's largest allowed
                    ' size is rejected with flag 4. A sonder tube reads slot 1.
                    If _RohrIndex > 0 Then
                        Dim _maxGabel As Double
                        If _RohrModus = enRohrModus.sonder Then
                            _maxGabel = Rohr_maxGabel(1)
                        Else
                            _maxGabel = Rohr_maxGabel(_RohrIndex)
                        End If
                        If _DGew > _maxGabel Then _DGew = 0 : _Sicherheit_R_Gew = 0 : _Fehler_Nr(4) = True
                    End If
                    ' Duplex threads above 42 are rejected with flag 3.
                    If _MaterialIndex = 1 Then
                        If _DGew > 42 Then _DGew = 0 : _Sicherheit_R_Gew = 0 : _Fehler_Nr(3) = True
                    End If
                Else
                    _DGew = 0 : _Sicherheit_R_Gew = 0 : _Fehler_Nr(2) = True
                End If

                ' Tube search: the buckling length is the full system length.
                _beta = 1
                _Sk = _Sl * _beta

                i = _RohrIndex - 1
                If i < 0 Then i = 0

                ' _mWS starts at 36 and then holds the allowed thread size of the tube just
                ' examined. The loop ends once a tube has a ratio below 1 and allows at least
                ' DGew, or the tubes run out.
                _Sicherheit_R = 10 : Dim _mWS As Integer = 36
                ' Length minus 2 lets i, raised before use, reach the last slot. For sonder, i 0
                ' with limit 0 gives exactly one pass, at slot 1.
                Dim _rohrSizeArr As Integer = Rohr_D.GetLength(0) - 2
                If _RohrModus = enRohrModus.sonder Then
                    i = 0 : _rohrSizeArr = i
                    ' Slot 1 is rewritten with the custom tube and the same threshold ladder as at
                    ' the top of the method, so the loop evaluates that tube alone.
                    Rohr_D(i + 1) = _D_extra
                    Rohr_T(i + 1) = _t_extra
                    If _D_extra >= 10.2 Then Rohr_maxGabel(i + 1) = 6
                    If _D_extra >= 13.5 Then Rohr_maxGabel(i + 1) = 10
                    If _D_extra >= 16.0 Then Rohr_maxGabel(i + 1) = 12
                    If _D_extra >= 17.2 Then Rohr_maxGabel(i + 1) = 16
                    If _D_extra >= 25.0 Then Rohr_maxGabel(i + 1) = 20
                    If _D_extra >= 26.9 Then Rohr_maxGabel(i + 1) = 24
                    If _D_extra >= 30.0 Then Rohr_maxGabel(i + 1) = 27
                    If _D_extra >= 33.7 Then Rohr_maxGabel(i + 1) = 30
                    If _D_extra >= 38.0 Then Rohr_maxGabel(i + 1) = 36
                    If _D_extra >= 44.5 Then Rohr_maxGabel(i + 1) = 42
                    If _D_extra >= 51.0 Then Rohr_maxGabel(i + 1) = 48
                    If _D_extra >= 54.0 Then Rohr_maxGabel(i + 1) = 52
                    If _D_extra >= 60.3 Then Rohr_maxGabel(i + 1) = 56
                    If _D_extra >= 63.5 Then Rohr_maxGabel(i + 1) = 60
                    If _D_extra >= 82.5 Then Rohr_maxGabel(i + 1) = 76
                    If _D_extra >= 101.6 Then Rohr_maxGabel(i + 1) = 85
                    If _D_extra >= 114.3 Then Rohr_maxGabel(i + 1) = 95
                End If
                While Not (_Sicherheit_R < 1 And _mWS >= _DGew Or i > _rohrSizeArr)
                    i += 1
                    ' Ring section from outer diameter D and inner diameter D - 2T. Example D
                    ' 60.3, T 2.9: the inner diameter is 54.5, the area about 522.9, the second
                    ' moment about 215900 and the radius of gyration about 20.3.
                    _AStab = ((Rohr_D(i)) ^ 2 - (Rohr_D(i) - 2 * Rohr_T(i)) ^ 2) * _pi / 4
                    _IStab = ((Rohr_D(i)) ^ 4 - (Rohr_D(i) - 2 * Rohr_T(i)) ^ 4) * _pi / 64
                    _i_Stab = (_IStab / _AStab) ^ 0.5 : _lambda_k = _Sk / _i_Stab

                    Select Case _MaterialIndex
                        Case 0
                            ' Steel tubes use alpha 0.21 with plateau 0.2.
                            _lambda_a = _pi * CType(_EMod / _fyk, Double) ^ 0.5
                            _lambda_s_k = _lambda_k / _lambda_a
                            _alpha = 0.21 : _ZW = 0.5 * (1 + _alpha * (_lambda_s_k - 0.2) + _lambda_s_k ^ 2)
                            _kappa = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k ^ 2) ^ 0.5)
                            If _kappa > 1 Then _kappa = 1
                            _Npld = _kappa * _AStab * _fyk / _gamma_m : _Sicherheit_R = _Nd * 1000 * _gamma_f / _Npld
                        Case 1
                            _lambda_a = _pi * CType(_EMod / _fyk, Double) ^ 0.5 : _lambda_s_k = _lambda_k / _lambda_a
                            ' Duplex tubes use alpha 0.49 with plateau 0.4.
                            _alpha = 0.49 : _lambda_quer = 0.4
                            _ZW = 0.5 * (1 + _alpha * (_lambda_s_k - _lambda_quer) + _lambda_s_k ^ 2)
                            _kappa = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k ^ 2) ^ 0.5)
                            If _kappa > 1 Then _kappa = 1
                            _Npld = _kappa * _AStab * _fyk / _gamma_m : _Sicherheit_R = _Nd * 1000 * _gamma_f / _Npld
                    End Select
                    ' Read after the checks, so the loop test compares this tube's allowed thread
                    ' size with DGew.
                    _mWS = CInt(Rohr_maxGabel(i))
                End While

                'Set values for D and T with first index logged after SK unter 1
                If _Sicherheit_R <= 1 Then
                    ' D and T come from the last tube examined. Without a ratio of at most 1, flag
                    ' 1 is set and D, T and the ratio are zeroed.
                    _D = Rohr_D(i) : _T = Rohr_T(i)
                Else
                    _D = 0 : _T = 0 : _Sicherheit_R = 0 : _Fehler_Nr(1) = True
                End If

                ' _Aw takes the area of the last tube evaluated by the loop.
                _Aw = _AStab
                ' _Asch is the gross area of the thread's nominal size, and _Asp the same
                ' mean-diameter area used in the tension table. DGew 0 makes both 0.
                _Asch = _DGew ^ 2 * _pi / 4 : _Asp = 0.7853981635 * ((_DGew - 0.6495 * _P + (_DGew - 1.2269 * _P)) / 2) ^ 2

                Select Case _MaterialIndex
                    Case 0
                        ' Tube resistance is area times fyk/gamma_m. Thread resistance is the
                        ' smaller of gross yield and 0.9*fuk*Asp/gamma_M2. Both material cases use
                        ' identical formulas.
                        _alpha_w = 1.0 : _sigma_wRd = _alpha_w * CType(_fyk, Double) / _gamma_m : _NRd_WZ = _Aw * _sigma_wRd
                        _NRd_GZ1 = _Asch * _fyk / _gamma_m : _NRd_GZ2 = 0.9 * CType(_fuk, Double) * _Asp / _gamma_M2
                        _NRd_GZ = Math.Min(_NRd_GZ1, _NRd_GZ2)
                    Case 1
                        _alpha_w = 1.0 : _sigma_wRd = _alpha_w * CType(_fyk, Double) / _gamma_m : _NRd_WZ = _Aw * _sigma_wRd
                        _NRd_GZ1 = _Asch * _fyk / _gamma_m : _NRd_GZ2 = 0.9 * CType(_fuk, Double) * _Asp / _gamma_M2
                        _NRd_GZ = Math.Min(_NRd_GZ1, _NRd_GZ2)
                End Select

                ' Nk_Zug becomes the smallest of tube resistance, thread resistance and table
                ' capacity times 1000, and is then divided by gamma_f.
                If _NRd_WZ < _NRd_GZ Then
                    _Nk_Zug = _NRd_WZ
                Else
                    _Nk_Zug = _NRd_GZ
                End If
                If _Nz_res * 1000 < _Nk_Zug Then
                    _Nk_Zug = _Nz_res * 1000
                End If

                _Nk_Zug = _Nk_Zug / _gamma_f
            End If

            If _VollstabOderRohrIndex = 0 Then
                ' Solid-bar search over the full system length, with the same start and advance
                ' rule as the thread search.
                _beta = 1
                _Sk = _Sl * _beta

                i = _GabelIndex - 1

                If i < 0 Then i = 0

                _Sicherheit_R = 10
                While Not (_Sicherheit_R < 1 And _Sicherheit_R_Fcrd < 1 Or i > _sizeArr - 1)
                    i += 1
                    If detan_m(i) = 6 Or detan_m(i) = 27 Then
                        'Do nothing
                    Else
                        ' GabelIndex is overwritten for each candidate and ends at the chosen
                        ' size, which the tension block and later runs start from.
                        _GabelIndex = i
                        ' The fyk and fuk fields are overwritten with the band of the candidate
                        ' size, so their properties show the strengths of the last size examined.
                        ' Sizes 13 to 15 match no steel band and keep the previous values.
                        Select Case _MaterialIndex
                            Case 1
                                _fyk = 460 : _fuk = 650
                            Case 0
                                If detan_m(i) <= 12 Then
                                    _fyk = 355 : _fuk = 510
                                ElseIf detan_m(i) >= 16 And detan_m(i) <= 76 Then
                                    _fyk = 520 : _fuk = 720
                                ElseIf detan_m(i) > 76 Then
                                    _fyk = 470 : _fuk = 700
                                End If
                        End Select
                        ' Full round section with radius of gyration d/4. Example d 20, Sl 1000, E
                        ' 210000, fyk 520: slenderness 200, relative 3.168, phi 6.247, kappa about
                        ' 0.086. The resistance is 0.086*314.16*520/1.1, about 12770, so Nd 10
                        ' with gamma_f 1.35 gives a ratio of about 1.06 and the search moves on.
                        _AStab = (detan_m(i) / 2) ^ 2 * _pi : _IStab = (detan_m(i) / 2) ^ 4 * _pi / 4
                        _i_Stab = (_IStab / _AStab) ^ 0.5 : _lambda_k = _Sk / _i_Stab

                        Select Case _MaterialIndex
                            Case 0
                                _lambda_a = _pi * CType(_EMod / _fyk, Double) ^ 0.5
                                _lambda_s_k = _lambda_k / _lambda_a
                                _alpha = 0.49 : _ZW = 0.5 * (1 + _alpha * (_lambda_s_k - 0.2) + _lambda_s_k ^ 2)
                                _kappa = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k ^ 2) ^ 0.5)
                                If _kappa > 1 Then _kappa = 1
                                _Npld = _kappa * _AStab * _fyk / _gamma_m : _Sicherheit_R = _Nd * 1000 * _gamma_f / _Npld
                                _As = (datan_Flankendurchmesser_ds_Stahl(i) + datan_Kerndurchmesser_dk_Stahl(i)) ^ 2 * Math.PI / 16 : _Wpls = datan_Kerndurchmesser_dk_Stahl(i) ^ 3 / 6 : _Fcrd = (gamma_M2 / (_As * CType(fuk, Double)) + ((datan_w_Stahl(i) - datan_b_Stahl(i)) / 2 + datan_nRV_Stahl(i) / 50) * _gamma_M0 / (_Wpls * CType(fyk, Double))) ^ -1
                                _Sicherheit_R_Fcrd = _Nd * 1000 / _Fcrd
                            Case 1
                                _lambda_a = _pi * CType(_EMod / _fyk, Double) ^ 0.5 : _lambda_s_k = _lambda_k / _lambda_a
                                _alpha = 0.76 : _lambda_quer = 0.2
                                _ZW = 0.5 * (1 + _alpha * (_lambda_s_k - _lambda_quer) + _lambda_s_k ^ 2)
                                _kappa = 1 / (_ZW + (_ZW ^ 2 - lambda_s_k ^ 2) ^ 0.5)
                                If _kappa > 1 Then _kappa = 1
                                _Npld = _kappa * _AStab * _fyk / _gamma_m : _Sicherheit_R = _Nd * 1000 * _gamma_f / _Npld
                                _As = (datan_Flankendurchmesser_ds_Duplexstahl(i) + datan_Kerndurchmesser_dk_Duplexstahl(i)) ^ 2 * Math.PI / 16 : _Wpls = datan_Kerndurchmesser_dk_Duplexstahl(i) ^ 3 / 6 : _Fcrd = (gamma_M2 / (_As * CType(fuk, Double)) + ((datan_w_Duplexstahl(i) - datan_b_Duplexstahl(i)) / 2 + datan_nRV_Duplexstahl(i) / 50) * _gamma_M0 / (_Wpls * CType(fyk, Double))) ^ -1
                                _Sicherheit_R_Fcrd = _Nd * 1000 / _Fcrd
                        End Select
                    End If
                End While

                'Set values for D and T with first index logged after SK unter 1
                If _Sicherheit_R <= 1 And _Sicherheit_R_Fcrd < 1 Then
                    ' T 0 marks a solid bar, and DGew mirrors D so the detail and length code see
                    ' the bar size.
                    _D = detan_m(i) : _DGew = _D : _T = 0
                    Select Case _MaterialIndex
                        Case 1
                            If i <= _sizeArr Then
                                _Nz_res = detan_Z_Duplexstahl_ETA(i)
                            Else
                                _Nz_res = 0
                            End If
                        Case 0
                            If i <= _sizeArr Then
                                _Nz_res = detan_Z_Stahl(i)
                            Else
                                _Nz_res = 0
                            End If
                    End Select
                    If _MaterialIndex = 1 Then
                        ' Duplex bars above 42 are rejected with flag 6.
                        If _D > 42 Then _D = 0 : _DGew = 0 : _Sicherheit_R = 0 : _Fehler_Nr(6) = True
                    End If
                Else
                    ' No size passed both checks, so flag 5 is set and the size is zeroed.
                    _D = 0 : _T = 0 : _DGew = 0 : _Sicherheit_R = 0 : _Fehler_Nr(5) = True
                End If

                ' For solid bars the admissible tension is the table capacity alone, divided by
                ' gamma_f. It is 0 when the search failed.
                _Nk_Zug = _Nz_res * 1000 / _gamma_f
            End If
        End If

        ' Tension sizing compares the factored load Nz*gamma_f with the capacity table. Each scan
        ' runs from the last position down to 1 and overwrites on every match, so the smallest
        ' qualifying position wins. Example Nz 50, gamma_f 1.35 needs 67.5: with Germany gammas
        ' M12 gives about 30.9 and M16 about 81.2, so M16 is chosen.
        If _Nz > 0 Then
            _M_erf = 0 : _Nz_res = 0
            If _GabelIndex = 0 Then
                Select Case _MaterialIndex
                    Case 1
                        For i = _sizeArr To 1 Step -1
                            If detan_Z_Duplexstahl_ETA(i) >= _Nz * _gamma_f Then
                                _M_erf = detan_m(i)
                                _Nz_res = detan_Z_Duplexstahl_ETA(i) : _GabelIndex = i
                            End If
                        Next
                    Case 0
                        For i = _sizeArr To 1 Step -1
                            If detan_Z_Stahl(i) >= _Nz * _gamma_f Then
                                _M_erf = detan_m(i)
                                _Nz_res = detan_Z_Stahl(i) : _GabelIndex = i

                                ' Steel strengths follow the chosen size, using the same bands as
                                ' the table.
                                If detan_m(i) <= 12 Then
                                    _fyk = 355 : _fuk = 510
                                ElseIf detan_m(i) >= 16 And detan_m(i) <= 76 Then
                                    _fyk = 520 : _fuk = 720
                                ElseIf detan_m(i) > 76 Then
                                    _fyk = 470 : _fuk = 700
                                End If
                            End If
                        Next
                End Select
            Else
                Select Case _MaterialIndex
                    Case 1
                        ' A preselected position that is strong enough is kept. Otherwise the full
                        ' scan picks the smallest qualifying position and overwrites GabelIndex.
                        If detan_Z_Duplexstahl_ETA(_GabelIndex) >= _Nz * _gamma_f Then
                            _M_erf = detan_m(_GabelIndex) : _Nz_res = detan_Z_Duplexstahl_ETA(_GabelIndex)
                        Else

                            For i = _sizeArr To 1 Step -1
                                If detan_Z_Duplexstahl_ETA(i) >= _Nz * _gamma_f Then
                                    _M_erf = detan_m(i) : _Nz_res = detan_Z_Duplexstahl_ETA(i) : _GabelIndex = i
                                End If
                            Next
                        End If
                    Case 0
                        If detan_Z_Stahl(_GabelIndex) >= _Nz * _gamma_f Then
                            ' Keeping the preselected position leaves fyk and fuk as they were;
                            ' only the scan below updates them.
                            _M_erf = detan_m(_GabelIndex) : _Nz_res = detan_Z_Stahl(_GabelIndex)
                        Else
                            For i = _sizeArr To 1 Step -1
                                If detan_Z_Stahl(i) >= _Nz * _gamma_f Then
                                    _M_erf = detan_m(i) : _Nz_res = detan_Z_Stahl(i) : _GabelIndex = i

                                    If detan_m(i) <= 12 Then
                                        _fyk = 355 : _fuk = 510
                                    ElseIf detan_m(i) >= 16 And detan_m(i) <= 76 Then
                                        _fyk = 520 : _fuk = 720
                                    ElseIf detan_m(i) > 76 Then
                                        _fyk = 470 : _fuk = 700
                                    End If
                                End If
                            Next
                        End If
                End Select
            End If

            ' No table entry reached the factored load, so flag 7 is set.
            If _M_erf = 0 Then _Fehler_Nr(7) = True
        End If

        ' Runs after sizing because the article number and detail string read D, DGew, T, M_erf
        ' and Sl.
        ArtikelNummer = GetArtikelNummer()

        ' The list variable refers to the same object as the cleared field, so it ends with
        ' exactly one inner list.
        MovexConfig.Clear()
        Dim list As List(Of List(Of DictionaryEntry)) = MovexConfig
        list.Add(GetMovexConfig(Me, ArtikelNummer))

        ' The length-range check covers solid compression bars and every run without positive Nd.
        ' Tube compression gets the tube free-length check instead.
        ErrorSysLaenge = "" : ErrorDruckstabLR = ""
        If _Nd > 0 Then
            If (_VollstabOderRohrIndex = 0) Then      'Vollstab
                ValidateStabSysLaenge()
            End If
        Else
            ValidateStabSysLaenge()
        End If

        If (_Nd > 0) Then
            If _VollstabOderRohrIndex = 1 Then
                ValidateDruckstabLR()
            End If
        End If

        ' Runs last, because it compares the final results with the preselections and may show
        ' dialogs and raise events.
        CheckGabelVorwahl()
    End Sub

#End Region

    ''' <summary>
    ''' Compares the preselected thread and tube texts with the computed ones. On a mismatch it
    ''' shows a modal warning box and raises an event carrying the computed text. Computed texts are
    ''' filled only when the matching Auto flag is off, and no message is built while the computed
    ''' size is 0.
    ''' </summary>
    Private Sub CheckGabelVorwahl()
        Dim _RohrVorwahlMeldung As String = ""
        Dim _GabelVorwahlMeldung As String = ""

        _Gabel_Berechnet = ""
        _RohrDurchm_Berechnet = ""

        If _Nd > 0 Then
            If _VollstabOderRohrIndex = 0 Then  'VollStab
                ' Thread size as plain text, for example 16.0 gives "16", to match the
                ' preselection form.
                If Not _IsGabelAuto Then _Gabel_Berechnet = _DGew.ToString.Trim
                If Not _Gabel_Vorwahl.Equals(_Gabel_Berechnet) Then
                    If Not _DGew = 0 Then
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Title.ToString.ToUpper & vbCrLf
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_GabelVorwahlNichtGueltig & " " & _Gabel_Vorwahl & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_EndLine & vbCrLf
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2 & " " & _Gabel_Berechnet & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine & vbCrLf
                    End If
                End If
                If _GabelVorwahlMeldung <> "" Then
                    Dim msg As String = _GabelVorwahlMeldung
                    MessageBox.Show(msg,
                                    My.Application.Info.ProductName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    RaiseEvent GabelVorwahlNichtGueltig(_Gabel_Berechnet)
                End If

            Else    'Rohr
                If Not _IsRohrAuto Then
                    ' The tube text uses a comma decimal separator with at least one decimal, so
                    ' 60.3 becomes "60,3" and 54 becomes "54,0".
                    _RohrDurchm_Berechnet = _D.ToString.Replace(".", ",").Trim
                    If _RohrDurchm_Berechnet.IndexOf(",") = -1 Then _RohrDurchm_Berechnet &= ",0"
                End If
                If Not _IsGabelAuto Then _Gabel_Berechnet = _DGew.ToString.Trim

                If Not _RohrDurchm_Vorwahl.Equals(_RohrDurchm_Berechnet) Then
                    If Not _D = 0 Then
                        If Not _RohrDurchm_Vorwahl = "D" Then
                            _RohrVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Title.ToString.ToUpper & vbCrLf
                            _RohrVorwahlMeldung &= My.Resources.frmResult_Msg_RohrVorwahlNichtGueltig & " " & _RohrDurchm_Vorwahl & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_EndLine & vbCrLf
                            _RohrVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2 & " " & _RohrDurchm_Berechnet & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine & vbCrLf
                        End If
                    End If
                End If

                If Not _Gabel_Vorwahl.Equals(_Gabel_Berechnet) Then
                    If Not _DGew = 0 Then
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Title.ToString.ToUpper & vbCrLf
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_GabelVorwahlNichtGueltig & " " & _Gabel_Vorwahl & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_EndLine & vbCrLf
                        _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2 & " " & _Gabel_Berechnet & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine & vbCrLf
                    End If
                End If

                ' When no thread was found but the tube text differs, the tube message is shown
                ' (empty if D is 0 or the preselection is "D"). The computed tube is reported, a
                ' new calculation is requested, and the thread message is skipped.
                If _DGew = 0 Then
                    If Not _RohrDurchm_Vorwahl.Equals(_RohrDurchm_Berechnet) Then
                        Dim msg As String = _RohrVorwahlMeldung
                        MessageBox.Show(msg,
                                        My.Application.Info.ProductName,
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Warning)
                        RaiseEvent RohrVorwahlNichtGueltig(_RohrDurchm_Berechnet)
                        RaiseEvent NewCalculationBasedOnInputValuesRequired()
                        Exit Sub
                    End If
                End If

                ' Normal order: the tube message and event first, then the thread message and
                ' event.
                If _RohrVorwahlMeldung <> "" Then
                    Dim msg As String = _RohrVorwahlMeldung
                    MessageBox.Show(msg,
                                    My.Application.Info.ProductName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    RaiseEvent RohrVorwahlNichtGueltig(_RohrDurchm_Berechnet)
                End If
                If _GabelVorwahlMeldung <> "" Then
                    Dim msg As String = _GabelVorwahlMeldung
                    MessageBox.Show(msg,
                                    My.Application.Info.ProductName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
                    RaiseEvent GabelVorwahlNichtGueltig(_Gabel_Berechnet)
                End If
            End If
        Else    'Zugstab
            ' Tension uses M_erf as the computed size and a bar-specific message line.
            If Not _IsGabelAuto Then _Gabel_Berechnet = _M_erf.ToString.Trim
            If Not _Gabel_Vorwahl.Equals(_Gabel_Berechnet) Then
                If Not _M_erf = 0 Then
                    _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Title.ToString.ToUpper & vbCrLf
                    _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_StabVorwahlNichtGueltig & " " & _Gabel_Vorwahl & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_EndLine & vbCrLf
                    _GabelVorwahlMeldung &= My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2 & " " & _Gabel_Berechnet & " mm " & My.Resources.frmResult_Msg_VorwahlNichtGueltig_Line2_EndLine & vbCrLf
                End If
            End If
            If _GabelVorwahlMeldung <> "" Then
                Dim msg As String = _GabelVorwahlMeldung
                MessageBox.Show(msg,
                                My.Application.Info.ProductName,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Warning)
                RaiseEvent GabelVorwahlNichtGueltig(_Gabel_Berechnet)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Chooses an article stem from load type, material, member type, size and finish, then appends
    ''' the detail string between " *" and "*". Steel sizes below 76 and from 76 upward use
    ''' different stems. Steel tubes map each standard diameter to its own stem per finish, and
    ''' other diameters fall to a general stem. A steel tube with another finish keeps an empty stem
    ''' before the suffix.
    ''' </summary>
    Private Function GetArtikelNummer() As String
        Dim _artNum As String

        _artNum = ""
        If (_Nz > 0) Then
            If (_MaterialIndex = 0) Then    'Stahl
                If (M_erf < 76) Then
                    _artNum = "0802.500"
                Else
                    _artNum = "0802.510"
                End If
            Else                        'Edelstahl
                _artNum = "0800.800"
            End If
        ElseIf (_Nd > 0) Then
            If _VollstabOderRohrIndex = 0 Then  'VollStab
                'Entweder ETA berechnet oder besonderer DVP-Stab
                If (_MaterialIndex = 0) Then    'Stahl
                    If (_D < 76) Then
                        _artNum = "0802.500"
                    Else
                        _artNum = "0802.510"
                    End If
                Else                        'Edelstahl
                    _artNum = "0800.800"
                End If
            ElseIf (_VollstabOderRohrIndex = 1) Then
                If (_MaterialIndex = 0) Then    'Stahl
                    If (_MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                        ' Exact Double comparison works because _D is copied from the tube table
                        ' or from D_extra without arithmetic.
                        Select Case _D
                            Case 42.4 : _artNum = "0806.029-00011"
                            Case 54.0 : _artNum = "0806.029-00012"
                            Case 60.3 : _artNum = "0806.029-00013"
                            Case 76.1 : _artNum = "0806.029-00014"
                            Case 88.9 : _artNum = "0806.029-00015"
                            Case 114.3 : _artNum = "0806.029-00016"
                            Case Else : _artNum = "0806.029-00001"
                        End Select
                    ElseIf (_MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                        Select Case _D
                            Case 42.4 : _artNum = "0806.029-00021"
                            Case 54.0 : _artNum = "0806.029-00022"
                            Case 60.3 : _artNum = "0806.029-00023"
                            Case 76.1 : _artNum = "0806.029-00024"
                            Case 88.9 : _artNum = "0806.029-00025"
                            Case 114.3 : _artNum = "0806.029-00026"
                            Case Else : _artNum = "0806.029-00002"
                        End Select
                    End If 'feuerverzinkt
                Else                        'Edelstahl
                    _artNum = "0806.019-00004"
                End If


            End If 'Rohr

        End If 'Nz oder Nd

        ' The suffix depends on Nd alone, so a run with both loads gets the compression detail.
        If _Nd > 0 Then 'Druck
            _artNum &= " *" & GetDetailString_Druckstab(Me) & "*"
        Else
            _artNum &= " *" & GetDetailString_Zugstab(Me) & "*"
        End If

        Return _artNum
    End Function

    ''' <summary>
    ''' Returns True and sets ErrorDruckstabLR when the plain tube length between the two end pieces
    ''' is at most twice the tube diameter. Each end piece is a fixed length per thread size plus
    ''' half the diameter difference divided by the tangent of a fixed angle.
    ''' </summary>
    Private Function ValidateDruckstabLR() As Boolean
        ValidateDruckstabLR = False : ErrorDruckstabLR = ""

        If _VollstabOderRohrIndex = 1 Then
            Dim _BLange As Double, _BrennschnittLange As Double

            Select Case _DGew
                Case 6
                    ' Example DGew 16, D 60.3, Sl 1000: (60.3 - 16)/2 = 22.15, divided by about
                    ' 0.2679, gives 82.7. The free length is then 1000 - 2*(123.5 + 82.7) = 587.6,
                    ' above 120.6, so no error is raised.
                    _BLange = _Sl - 2 * (64.8 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 42.3 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 8
                    _BLange = _Sl - 2 * (72.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 47.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 10
                    _BLange = _Sl - 2 * (84.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 54.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 12
                    _BLange = _Sl - 2 * (108.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 72.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 16
                    _BLange = _Sl - 2 * (123.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 81.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 20
                    _BLange = _Sl - 2 * (149.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 95.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 24
                    _BLange = _Sl - 2 * (177 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 42.3 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 27
                    _BLange = _Sl - 2 * (193.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 123.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 30
                    _BLange = _Sl - 2 * (203.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 129.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 36
                    _BLange = _Sl - 2 * (237.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 147.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 42
                    _BLange = _Sl - 2 * (273.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 163.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 48
                    _BLange = _Sl - 2 * (313.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 181.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 52
                    _BLange = _Sl - 2 * (336.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 198.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 56
                    _BLange = _Sl - 2 * (359.5 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 215.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 60
                    _BLange = _Sl - 2 * (389.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = 227.0 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 76
                    ' From size 76 upward, each end length is built from a size-specific base plus
                    ' _BSW plus 10.
                    Dim _BSW As Double = 302.0
                    _BLange = _Sl - 2 * (216.0 + _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 85
                    Dim _BSW As Double = 340.0
                    _BLange = _Sl - 2 * (241.0 + _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
                Case 95
                    Dim _BSW As Double = 420.0
                    _BLange = _Sl - 2 * (266.0 + _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667))
                    _BrennschnittLange = _BSW + 10 + (_D - _DGew) / 2 / Tan(0.2617916666666667)
            End Select

            ' A DGew not listed in the cases, such as 0 after a failed thread search, leaves
            ' _BLange at 0. That is at most 2*D for any non-negative D, so the check reports an
            ' error.
            If _BLange <= 2 * _D Then
                ValidateDruckstabLR = True
            End If
        End If

        If ValidateDruckstabLR = True Then
            ErrorDruckstabLR = " " & My.Resources.frmResult_calcFehler_DruckstabLR
        Else
            ErrorDruckstabLR = ""
        End If
    End Function

    ''' <summary>
    ''' Builds the tension detail text: material code, finish code, M plus a two-digit size, the
    ''' localized bar word, then the rounded system length in the form L (GS-L-GS). Example M_erf 8,
    ''' walzblank, Sl 1499.6 gives "...-WB-M08-&lt;bar word&gt;-1500 (GS-1500-GS)". It returns an
    ''' empty text unless Nz is positive.
    ''' </summary>
    Private Function GetDetailString_Zugstab(ByVal calculationObj As cCalculation_Bemessung) As String
        'WB-S16.0-520-Z30.0-GS-M16-GS
        'WB-Material-Z{Nres}-Sl{Sl}-(GS-Sl-GS)
        If Not calculationObj.Nz > 0 Then Return ""

        Dim _detail As String = ""

        'Hashtable zur Übersetzung von Variablen der deutschen Sprache in die gewüschte Sprache
        Dim ht As New Hashtable()
        ht.Add("DETAN-S", "DETAN-S")
        ht.Add("DETAN-E", "DETAN-E")
        ht.Add("DETAN-D", "DETAN-D")

        ht.Add("WB", "WB")
        ht.Add("FV", "FV")
        ht.Add("P", "P")
        ht.Add("EP", "EP")
        ht.Add("SP", "SP")
        ht.Add("HP", "HP")
        ht.Add("M", "M")
        ht.Add("STAB", My.Resources.frmResult_STAB)
        ht.Add("GS", "GS")
        ht.Add("MO", "MO")
        ht.Add("MS", "MS")
        ht.Add("KS", "KS")
        ht.Add("KRZ", "KRZ")
        ht.Add("ROHR", My.Resources.frmResult_ROHR)
        ht.Add("D", "D")
        ht.Add("T", "T")

        ht.Add("1.4404/DIN18800", "1.4404/DIN18800")
        ht.Add("S355/DIN18800", "S355/DIN18800")

        ht.Add("S355/EC3", "S355/EC3")
        ht.Add("1.4404/EC3", "1.4404/EC3")

        With calculationObj
            If (.MaterialIndex = 1) Then _detail += ht("DETAN-D")
            If (.MaterialIndex = 0) Then _detail += ht("DETAN-S")

            _detail &= "-"
            If (._MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                _detail += ht("WB")
            ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                _detail += ht("FV")
            ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.poliert) Then
                _detail += ht("P")
            ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.handpoliert) Then
                _detail += ht("HP")
            ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.elektropoliert) Then
                _detail += ht("EP")
            ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.satinpoliert) Then
                _detail += ht("SP")
            End If

            _detail &= "-"
            Dim _MZahl As String
            ' Sizes below 10 get a leading zero, so 8 gives M08.
            If (.M_erf < 10) Then
                _MZahl = "0" & .M_erf.ToString
            Else
                _MZahl = .M_erf.ToString
            End If
            _detail += ht("M") + _MZahl

            _detail &= "-"
            _detail += ht("STAB")

            _detail += "-"
            ' F0 rounds to a whole number and formats with the current culture.
            _detail += String.Format("{0:F0}", .Sl)
            _detail += " ("
            _detail += ht("GS")
            _detail += "-"
            _detail += String.Format("{0:F0}", .Sl)
            _detail += "-"
            _detail += ht("GS")
            _detail += ")"
        End With

        Return _detail
    End Function
    ''' <summary>
    ''' Same pattern for compression. Solid bars use D as the size. Tubes start with a material and
    ''' norm code, use DGew as the size and append the tube as D and T with one decimal. Any
    ''' VollstabOderRohrIndex other than 0 or 1 returns an empty text.
    ''' </summary>
    Private Function GetDetailString_Druckstab(ByVal calculationObj As cCalculation_Bemessung) As String
        'Vollstab:  WB-S16.0-520-Z30.0-GS-M16-GS
        'WB-Material-Z{Nres}-Sl{Sl}
        'Rohr:      DETAN-D/EN-WB-ROHR-D42.0/T2.0-0066-(GS-0066-GS)

        If Not calculationObj.Nd > 0 Then Return ""

        Dim _detail As String = ""

        'Hashtable zur Übersetzung von Variablen der deutschen Sprache in die gewüschte Sprache
        Dim ht As New Hashtable()
        ht.Add("DETAN-S", "DETAN-S")
        ht.Add("DETAN-E", "DETAN-E")
        ht.Add("DETAN-D", "DETAN-D")

        ht.Add("WB", "WB")
        ht.Add("FV", "FV")
        ht.Add("P", "P")
        ht.Add("EP", "EP")
        ht.Add("SP", "SP")
        ht.Add("HP", "HP")
        ht.Add("M", "M")
        ht.Add("STAB", My.Resources.frmResult_STAB)
        ht.Add("GS", "GS")
        ht.Add("MO", "MO")
        ht.Add("MS", "MS")
        ht.Add("KS", "KS")
        ht.Add("KRZ", "KRZ")
        ht.Add("ROHR", My.Resources.frmResult_ROHR)
        ht.Add("D", "D")
        ht.Add("T", "T")

        ht.Add("1.4404/DIN18800", "1.4404/DIN18800")
        ht.Add("S355/DIN18800", "S355/DIN18800")

        ht.Add("S355/EC3", "S355/EC3")
        ht.Add("1.4404/EC3", "1.4404/EC3")

        ht.Add("DETAN-S/EC3", "DETAN-S/EC3")
        ht.Add("DETAN-D/EC3", "DETAN-D/EC3")

        With calculationObj
            If .VollstabOderRohrIndex = 0 Then  'VollStab
                'Entweder ETA berechnet oder besonderer DVP-Stab

                If (.MaterialIndex = 0) Then _detail += ht("DETAN-S")    'Stahl
                If (.MaterialIndex = 1) Then _detail += ht("DETAN-D")    'Edelstahl

                _detail &= "-"
                If (._MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                    _detail += ht("WB")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                    _detail += ht("FV")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.poliert) Then
                    _detail += ht("P")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.handpoliert) Then
                    _detail += ht("HP")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.elektropoliert) Then
                    _detail += ht("EP")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.satinpoliert) Then
                    _detail += ht("SP")
                End If

                _detail &= "-"

                Dim _MZahl As String
                ' D is a Double, so 8.0 formats as "8" and becomes M08.
                If (.D < 10) Then
                    _MZahl = "0" & .D.ToString
                Else
                    _MZahl = .D.ToString
                End If
                _detail += ht("M") + _MZahl

                _detail &= "-"
                _detail += ht("STAB")

                _detail += "-"
                _detail += String.Format("{0:F0}", .Sl)
                _detail += " ("
                _detail += ht("GS")
                _detail += "-"
                _detail += String.Format("{0:F0}", .Sl)
                _detail += "-"
                _detail += ht("GS")
                _detail += ")"

            ElseIf .VollstabOderRohrIndex = 1 Then    'Rohr
                If (.MaterialIndex = 0) Then _detail += ht("S355/EC3")      'Stahl
                If (.MaterialIndex = 1) Then _detail += ht("1.4404/EC3")    'Edelstahl

                _detail &= "-"


                If (._MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                    _detail += ht("WB")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                    _detail += ht("FV")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.poliert) Then
                    _detail += ht("P")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.elektropoliert) Then
                    _detail += ht("EP")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.satinpoliert) Then
                    _detail += ht("SP")
                ElseIf (._MatAusfuehrung = enMaterialAusfuehrung.handpoliert) Then
                    _detail += ht("HP")
                End If

                _detail &= "-"
                Dim _MZahlGew As String
                If (.DGew < 10) Then
                    _MZahlGew = "0" & .DGew.ToString
                Else
                    _MZahlGew = .DGew.ToString
                End If
                _detail += ht("M") + _MZahlGew
                _detail &= "-"
                _detail += ht("ROHR")
                _detail &= "-"
                ' Example D 60.3, T 2.9 gives D60.3/T2.9 under a culture with a dot separator; F1
                ' follows the current culture.
                _detail += ht("D") & String.Format("{0:F1}", .D) & "/" & ht("T") + String.Format("{0:F1}", .T)
                _detail &= "-"
                _detail += String.Format("{0:F0}", .Sl)
                _detail += " ("
                _detail += ht("GS")
                _detail += "-"
                _detail += String.Format("{0:F0}", .Sl)
                _detail += "-"
                _detail += ht("GS")
                _detail += ")"
            Else
                Return ""
            End If
        End With
        Return _detail
    End Function

    ''' <summary>
    ''' Dispatches on Nz alone, so any run without positive Nz, including one with no load, goes to
    ''' the compression builder.
    ''' </summary>
    Private Function GetMovexConfig(ByVal calculationObj As cCalculation_Bemessung, ByVal artikelBezeichnung As String) As List(Of DictionaryEntry)
        If calculationObj.Nz > 0 Then
            Return GetMovexConfig_Zugstab(calculationObj, artikelBezeichnung)
        Else
            Return GetMovexConfig_Druckstab(calculationObj, artikelBezeichnung)
        End If
    End Function

    ''' <summary>
    ''' Builds ordered key/value pairs: article text, quantity, a material entry, an extra set entry
    ''' for sizes from 76 up, the size as M plus two digits, a surface code for four finishes, fixed
    ''' entries, the rounded system length and the customer text. Elektropoliert and satinpoliert
    ''' produce no surface entry.
    ''' </summary>
    Private Function GetMovexConfig_Zugstab(ByVal calculationObj As cCalculation_Bemessung, ByVal artikelBezeichnung As String) As List(Of DictionaryEntry)
        'WB-S16.0-520-Z30.0-GS-M16-GS
        'WB-Material-Z{Nres}-Sl{Sl}-(GS-Sl-GS)
        If Not calculationObj.Nz > 0 Then Return Nothing

        Dim list As New List(Of DictionaryEntry)()

        With calculationObj
            list.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))      'Artikelnummer
            list.Add(New DictionaryEntry("Stueck", .Stueck))                 'Stückzahl
            If (.MaterialIndex = 0) Then
                list.Add(New DictionaryEntry("DTT95", "S460"))              'Table
            ElseIf (.MaterialIndex = 1) Then
                list.Add(New DictionaryEntry("DTT97", "E"))              'Table
            End If

            If (.M_erf >= 76) Then
                list.Add(New DictionaryEntry("DTSET", "UNMONTIERT"))          'Set
            End If

            Dim _MZahl As String
            If (.M_erf < 10) Then
                _MZahl = "0" & .M_erf.ToString
            Else
                _MZahl = .M_erf.ToString
            End If
            list.Add(New DictionaryEntry("DTDMS", "M" & _MZahl))             'Damestr

            If (.MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                list.Add(New DictionaryEntry("DTOBF", "1"))              'Oberfläche
            ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                list.Add(New DictionaryEntry("DTOBF", "3"))              'Oberfläche
            ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.poliert) Then
                list.Add(New DictionaryEntry("DTOBF", "5"))              'Oberfläche
            ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.handpoliert) Then
                list.Add(New DictionaryEntry("DTOBF", "6"))              'Oberfläche
            End If

            list.Add(New DictionaryEntry("DTGST", "R/L"))                'Gabelst
            ' The cross entry is added only below 76, the complement of the set entry above.
            If (.M_erf < 76) Then
                list.Add(New DictionaryEntry("DTKRZ", "0"))              'Krzstab
            End If

            list.Add(New DictionaryEntry("DTANZ", "0"))                  'Anzahlbohr
            list.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", .Sl)))                  'Systemlänge
            list.Add(New DictionaryEntry("DT351", .KdnPraegung))                  'Sonder/Traglast
        End With

        Return list
    End Function

    ''' <summary>
    ''' Solid bars get the same entries as tension, with D as the size. Tubes get only article,
    ''' quantity and text. Other member types, and runs without positive Nd, return Nothing.
    ''' </summary>
    Private Function GetMovexConfig_Druckstab(ByVal calculationObj As cCalculation_Bemessung, ByVal artikelBezeichnung As String) As List(Of DictionaryEntry)
        'Vollstab:  WB-S16.0-520-Z30.0-GS-M16-GS
        'WB-Material-Z{Nres}-Sl{Sl}
        'Rohr:      DETAN-D/EN-WB-ROHR-D42.0/T2.0-0066-(GS-0066-GS)

        If Not calculationObj.Nd > 0 Then Return Nothing

        Dim list As New List(Of DictionaryEntry)()

        With calculationObj
            If .VollstabOderRohrIndex = 0 Then  'VollStab
                'Entweder ETA berechnet oder besonderer DVP-Stab
                list.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))      'Artikelnummer
                list.Add(New DictionaryEntry("Stueck", .Stueck))                 'Stückzahl

                If (.MaterialIndex = 0) Then    'Stahl
                    list.Add(New DictionaryEntry("DTT95", "S460"))              'Table
                ElseIf (.MaterialIndex = 1) Then                            'Edelstahl
                    list.Add(New DictionaryEntry("DTT97", "E"))              'Table
                End If

                If (.D >= 76) Then
                    list.Add(New DictionaryEntry("DTSET", "UNMONTIERT"))          'Set
                End If

                Dim _MZahl As String
                If (.D < 10) Then
                    _MZahl = "0" & .D.ToString
                Else
                    _MZahl = .D.ToString
                End If
                list.Add(New DictionaryEntry("DTDMS", "M" & _MZahl))             'Damestr

                If (.MatAusfuehrung = enMaterialAusfuehrung.walzblank) Then
                    list.Add(New DictionaryEntry("DTOBF", "1"))              'Oberfläche
                ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.feuerverzinkt) Then
                    list.Add(New DictionaryEntry("DTOBF", "3"))              'Oberfläche
                ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.poliert) Then
                    list.Add(New DictionaryEntry("DTOBF", "5"))              'Oberfläche
                ElseIf (.MatAusfuehrung = enMaterialAusfuehrung.handpoliert) Then
                    list.Add(New DictionaryEntry("DTOBF", "6"))              'Oberfläche
                End If

                list.Add(New DictionaryEntry("DTGST", "R/L"))                'Gabelst
                If (.D < 76) Then
                    list.Add(New DictionaryEntry("DTKRZ", "0"))              'Krzstab
                End If

                list.Add(New DictionaryEntry("DTANZ", "0"))                  'Anzahlbohr
                list.Add(New DictionaryEntry("DTSL0", String.Format("{0:F0}", .Sl)))                  'Systemlänge
                list.Add(New DictionaryEntry("DT351", .KdnPraegung))                  'Sonder/Traglast

            ElseIf .VollstabOderRohrIndex = 1 Then    'Rohr
                list.Add(New DictionaryEntry("ArtNum", artikelBezeichnung))      'Artikelnummer
                list.Add(New DictionaryEntry("Stueck", .Stueck))                 'Stückzahl
                list.Add(New DictionaryEntry("Stabtext", .KdnPraegung))          'Stabtext
            Else
                Return Nothing
            End If
        End With

        Return list
    End Function

    Private Sub cCalculation_Bemessung_IsCalculated() Handles MyBase.IsCalculated
    End Sub

#Region " Events "

    ''' <summary>
    ''' Raised by CheckGabelVorwahl with the computed thread size text.
    ''' </summary>
    Public Event GabelVorwahlNichtGueltig(ByVal CalcValue As String)
    ''' <summary>
    ''' Raised with the computed tube diameter in comma form.
    ''' </summary>
    Public Event RohrVorwahlNichtGueltig(ByVal CalcValue As String)
    ''' <summary>
    ''' Raised only when no thread was found and the tube text differs, just before
    ''' CheckGabelVorwahl returns early.
    ''' </summary>
    Public Event NewCalculationBasedOnInputValuesRequired()

#End Region
End Class
