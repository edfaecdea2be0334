' Holds the input and rule data for a Detan rod-system calculation and checks a cross brace
' (Kreuzverband) configuration for errors. The constructor fills arrKonfigData with fixed article
' entries and adds a table of per-diameter dimensions to dsDetanSystem. ChceckForErrors_KV reads
' PositionData.DetanConfig.Kreuzverband and clears liFehlerMeldungen. It then records zero height
' or width and runs only the angle or part-length check that matches the connection type, storing
' each result in a public KV_ flag. The part-length check reads KV_Diagonale and limits from
' _DetanValidierung, so the diagonal must be stored before it runs, as ChceckForErrors_KV does.
Imports rennerix


Partial Public Class cCalculation_DetanKonfig
    Inherits SellaVia.CalculationBasis


#Region " public Fields "

    ''' <summary>
    ''' Source of every check below: the KV checks read PositionData.DetanConfig.Kreuzverband, not
    ''' the cDataElement passed to them, so this field has to hold the current position before a
    ''' check runs.
    ''' </summary>
    Public PositionData As New cDataElement

    ''' <summary>
    ''' Declared with upper bound 15, so it has 16 slots; SetKonfiguratorTabelle creates an object
    ''' in each slot but sets values only for indexes 0 to 14, leaving slot 15 at its defaults.
    ''' </summary>
    Public arrKonfigData(15) As cDetanKonfigurator      'Fix Angabe
    Public arlArtikelNummer As New ArrayList


    Public liDetanKomponenten As New List(Of cDetanKomponent)
    ''' <summary>
    ''' Empty until the constructor adds the DetanMasstab table to it through SetDetanSystemMasse.
    ''' </summary>
    Public dsDetanSystem As New DataSet

    ''' <summary>
    ''' Cleared at the start of each check run, so it holds only the messages of the latest run; it
    ''' carries both errors and calcNotice entries, told apart by their error type.
    ''' </summary>
    Public liFehlerMeldungen As New List(Of cCalculationError)

    ' public KS-Felder
    Public arrKV_Winkel(3) As Single
    ''' <summary>
    ''' Diagonal of the cross brace in mm. It is set in ChceckForErrors_KV before it is read by
    ''' IsKVTeilLaengeValid.
    ''' </summary>
    Public KV_Diagonale As Single
    Public KS_Lochkreis_fi_bei40, KS_Aussen_fi_bei40 As Single

    'public MS-Felder
    Public arrMS_StabSysLaengen(3) As Single
    Public arrMS_BolzMuffLaengen(3) As Single
    Public arrMS_NettoStablaengen(3) As Single



    'public MS-KV-Felder TeilLängen
    Public liKV_StabTeilLaengen As New List(Of Single)
    Public liKV_NettoStabLaengen As New List(Of Single)
    Public liMS_StabTeilLaengen As New List(Of Single)
    Public liMS_NettoStabLaengen As New List(Of Single)

    ''' <summary>
    ''' Supplies the minimum and maximum rod lengths, per rod status, material and diameter text,
    ''' that IsKVTeilLaengeValid compares against.
    ''' </summary>
    Private _DetanValidierung As New rennerix.cRenneRix

#End Region

#Region " Events "
    Public Event Calculated_DetanKonfig As Calculated_DetanKonfigEventHandler


#End Region

    ''' <summary>
    ''' Creates a fresh cDetanKonfigurator in every slot first, so the assignments below never hit
    ''' Nothing. Each entry gets an article number stem, alias, material code and surface code as
    ''' fixed text. Size and description come from the resources, so those texts follow the resource
    ''' culture while the codes stay the same.
    ''' </summary>
    Public Sub SetKonfiguratorTabelle()
        'Setzt die Grunddaten des Konfiguartors
        '---------------------------------------------------------
        For i As Integer = 0 To arrKonfigData.GetLength(0) - 1
            arrKonfigData(i) = New cDetanKonfigurator
        Next

        ' Indexes 0 to 3 share material E, surface A4 and alias 97_, and differ only in stem and
        ' in the description, which goes from no coupler up to three couplers.
        arrKonfigData(0).ArtikelNummerStamm = "0800.060"
        arrKonfigData(0).AliasNummer = "97_"
        arrKonfigData(0).Material = "E"
        arrKonfigData(0).Oberflaeche = "A4"
        arrKonfigData(0).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(0).Bezeichnung = My.Resources.frmResult_ctZugstabSysOhneMuffe

        arrKonfigData(1).ArtikelNummerStamm = "0800.070"
        arrKonfigData(1).AliasNummer = "97_"
        arrKonfigData(1).Material = "E"
        arrKonfigData(1).Oberflaeche = "A4"
        arrKonfigData(1).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(1).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit1Muffe

        arrKonfigData(2).ArtikelNummerStamm = "0800.080"
        arrKonfigData(2).AliasNummer = "97_"
        arrKonfigData(2).Material = "E"
        arrKonfigData(2).Oberflaeche = "A4"
        arrKonfigData(2).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(2).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit2Muffen

        arrKonfigData(3).ArtikelNummerStamm = "0800.090"
        arrKonfigData(3).AliasNummer = "97_"
        arrKonfigData(3).Material = "E"
        arrKonfigData(3).Oberflaeche = "A4"
        arrKonfigData(3).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(3).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit3Muffen

        ' Indexes 4 to 7 repeat the same four descriptions in the same order with material S,
        ' surface FV and alias 95_.
        arrKonfigData(4).ArtikelNummerStamm = "0802.010"
        arrKonfigData(4).AliasNummer = "95_"
        arrKonfigData(4).Material = "S"
        arrKonfigData(4).Oberflaeche = "FV"
        arrKonfigData(4).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(4).Bezeichnung = My.Resources.frmResult_ctZugstabSysOhneMuffe

        arrKonfigData(5).ArtikelNummerStamm = "0802.020"
        arrKonfigData(5).AliasNummer = "95_"
        arrKonfigData(5).Material = "S"
        arrKonfigData(5).Oberflaeche = "FV"
        arrKonfigData(5).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(5).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit1Muffe

        arrKonfigData(6).ArtikelNummerStamm = "0802.030"
        arrKonfigData(6).AliasNummer = "95_"
        arrKonfigData(6).Material = "S"
        arrKonfigData(6).Oberflaeche = "FV"
        arrKonfigData(6).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(6).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit2Muffen

        arrKonfigData(7).ArtikelNummerStamm = "0802.040"
        arrKonfigData(7).AliasNummer = "95_"
        arrKonfigData(7).Material = "S"
        arrKonfigData(7).Oberflaeche = "FV"
        arrKonfigData(7).Groesse = My.Resources.frmResult_ctGroesse_Kompl
        arrKonfigData(7).Bezeichnung = My.Resources.frmResult_ctZugstabSysMit3Muffen

        ' Indexes 8 and 9 are single-rod entries with the EINZ size; 8 uses the S/FV/95_ codes and
        ' 9 the E/A4/97_ codes.
        arrKonfigData(8).ArtikelNummerStamm = "0805.960"
        arrKonfigData(8).AliasNummer = "95_"
        arrKonfigData(8).Material = "S"
        arrKonfigData(8).Oberflaeche = "FV"
        arrKonfigData(8).Groesse = My.Resources.frmResult_ctGroesse_EINZ
        arrKonfigData(8).Bezeichnung = My.Resources.frmResult_ctNurZugstab6bis95

        arrKonfigData(9).ArtikelNummerStamm = "0805.980"
        arrKonfigData(9).AliasNummer = "97_"
        arrKonfigData(9).Material = "E"
        arrKonfigData(9).Oberflaeche = "A4"
        arrKonfigData(9).Groesse = My.Resources.frmResult_ctGroesse_EINZ
        arrKonfigData(9).Bezeichnung = My.Resources.frmResult_ctNurZugstab6bis30

        ' Indexes 10 to 12 all carry the compression rod description and the SK size. Entries 11
        ' and 12 share alias and material and differ only in surface (WB against FV) and stem
        ' suffix.
        arrKonfigData(10).ArtikelNummerStamm = "0806.019-00001"
        arrKonfigData(10).AliasNummer = "97_051- Dr"
        arrKonfigData(10).Material = "E"
        arrKonfigData(10).Oberflaeche = "A4"
        arrKonfigData(10).Groesse = My.Resources.frmResult_ctGroesse_SK
        arrKonfigData(10).Bezeichnung = My.Resources.frmResult_ctDruckstab

        arrKonfigData(11).ArtikelNummerStamm = "0806.029-00001"
        arrKonfigData(11).AliasNummer = "95_051 Dru"
        arrKonfigData(11).Material = "S"
        arrKonfigData(11).Oberflaeche = "WB"
        arrKonfigData(11).Groesse = My.Resources.frmResult_ctGroesse_SK
        arrKonfigData(11).Bezeichnung = My.Resources.frmResult_ctDruckstab

        arrKonfigData(12).ArtikelNummerStamm = "0806.029-00002"
        arrKonfigData(12).AliasNummer = "95_051 Dru"
        arrKonfigData(12).Material = "S"
        arrKonfigData(12).Oberflaeche = "FV"
        arrKonfigData(12).Groesse = My.Resources.frmResult_ctGroesse_SK
        arrKonfigData(12).Bezeichnung = My.Resources.frmResult_ctDruckstab

        ' Indexes 13 and 14 are the circular plate entries: material E with surface A4 EP, and
        ' material S with surface DACR.
        arrKonfigData(13).ArtikelNummerStamm = "0815.010"
        arrKonfigData(13).AliasNummer = "97_061"
        arrKonfigData(13).Material = "E"
        arrKonfigData(13).Oberflaeche = "A4 EP"
        arrKonfigData(13).Groesse = My.Resources.frmResult_ctGroesse_EINZ
        arrKonfigData(13).Bezeichnung = My.Resources.frmResult_ctKreisscheibe

        arrKonfigData(14).ArtikelNummerStamm = "0815.020"
        arrKonfigData(14).AliasNummer = "95_061"
        arrKonfigData(14).Material = "S"
        arrKonfigData(14).Oberflaeche = "DACR"
        arrKonfigData(14).Groesse = My.Resources.frmResult_ctGroesse_EINZ
        arrKonfigData(14).Bezeichnung = My.Resources.frmResult_ctKreisscheibe
    End Sub


    ''' <summary>
    ''' Builds the "DetanMasstab" table: one row per quantity, found by the Name column, and one
    ''' Double column per rod diameter, named by the diameter as text. A row is read with a string
    ''' key such as "30", not a numeric index. Adding the table a second time to the same DataSet
    ''' throws DuplicateNameException, so this runs only from a constructor, once per DataSet.
    ''' </summary>
    Friend Shared Sub SetDetanSystemMasse(ByVal dsDetanSystem As DataSet)
        ' Only the String and Double types are used for the columns below.
        Dim dtStringColumn As Type = Type.GetType("System.String")
        Dim dtIntColumn As Type = Type.GetType("System.Int32")
        Dim dtDoubleColumn As Type = Type.GetType("System.Double")

        ' Nineteen diameter columns, from 6 to 95, follow the Name column; their names are the
        ' only key a reader has for a diameter.
        Dim newTable As New DataTable("DetanMasstab")
        newTable.Columns.Add("Name", dtStringColumn)
        newTable.Columns.Add("6", dtDoubleColumn)
        newTable.Columns.Add("8", dtDoubleColumn)
        newTable.Columns.Add("10", dtDoubleColumn)
        newTable.Columns.Add("12", dtDoubleColumn)
        newTable.Columns.Add("16", dtDoubleColumn)
        newTable.Columns.Add("20", dtDoubleColumn)
        newTable.Columns.Add("24", dtDoubleColumn)
        newTable.Columns.Add("27", dtDoubleColumn)
        newTable.Columns.Add("30", dtDoubleColumn)
        newTable.Columns.Add("36", dtDoubleColumn)
        newTable.Columns.Add("42", dtDoubleColumn)
        newTable.Columns.Add("48", dtDoubleColumn)
        newTable.Columns.Add("52", dtDoubleColumn)
        newTable.Columns.Add("56", dtDoubleColumn)
        newTable.Columns.Add("60", dtDoubleColumn)
        newTable.Columns.Add("64", dtDoubleColumn)
        newTable.Columns.Add("76", dtDoubleColumn)
        newTable.Columns.Add("85", dtDoubleColumn)
        newTable.Columns.Add("95", dtDoubleColumn)

        ' The table is added before any row is built, because each NewRow below is fetched through
        ' dsDetanSystem.Tables by name.
        dsDetanSystem.Tables.Add(newTable)

        Dim newRow As DataRow
        ' Each row below sets all 19 diameter cells, so no cell is left DBNull; integer literals
        ' are stored as Double because of the column type.
        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow

        newRow("Name") = "KS_Lochkreis_fi_bei40"
        newRow("6") = 55
        newRow("8") = 75
        newRow("10") = 90
        newRow("12") = 110
        newRow("16") = 140
        newRow("20") = 180
        newRow("24") = 210
        newRow("27") = 240
        newRow("30") = 260
        newRow("36") = 310
        newRow("42") = 360
        newRow("48") = 420
        newRow("52") = 450
        newRow("56") = 490
        newRow("60") = 520
        newRow("64") = 596
        newRow("76") = 702
        newRow("85") = 777
        newRow("95") = 832

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "KS_fi_bei40"
        newRow("6") = 75
        newRow("8") = 99
        newRow("10") = 120
        newRow("12") = 146
        newRow("16") = 186
        newRow("20") = 238
        newRow("24") = 280
        newRow("27") = 318
        newRow("30") = 346
        newRow("36") = 412
        newRow("42") = 480
        newRow("48") = 558
        newRow("52") = 600
        newRow("56") = 652
        newRow("60") = 692
        newRow("64") = 810
        newRow("76") = 960
        newRow("85") = 1075
        newRow("95") = 1150

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MinStabSysLaenge_Stahl_S460"
        newRow("6") = 184
        newRow("8") = 206
        newRow("10") = 249
        newRow("12") = 310
        newRow("16") = 352
        newRow("20") = 435
        newRow("24") = 512
        newRow("27") = 557
        newRow("30") = 595
        newRow("36") = 693
        newRow("42") = 806
        newRow("48") = 931
        newRow("52") = 990
        newRow("56") = 1049
        newRow("60") = 1152
        newRow("64") = 1242
        newRow("76") = 1474
        newRow("85") = 1634
        newRow("95") = 1804

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MaxStabSysLaenge_Stahl_S460"
        newRow("6") = 3044      'MUSS max 3044 sein da sonst der  Maxle nicht stimmt
        newRow("8") = 6051
        newRow("10") = 6060
        newRow("12") = 6073
        newRow("16") = 12085
        newRow("20") = 12107
        newRow("24") = 12128
        newRow("27") = 12140
        newRow("30") = 12148
        newRow("36") = 12179
        newRow("42") = 12220
        newRow("48") = 12264
        newRow("52") = 12277
        newRow("56") = 12290
        newRow("60") = 12324
        newRow("64") = 15356
        newRow("76") = 15432
        newRow("85") = 15482
        newRow("95") = 15532

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        ' The A4 stainless rows repeat the S460 minimums up to diameter 30. Their maximums match
        ' S460 up to diameter 12 and are lower from 16 on (6085 against 12085 at 16). Every
        ' diameter from 36 up holds 0.
        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MinStabSysLaenge_Edelstahl_A4"
        newRow("6") = 184
        newRow("8") = 206
        newRow("10") = 249
        newRow("12") = 310
        newRow("16") = 352
        newRow("20") = 435
        newRow("24") = 512
        newRow("27") = 557
        newRow("30") = 595
        newRow("36") = 0
        newRow("42") = 0
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MaxStabSysLaenge_Edelstahl_A4"
        newRow("6") = 3044      'MUSS max 3044 sein da sonst der  Maxle nicht stimmt
        newRow("8") = 6051
        newRow("10") = 6060
        newRow("12") = 6073
        newRow("16") = 6085
        newRow("20") = 6107
        newRow("24") = 6128
        newRow("27") = 6140
        newRow("30") = 6148
        newRow("36") = 0
        newRow("42") = 0
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        ' The duplex rows hold 0 at diameters 6, 27 and from 48 up, but carry values at 36 and 42,
        ' unlike the A4 rows.
        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MinStabSysLaenge_Duplexstahl"
        newRow("6") = 0                 'minim is 184
        newRow("8") = 190
        newRow("10") = 231
        newRow("12") = 287
        newRow("16") = 332
        newRow("20") = 403
        newRow("24") = 484
        newRow("27") = 0
        newRow("30") = 559
        newRow("36") = 651
        newRow("42") = 748
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)

        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "MaxStabSysLaenge_Duplexstahl"
        newRow("6") = 0
        ' Several duplex maximums carry a decimal fraction, such as 6034.9 at diameter 8, which
        ' the Double column keeps.
        newRow("8") = 6034.9
        newRow("10") = 6042
        newRow("12") = 6050.4
        newRow("16") = 6065
        newRow("20") = 6076
        newRow("24") = 6100
        newRow("27") = 0
        newRow("30") = 6113
        newRow("36") = 6138
        newRow("42") = 6162 '? nicht im CoCo
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)


        ' The two duplex hole-circle and outer rows follow the same zero pattern as the duplex
        ' length rows; the values 425.5 and 493.5 in the next row again need the Double type.
        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "KS_Lochkreis_fi_bei40_Duplex"
        newRow("6") = 0
        newRow("8") = 76
        newRow("10") = 93
        newRow("12") = 112
        newRow("16") = 150
        newRow("20") = 184
        newRow("24") = 212
        newRow("27") = 0
        newRow("30") = 269
        newRow("36") = 318
        newRow("42") = 367
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)


        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "KS_fi_bei40_Duplex"
        newRow("6") = 0
        newRow("8") = 100
        newRow("10") = 123
        newRow("12") = 148
        newRow("16") = 196
        newRow("20") = 242
        newRow("24") = 282
        newRow("27") = 0
        newRow("30") = 355
        newRow("36") = 425.5
        newRow("42") = 493.5
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)


        ' KreuzmuffenLaenge has values only for diameters 16 to 36 (142 up to 284); every other
        ' diameter holds 0.
        newRow = dsDetanSystem.Tables("DetanMasstab").NewRow
        newRow("Name") = "KreuzmuffenLaenge"
        newRow("6") = 0
        newRow("8") = 0
        newRow("10") = 0
        newRow("12") = 0
        newRow("16") = 142
        newRow("20") = 166
        newRow("24") = 200
        newRow("27") = 222
        newRow("30") = 242
        newRow("36") = 284
        newRow("42") = 0
        newRow("48") = 0
        newRow("52") = 0
        newRow("56") = 0
        newRow("60") = 0
        newRow("64") = 0
        newRow("76") = 0
        newRow("85") = 0
        newRow("95") = 0

        dsDetanSystem.Tables("DetanMasstab").Rows.Add(newRow)
    End Sub


    ''' <summary>
    ''' Field initializers run before this body, so arrKonfigData already has its 16 slots and
    ''' dsDetanSystem exists when the two setup calls fill them.
    ''' </summary>
    Public Sub New()
        SetKonfiguratorTabelle()
        SetDetanSystemMasse(dsDetanSystem)
    End Sub

    Public IsMovexConfigValid As Boolean = False
    ''' <summary>
    ''' The three KV flags start True. Each is rewritten only when ChceckForErrors_KV runs its
    ''' matching check, so a flag for a connection type not used in the latest run keeps its older
    ''' value. ChceckForErrors_KV_bcp reads these flags without recomputing them.
    ''' </summary>
    Public KV_IsKreisscheibewinkelValid As Boolean = True
    Public KV_IsKreuzmuffewinkelValid As Boolean = True
    Public KV_IsTeilLaengeValid As Boolean = True

    ''' <summary>
    ''' Checks the full brace angle, twice the angle between diagonal and width, against 40 degrees
    ''' on both sides. The angle and its complement to 180 must each be at least 40, so only angles
    ''' from 40 to 140 pass. On failure it writes the smaller of the two, with one decimal, into
    ''' sErrorMessage and returns False.
    ''' </summary>
    Private Function IsKreisscheibeWinkelValid(ByRef sErrorMessage As String) As Boolean
        'nur WinkelCheck von KV!!!

        With Me.PositionData.DetanConfig.Kreuzverband
            ' The SizeF only carries width and height as Single; its (1, 1) start values are
            ' overwritten at once.
            Dim sizErrWinkel As New SizeF(1, 1)
            Dim sAktuellWinkel As String
            sizErrWinkel.Width = .Breite
            sizErrWinkel.Height = .Hoehe


            Dim minKVWinkel As Single = 40
            Dim maxKVWinkel As Single = 180

            Dim aktuellerKVWinkel As Single
            ' Example: Hoehe 3000 and Breite 10000 give atan(0.3) = 16.70 degrees, doubled to
            ' 33.4, which fails. Hoehe 10000 and Breite 3000 give 146.6, whose complement 33.4
            ' fails the same way. With Breite 0 and a positive height the Single ratio is
            ' infinite, atan gives 90 degrees, the angle is 180 and its complement 0 fails.
            aktuellerKVWinkel = Math.Atan(sizErrWinkel.Height / sizErrWinkel.Width) * (180 / Math.PI) * 2

            ' When height and width are both 0 the ratio is NaN, both comparisons are False and
            ' the check passes; ChceckForErrors_KV reports the zero values separately.
            If aktuellerKVWinkel < minKVWinkel Or (180 - aktuellerKVWinkel) < minKVWinkel Then

                ' Reports whichever of the two angles is smaller, since that is the side that fell
                ' below the 40 limit.
                If aktuellerKVWinkel < (180 - aktuellerKVWinkel) Then
                    sAktuellWinkel = String.Format("{0:F1}", aktuellerKVWinkel) & " < " & minKVWinkel.ToString

                Else
                    sAktuellWinkel = String.Format("{0:F1}", (180 - aktuellerKVWinkel)) & " < " & minKVWinkel.ToString
                End If
                sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_ErrorMinAngle & " ( " & sAktuellWinkel & " )"
                Return False
            Else
                Return True
            End If

        End With
    End Function

    ''' <summary>
    ''' Computes the same doubled angle as IsKreisscheibeWinkelValid, but tests it directly against
    ''' the range 40 to 140, with separate message resources for too small and too large. Example:
    ''' Hoehe 10000 and Breite 3000 give 146.6, so the message ends with 146.6 &gt; 140.
    ''' </summary>
    Private Function IsKreuzmuffeWinkelValid(ByRef sErrorMessage As String) As Boolean
        With Me.PositionData.DetanConfig.Kreuzverband
            Dim sizErrWinkel As New SizeF(1, 1)
            Dim sAktuellWinkel As String
            sizErrWinkel.Width = .Breite
            sizErrWinkel.Height = .Hoehe


            Dim minKVWinkel As Single = 40
            Dim maxKVWinkel As Single = 140

            Dim aktuellerKVWinkel As Single
            aktuellerKVWinkel = Convert.ToSingle(Math.Atan(sizErrWinkel.Height / sizErrWinkel.Width) * (180 / Math.PI)) * 2

            If aktuellerKVWinkel < minKVWinkel Then
                sAktuellWinkel = String.Format("{0:F1}", aktuellerKVWinkel) & " < " & minKVWinkel.ToString
                sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMinWinkel & " ( " & sAktuellWinkel & " )"
                Return False
            End If

            If aktuellerKVWinkel > maxKVWinkel Then
                sAktuellWinkel = String.Format("{0:F1}", aktuellerKVWinkel) & " > " & maxKVWinkel.ToString
                sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Kreuzmuffe_ErrorMaxWinkel & " ( " & sAktuellWinkel & " )"
                Return False
            End If

            ' no more checks here

        End With
        Return True

    End Function

    ''' <summary>
    ''' Checks the rod part lengths of a brace without a connector piece against limits from
    ''' _DetanValidierung. It first assigns a rod status to each of four slots by coupler count. It
    ''' then fetches min and max for slots 0 to MuffenAnzahl and finally compares shares of
    ''' KV_Diagonale to those limits. Every False return writes sErrorMessage first.
    ''' </summary>
    Private Function IsKVTeilLaengeValid(ByRef sErrorMessage As String) As Boolean


        With Me.PositionData.DetanConfig.Kreuzverband

            ' Four slots, indexes 0 to 3; for a coupler count other than 1 or 2 none is assigned
            ' below, so each keeps the enum's default value.
            Dim enStabLength As rennerix.cRenneRix.enStabStatus()
            ReDim enStabLength(0 To 4 - 1)

            Dim liMinTeilLaenge As List(Of Single)
            Dim liMaxTeilLaenge As List(Of Single)

            Dim enStabMaterial As rennerix.cRenneRix.enStabMaterial
            Dim sStabDurchm As String

            If .MuffenAnzahl = 1 Then
                For ix As Integer = 0 To enStabLength.GetLength(0) - 1
                    enStabLength(ix) = rennerix.cRenneRix.enStabStatus.Teillaenge
                Next
            ' With two couplers the middle slot, index 1, is a net rod length and the others are
            ' part lengths; with one coupler every slot is a part length.
            ElseIf .MuffenAnzahl = 2 Then
                enStabLength(0) = rennerix.cRenneRix.enStabStatus.Teillaenge
                enStabLength(1) = rennerix.cRenneRix.enStabStatus.NettoStablaenge
                enStabLength(2) = rennerix.cRenneRix.enStabStatus.Teillaenge
                enStabLength(3) = rennerix.cRenneRix.enStabStatus.Teillaenge
            End If

            liMinTeilLaenge = New List(Of Single)
            liMaxTeilLaenge = New List(Of Single)

            ' Material and diameter text come from GetStabMat and GetStabDurchm and are the same
            ' for every slot in the loop below.
            enStabMaterial = Nothing
            sStabDurchm = ""
            enStabMaterial = Me.GetStabMat(.Material, .MatAusfuehrung)
            sStabDurchm = Me.GetStabDurchm(.StabDurchmesser)

            Dim lMinTeilLaenge As Integer = 0
            Dim lMaxTeilLaenge As Integer = 0
            ' Runs MuffenAnzahl + 1 times, once per rod segment: slots 0 and 1 for one coupler, 0
            ' to 2 for two. The list index then matches the slot index, which the comparisons
            ' below rely on when they read index 0 or 1.
            For lx As Integer = 0 To .MuffenAnzahl


                lMinTeilLaenge = CInt(_DetanValidierung.GetMinStabLaenge(enStabLength(lx), enStabMaterial, sStabDurchm))
                lMaxTeilLaenge = CInt(_DetanValidierung.GetMaxStabLaenge(enStabLength(lx), enStabMaterial, sStabDurchm))

                ' A zero or negative limit is treated as "no item found". The method then returns
                ' False with that text in sErrorMessage.
                If lMinTeilLaenge <= 0 Or lMaxTeilLaenge <= 0 Then
                    ' The message box is modal, so the check waits for the user before it returns
                    ' False.
                    MessageBox.Show("No item found", "RenneRix")
                    sErrorMessage = "No item found"
                    Return False
                End If

                liMinTeilLaenge.Add(lMinTeilLaenge)
                liMaxTeilLaenge.Add(lMaxTeilLaenge)

            Next


            ' With two couplers the diagonal is split into three equal segments. One third is
            ' compared to the net-length maximum in slot 1 and to the part-length minimum in slot
            ' 0. Example: a diagonal of 12042 gives L = 4014, which fails when slot 1 allows at
            ' most 4000, since 4014 > 4001.
            If .MuffenAnzahl = 2 Then
                ' KV_Diagonale is read as it was last stored. ChceckForErrors_KV stores the
                ' diagonal of the current height and width before this check runs. The 1 mm
                ' margins on each side absorb rounding from CInt on the limits.
                If (Me.KV_Diagonale / 3) > liMaxTeilLaenge(1) + 1 Then
                    sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge
                    sErrorMessage = sErrorMessage & " L= " & String.Format("{0:F0}", (Me.KV_Diagonale / 3)) & " mm"
                    sErrorMessage = sErrorMessage & " > max L= " & liMaxTeilLaenge(1).ToString & " mm"
                    Return False
                End If
                If (Me.KV_Diagonale / 3) < liMinTeilLaenge(0) - 1 Then
                    sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge
                    sErrorMessage = sErrorMessage & " L= " & String.Format("{0:F0}", (Me.KV_Diagonale / 3)) & " mm"
                    sErrorMessage = sErrorMessage & " < min L= " & liMinTeilLaenge(0).ToString & " mm"
                    Return False
                End If
            ' With one coupler the two tests use different shares of the diagonal: two thirds
            ' against the slot 0 maximum and one third against the slot 0 minimum. Example: a
            ' diagonal of 6000 gives 4000 for the maximum test and 2000 for the minimum test.
            ElseIf .MuffenAnzahl = 1 Then
                ' 2/3 of True Teillänge
                If (2 * Me.KV_Diagonale / 3) > liMaxTeilLaenge(0) + 1 Then
                    sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge
                    sErrorMessage = sErrorMessage & " L= " & String.Format("{0:F0}", (2 * Me.KV_Diagonale / 3)) & " mm"
                    sErrorMessage = sErrorMessage & " > max L= " & liMaxTeilLaenge(1).ToString & " mm"
                    Return False
                End If
                If (Me.KV_Diagonale / 3) < liMinTeilLaenge(0) - 1 Then
                    sErrorMessage = My.Resources.frmInput_Manuell_MsgBox_KV_Keine_ErrorTeilLaenge
                    sErrorMessage = sErrorMessage & " L= " & String.Format("{0:F0}", (Me.KV_Diagonale / 3)) & " mm"
                    sErrorMessage = sErrorMessage & " < min L= " & liMinTeilLaenge(0).ToString & " mm"
                    Return False
                End If

            End If

        End With
        Return True


    End Function


    ''' <summary>
    ''' Rebuilds liFehlerMeldungen from the stored KV_ angle flags without rerunning the angle
    ''' checks, adding the generic wrong-angle resource instead of a detailed text. The zero height
    ''' and width tests match those of ChceckForErrors_KV, and like it this reads PositionData
    ''' rather than its argument.
    ''' </summary>
    Private Sub ChceckForErrors_KV_bcp(ByVal dataElement As cDataElement)
        liFehlerMeldungen.Clear()


        If Me.PositionData.DetanConfig.Kreuzverband.Hoehe = 0 Then
            liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_HoeheNull))
        End If

        If Me.PositionData.DetanConfig.Kreuzverband.Breite = 0 Then
            liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_BreiteNull))
        End If

        If Me.PositionData.DetanConfig.Kreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then
            If Not Me.KV_IsKreisscheibewinkelValid Then
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_WinkelFalsch))
            End If
        End If

        If Me.PositionData.DetanConfig.Kreuzverband.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
            If Not Me.KV_IsKreuzmuffewinkelValid Then
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_WinkelFalsch))
            End If
        End If

    End Sub


    ''' <summary>
    ''' Runs the brace checks in a fixed order and collects every failure in liFehlerMeldungen
    ''' instead of stopping at the first. Since KreuzVerbindung holds a single value, at most one of
    ''' the three detail checks (plate angle, coupler angle, part length) runs per call.
    ''' </summary>
    Private Sub ChceckForErrors_KV(ByVal dataElement As cDataElement)
        Dim theKV As cKreuzverband
        Dim askError As String

        With Me.PositionData.DetanConfig.Kreuzverband
            ' theKV and the With block refer to the same Kreuzverband; the body reads it through
            ' theKV.
            theKV = Me.PositionData.DetanConfig.Kreuzverband

            liFehlerMeldungen.Clear()

            If theKV.Hoehe = 0 Then
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_HoeheNull))
            End If

            If theKV.Breite = 0 Then
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_KV_BreiteNull))
            End If

            ' One message variable serves all three detail checks. Every failing path in them
            ' writes it before returning False, so no stale text reaches the list.
            askError = ""
            If theKV.KreuzVerbindung = enKreuzVerbindung.Kreisscheibe Then
                KV_IsKreisscheibewinkelValid = IsKreisscheibeWinkelValid(askError)
                If Not Me.KV_IsKreisscheibewinkelValid Then
                    liFehlerMeldungen.Add(New cCalculationError(askError))
                End If
            End If

            If theKV.KreuzVerbindung = enKreuzVerbindung.Kreuzmuffe Then
                KV_IsKreuzmuffewinkelValid = IsKreuzmuffeWinkelValid(askError)
                If Not Me.KV_IsKreuzmuffewinkelValid Then
                    liFehlerMeldungen.Add(New cCalculationError(askError))
                End If
            End If

            ' Diagonal length in mm, read by the part-length check. Example: Hoehe 8000, Breite
            ' 9000 gives sqrt(145,000,000), about 12042, which is above 12000.
            Me.KV_Diagonale = CSng(Math.Sqrt((theKV.Hoehe ^ 2) + (theKV.Breite ^ 2)))

            ' Part lengths are checked only when there is no connector; the two angle checks above
            ' cover Kreisscheibe and Kreuzmuffe.
            If theKV.KreuzVerbindung = enKreuzVerbindung.Keine Then
                Me.KV_IsTeilLaengeValid = IsKVTeilLaengeValid(askError)
                If Not KV_IsTeilLaengeValid Then
                    liFehlerMeldungen.Add(New cCalculationError(askError))
                End If
            End If


            ' A diagonal above 12000 is added as a calcNotice, not an error, so it stays separate
            ' from the failures above.
            If Me.KV_Diagonale > 12000 Then
                ' Tested against the diagonal just stored, whatever the connection type, and added
                ' even when other errors are already in the list.
                liFehlerMeldungen.Add(New cCalculationError(My.Resources.frmResult_cdcFehler_DurchbiegungBeiSysL12m, cCalculationError.enErrorType.calcNotice))
            End If

        End With

    End Sub


End Class
