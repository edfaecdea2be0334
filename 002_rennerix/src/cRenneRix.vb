''' <summary>
''' Read-only catalogue of the tension-rod system, held in memory once it is constructed. Every
''' lookup walks a table row by row and takes the first row whose key matches. If a table holds the
''' same key twice, the later rows are never read.
''' </summary>
Public Class cRenneRix

    ''' <summary>
    ''' The members form three families, S460, A4 and Duplex, and every lookup picks its table by
    ''' family. A new member must be added to each Select Case that switches on material. Otherwise
    ''' GetAbzugsmass returns 0 for it, GetMinStabLaenge and GetMaxStabLaenge return -1, and the
    ''' thread and cross-sleeve length lookups treat it as non-Duplex through their Case Else.
    ''' </summary>
    Public Enum enStabMaterial
        ''' <summary>
        ''' Members without an initializer take the values 0 to 7 in declaration order. So
        ''' S460_walzblank is 0, which is also the value an unassigned enStabMaterial variable
        ''' holds, and such a variable is looked up as S460 walzblank.
        ''' </summary>
        S460_walzblank
        S460_feuerverzinkt
        ''' <summary>
        ''' A4_unbehandelt has no alias below and appears in no material case of GetAbzugsmass,
        ''' GetMinStabLaenge or GetMaxStabLaenge. Those return 0, -1 and -1 for it. The thread and
        ''' cross-sleeve length lookups send it to their non-Duplex tables through Case Else.
        ''' </summary>
        A4_unbehandelt
        A4_druckpoliert
        A4_handpoliert
        ''' <summary>
        ''' Every lookup tests the three Duplex members together in one Case, so the finish picked
        ''' among them never changes which table is read.
        ''' </summary>
        Duplex_elektropoliert
        Duplex_satinpoliert
        Duplex_handpoliert
        ' The names the program's GetStabMat gives the same materials.
        WB = S460_walzblank
        VZ = S460_feuerverzinkt
        ''' <summary>
        ''' V4A_RA and V4A_ELOX map onto the two A4 members that have table branches. No alias in
        ''' this group reaches A4_unbehandelt.
        ''' </summary>
        V4A_RA = A4_druckpoliert
        V4A_ELOX = A4_handpoliert
        ''' <summary>
        ''' DUPLEX91, DUPLEX75 and DUPLEX78 map one to one onto the three Duplex members, so any of
        ''' them selects the Duplex tables in every lookup.
        ''' </summary>
        DUPLEX91 = Duplex_elektropoliert
        DUPLEX75 = Duplex_satinpoliert
        DUPLEX78 = Duplex_handpoliert
        ''' <summary>
        ''' A second set of names for the same seven values. For example, stStahl12LF2 and WB are
        ''' interchangeable in every lookup, because both equal 0.
        ''' </summary>
        stStahl12LF2 = S460_walzblank
        stStahlFeuerverzinkt = S460_feuerverzinkt
        stStahl1_4401_gebeizt = A4_druckpoliert
        stStahl1_4404_handpoliert = A4_handpoliert
        ''' <summary>
        ''' stStahl1_4462_gebeizt, DUPLEX91 and Duplex_elektropoliert are one value, so all three
        ''' reach the same Duplex tables.
        ''' </summary>
        stStahl1_4462_gebeizt = Duplex_elektropoliert
        stStahl1_4462_satin_poliert = Duplex_satinpoliert
        stStahl1_4462_handpoliert = Duplex_handpoliert
    End Enum

    ''' <summary>
    ''' GetAbzugsmass has no branch for EinzStab_oGabMuff and returns 0 for it. Only
    ''' GetMinStabLaenge and GetMaxStabLaenge handle that member.
    ''' </summary>
    Public Enum enStabStatus
        ''' <summary>
        ''' The five SysStab members and EinzStab_oGabMuff take the values 0 to 5. SysStab_Gab_Gab
        ''' is 0, so an unassigned enStabStatus reads the SysStab_Gab_Gab tables.
        ''' </summary>
        SysStab_Gab_Gab
        SysStab_Gab_Muff
        SysStab_Gab_KrzMuff
        SysStab_Muff_Muff
        SysStab_Muff_KrzMuff
        ''' <summary>
        ''' EinzStab_oGabMuff is 5 and no alias below shares that value. Only code that names it
        ''' directly reaches the EinzStab_o_Muff_Gab tables.
        ''' </summary>
        EinzStab_oGabMuff
        ' The names the program's calculations give the same rod pieces.
        [Default] = SysStab_Gab_Gab
        ''' <summary>
        ''' Muffenende, Teillaenge and stEinzelStab all equal SysStab_Gab_Muff. A lookup called with
        ''' stEinzelStab therefore reads the SysStab_Gab_Muff tables and their _1_6_ columns, not
        ''' the EinzStab_o_Muff_Gab tables.
        ''' </summary>
        Muffenende = SysStab_Gab_Muff
        Teillaenge = SysStab_Gab_Muff
        stEinzelStab = SysStab_Gab_Muff
        ''' <summary>
        ''' Both names equal SysStab_Gab_KrzMuff. A call with stKreuzmuffenStab and VZ reads
        ''' _SysStab_Gab_KrzMuff_S460, and so does one with an A4 material.
        ''' </summary>
        Muffenende_mit_Bolzen = SysStab_Gab_KrzMuff
        stKreuzmuffenStab = SysStab_Gab_KrzMuff
        ''' <summary>
        ''' Kreuzverband_Mitte_mit_Abzug and NettoStablaenge reach the SysStab_Muff_Muff branch of
        ''' every lookup, which keeps separate tables for each A4 finish.
        ''' </summary>
        Kreuzverband_Mitte_mit_Abzug = SysStab_Muff_Muff
        NettoStablaenge = SysStab_Muff_Muff
        ''' <summary>
        ''' Muffe and stMuffenKreuzmuffenStab select the SysStab_Muff_KrzMuff branch, where every
        ''' S460 and A4 finish shares the S460 table.
        ''' </summary>
        Muffe = SysStab_Muff_KrzMuff
        stMuffenKreuzmuffenStab = SysStab_Muff_KrzMuff
        ' The net-length check names the rod pieces by how many of them are shortened.
        alleStaebeGekuerzt = SysStab_Gab_Gab
        einStabGekuerzt = SysStab_Gab_Muff
        zweiStaebeGekuerzt = SysStab_Gab_KrzMuff
        dreiStaebeGekuerzt = SysStab_Muff_Muff
        ''' <summary>
        ''' No count name reaches EinzStab_oGabMuff, whose value 5 lies one past vierStaebeGekuerzt.
        ''' </summary>
        vierStaebeGekuerzt = SysStab_Muff_KrzMuff
        ' Only a starting value, never looked up.
        stUndefiniert = -1
    End Enum


    ''' <summary>
    ''' Single dataset shared by all lookups. The table adapters below are used only to fill it in
    ''' the constructor.
    ''' </summary>
    Private _DataSource As New detan410DataSet
    ''' <summary>
    ''' Filled into ArtNum_Druckstab, which within this class only ShowTest reads, searching it by
    ''' the D column.
    ''' </summary>
    Private _ta_00 As New rennerix.detan410DataSetTableAdapters.ArtNum_DruckstabTableAdapter
    ''' <summary>
    ''' Outside of New, Einzelabzugsmasse is reached only through DetanDataSource, or by name
    ''' through GetDetanItem.
    ''' </summary>
    Private _ta_01 As New rennerix.detan410DataSetTableAdapters.EinzelabzugsmasseTableAdapter
    ''' <summary>
    ''' The EinzStab_o_Muff_Gab tables serve only the EinzStab_oGabMuff branches of GetMinStabLaenge
    ''' and GetMaxStabLaenge. There is one table per A4 finish and one shared by both S460 finishes.
    ''' </summary>
    Private _ta_02 As New rennerix.detan410DataSetTableAdapters.EinzStab_o_Muff_Gab_A4_druckpolTableAdapter
    Private _ta_03 As New rennerix.detan410DataSetTableAdapters.EinzStab_o_Muff_Gab_A4_handpolTableAdapter
    Private _ta_04 As New rennerix.detan410DataSetTableAdapters.EinzStab_o_Muff_Gab_S460TableAdapter
    ''' <summary>
    ''' This is the only A4 table for SysStab_Gab_Gab. GetAbzugsmass and both length lookups read it
    ''' for A4_druckpoliert and A4_handpoliert alike.
    ''' </summary>
    Private _ta_05 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Gab__o_Muff__A4_dpoTableAdapter
    Private _ta_06 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Gab__o_Muff__S460TableAdapter
    ''' <summary>
    ''' For the two cross-sleeve rod types, this table and the one filled by _ta_11 serve both S460
    ''' finishes and both A4 finishes.
    ''' </summary>
    Private _ta_07 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_KrzMuff_S460TableAdapter
    Private _ta_08 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Muff_A4_druckpolTableAdapter
    ''' <summary>
    ''' Gab_Muff and Muff_Muff each keep one table per A4 finish. A row changed for druckpoliert
    ''' therefore has no effect on handpoliert results for those rod types.
    ''' </summary>
    Private _ta_09 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Muff_A4_handpolTableAdapter
    Private _ta_10 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Muff_S460TableAdapter
    Private _ta_11 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_KrzMuff_S460TableAdapter
    Private _ta_12 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_Muff_A4_druckpolTableAdapter
    Private _ta_13 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_Muff_A4_handpolTableAdapter
    Private _ta_14 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_Muff_S460TableAdapter
    ''' <summary>
    ''' Read by the cross-sleeve rod length lookups for every non-Duplex material, A4_unbehandelt
    ''' included.
    ''' </summary>
    Private _ta_15 As New rennerix.detan410DataSetTableAdapters.KrzMuffStab_SysLTableAdapter

    ''' <summary>
    ''' Duplex counterparts of the rod tables above. Lookups switch to these for the three Duplex
    ''' members of enStabMaterial.
    ''' </summary>
    Private _ta_130 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Gab__o_Muff__DuplexTableAdapter
    ''' <summary>
    ''' Each Duplex table here replaces its S460 or A4 counterpart in the same rod-type branch of
    ''' GetAbzugsmass, GetMinStabLaenge and GetMaxStabLaenge.
    ''' </summary>
    Private _ta_131 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_KrzMuff_DuplexTableAdapter
    Private _ta_132 As New rennerix.detan410DataSetTableAdapters.SysStab_Gab_Muff_DuplexTableAdapter
    Private _ta_133 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_KrzMuff_DuplexTableAdapter
    Private _ta_134 As New rennerix.detan410DataSetTableAdapters.SysStab_Muff_Muff_DuplexTableAdapter
    ''' <summary>
    ''' Duplex counterpart of the EinzStab_o_Muff_Gab tables. It is read only by the
    ''' EinzStab_oGabMuff branches.
    ''' </summary>
    Private _ta_135 As New rennerix.detan410DataSetTableAdapters.EinzStab_o_Muff_Gab_DuplexTableAdapter

    ''' <summary>
    ''' No typed lookup in this class reads the E_ tables. Callers reach them by name through
    ''' GetDetanItem, which falls back to an S_ table when the name is not found.
    ''' </summary>
    Private _ta_20 As New rennerix.detan410DataSetTableAdapters.E_AnschlussSet_LinksgewindeTableAdapter
    Private _ta_21 As New rennerix.detan410DataSetTableAdapters.E_AnschlussSet_RechtsgewindeTableAdapter
    Private _ta_22 As New rennerix.detan410DataSetTableAdapters.E_BolzenTableAdapter
    Private _ta_23 As New rennerix.detan410DataSetTableAdapters.E_Gabelstueck_LinksgewindeTableAdapter
    Private _ta_24 As New rennerix.detan410DataSetTableAdapters.E_Gabelstueck_RechtsgewindeTableAdapter
    Private _ta_25 As New rennerix.detan410DataSetTableAdapters.E_Kontermutter_LinksgewindeTableAdapter
    Private _ta_26 As New rennerix.detan410DataSetTableAdapters.E_Kontermutter_RechtsgewindeTableAdapter
    Private _ta_27 As New rennerix.detan410DataSetTableAdapters.E_Muffe_MitSegelTableAdapter
    Private _ta_28 As New rennerix.detan410DataSetTableAdapters.E_Muffe_OhneSegelTableAdapter
    Private _ta_29 As New rennerix.detan410DataSetTableAdapters.E_MuffenSet_MitSegelTableAdapter
    Private _ta_30 As New rennerix.detan410DataSetTableAdapters.E_MuffenSet_OhneSegelTableAdapter
    Private _ta_31 As New rennerix.detan410DataSetTableAdapters.E_SicherungsringTableAdapter
    ''' <summary>
    ''' Field numbers do not follow declaration order. Each adapter is tied to its table only by its
    ''' own Fill call in New, so a new adapter needs a matching Fill there.
    ''' </summary>
    Private _ta_82 As New rennerix.detan410DataSetTableAdapters.E_KreuzmuffeTableAdapter
    Private _ta_83 As New rennerix.detan410DataSetTableAdapters.E_KreuzmuffenSetTableAdapter

    ''' <summary>
    ''' Most D_ parts exist three times, once each for the EP, HP and SP suffixes. GetDetanItem
    ''' reads a given one only when the caller names its table. A name that is not found is
    ''' rewritten to an S_ name.
    ''' </summary>
    Private _ta_100 As New rennerix.detan410DataSetTableAdapters.D_BolzenTableAdapter
    Private _ta_101 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Linksgewinde_EPTableAdapter
    Private _ta_102 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Linksgewinde_HPTableAdapter
    Private _ta_103 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Linksgewinde_SPTableAdapter
    Private _ta_104 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Rechtsgewinde_EPTableAdapter
    Private _ta_105 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Rechtsgewinde_HPTableAdapter
    Private _ta_106 As New rennerix.detan410DataSetTableAdapters.D_Gabelstueck_Rechtsgewinde_SPTableAdapter
    Private _ta_107 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Linksgewinde_EPTableAdapter
    Private _ta_108 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Linksgewinde_HPTableAdapter
    Private _ta_109 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Linksgewinde_SPTableAdapter
    Private _ta_110 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Rechtsgewinde_EPTableAdapter
    Private _ta_111 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Rechtsgewinde_HPTableAdapter
    Private _ta_112 As New rennerix.detan410DataSetTableAdapters.D_Kontermutter_Rechtsgewinde_SPTableAdapter
    Private _ta_113 As New rennerix.detan410DataSetTableAdapters.D_Kreuzmuffe_EPTableAdapter
    Private _ta_114 As New rennerix.detan410DataSetTableAdapters.D_Kreuzmuffe_HPTableAdapter
    Private _ta_115 As New rennerix.detan410DataSetTableAdapters.D_Kreuzmuffe_SPTableAdapter
    Private _ta_116 As New rennerix.detan410DataSetTableAdapters.D_Muffe_MitSegel_EPTableAdapter
    Private _ta_117 As New rennerix.detan410DataSetTableAdapters.D_Muffe_MitSegel_HPTableAdapter
    Private _ta_118 As New rennerix.detan410DataSetTableAdapters.D_Muffe_MitSegel_SPTableAdapter
    Private _ta_119 As New rennerix.detan410DataSetTableAdapters.D_Muffe_OhneSegel_EPTableAdapter
    Private _ta_120 As New rennerix.detan410DataSetTableAdapters.D_Muffe_OhneSegel_HPTableAdapter
    Private _ta_121 As New rennerix.detan410DataSetTableAdapters.D_Muffe_OhneSegel_SPTableAdapter
    Private _ta_122 As New rennerix.detan410DataSetTableAdapters.D_Kreisscheibe_EPTableAdapter
    Private _ta_123 As New rennerix.detan410DataSetTableAdapters.D_Kreisscheibe_HPTableAdapter
    Private _ta_124 As New rennerix.detan410DataSetTableAdapters.D_Kreisscheibe_SPTableAdapter
    ''' <summary>
    ''' D_Isolierscheibe is a single table without a suffix.
    ''' </summary>
    Private _ta_125 As New rennerix.detan410DataSetTableAdapters.D_IsolierscheibeTableAdapter

    ''' <summary>
    ''' The D_ set tables follow the same three-suffix pattern as the single D_ parts above.
    ''' </summary>
    Private _ta_201 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Linksgewinde_EPTableAdapter
    Private _ta_202 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Linksgewinde_HPTableAdapter
    Private _ta_203 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Linksgewinde_SPTableAdapter
    Private _ta_204 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Rechtsgewinde_EPTableAdapter
    Private _ta_205 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Rechtsgewinde_HPTableAdapter
    Private _ta_206 As New rennerix.detan410DataSetTableAdapters.D_AnschlussSet_Rechtsgewinde_SPTableAdapter
    Private _ta_207 As New rennerix.detan410DataSetTableAdapters.D_KreuzmuffenSet_EPTableAdapter
    Private _ta_208 As New rennerix.detan410DataSetTableAdapters.D_KreuzmuffenSet_HPTableAdapter
    Private _ta_209 As New rennerix.detan410DataSetTableAdapters.D_KreuzmuffenSet_SPTableAdapter
    Private _ta_210 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_MitSegel_EPTableAdapter
    Private _ta_211 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_MitSegel_HPTableAdapter
    Private _ta_212 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_MitSegel_SPTableAdapter
    Private _ta_213 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_OhneSegel_EPTableAdapter
    Private _ta_214 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_OhneSegel_HPTableAdapter
    Private _ta_215 As New rennerix.detan410DataSetTableAdapters.D_MuffenSet_OhneSegel_SPTableAdapter

    ''' <summary>
    ''' GetDetanItem's fallback targets the S_ tables. An E_ or D_ name that is not found is
    ''' rewritten to an S_ name, so a part queried that way needs a table here, or the lookup fails.
    ''' </summary>
    Private _ta_50 As New rennerix.detan410DataSetTableAdapters.S_AnschlussSet_LinksgewindeTableAdapter
    Private _ta_51 As New rennerix.detan410DataSetTableAdapters.S_AnschlussSet_RechtsgewindeTableAdapter
    Private _ta_52 As New rennerix.detan410DataSetTableAdapters.S_BolzenTableAdapter
    Private _ta_53 As New rennerix.detan410DataSetTableAdapters.S_Dichtung_FlachdichtungTableAdapter
    Private _ta_54 As New rennerix.detan410DataSetTableAdapters.S_Dichtung_RunddichtungTableAdapter
    Private _ta_55 As New rennerix.detan410DataSetTableAdapters.S_Gabelstueck_LinksgewindeTableAdapter
    Private _ta_56 As New rennerix.detan410DataSetTableAdapters.S_Gabelstueck_RechtsgewindeTableAdapter
    Private _ta_57 As New rennerix.detan410DataSetTableAdapters.S_HakenschluesselTableAdapter
    Private _ta_58 As New rennerix.detan410DataSetTableAdapters.S_Kontermutter_LinksgewindeTableAdapter
    Private _ta_59 As New rennerix.detan410DataSetTableAdapters.S_Kontermutter_RechtsgewindeTableAdapter
    Private _ta_60 As New rennerix.detan410DataSetTableAdapters.S_KreuzmuffenSetTableAdapter
    Private _ta_61 As New rennerix.detan410DataSetTableAdapters.S_KreuzmuffeTableAdapter
    Private _ta_62 As New rennerix.detan410DataSetTableAdapters.S_Muffe_MitSegelTableAdapter
    Private _ta_63 As New rennerix.detan410DataSetTableAdapters.S_Muffe_OhneSegelTableAdapter
    Private _ta_64 As New rennerix.detan410DataSetTableAdapters.S_MuffenSet_MitSegelTableAdapter
    Private _ta_65 As New rennerix.detan410DataSetTableAdapters.S_MuffenSet_OhneSegelTableAdapter
    Private _ta_66 As New rennerix.detan410DataSetTableAdapters.S_SicherungsringTableAdapter
    ''' <summary>
    ''' The _Lang lock-nut tables sit beside the normal ones. Nothing in this class chooses between
    ''' them; the caller picks one by table name.
    ''' </summary>
    Private _ta_67 As New rennerix.detan410DataSetTableAdapters.S_Kontermutter_Linksgewinde_LangTableAdapter
    Private _ta_68 As New rennerix.detan410DataSetTableAdapters.S_Kontermutter_Rechtsgewinde_LangTableAdapter
    ''' <summary>
    ''' _ta_69 and _ta_72 are declared together although their numbers are not consecutive, and New
    ''' fills them next to each other as well.
    ''' </summary>
    Private _ta_69 As New rennerix.detan410DataSetTableAdapters.S_Muffe_VorspannmuffeTableAdapter
    Private _ta_72 As New rennerix.detan410DataSetTableAdapters.S_MuffenSet_VorspannmuffeTableAdapter

    ''' <summary>
    ''' The material tables are filled like the rest. GetDetanItem can read them only if they carry
    ''' the key column its overload matches on, System-Ø ds or DMS, because Item throws otherwise.
    ''' </summary>
    Private _ta_70 As New rennerix.detan410DataSetTableAdapters.Detan_MaterialsTableAdapter
    Private _ta_71 As New rennerix.detan410DataSetTableAdapters.Detan_MatAusfuehrungenTableAdapter


    ''' <summary>
    ''' Thread length tables read by GetMinGewindeLaenge, GetMaxGewindeLaenge and their _Lang
    ''' variants.
    ''' </summary>
    Private _ta_80 As New rennerix.detan410DataSetTableAdapters.Gewinde_SysLTableAdapter
    ''' <summary>
    ''' Long-thread table, read only by the non-Duplex branches of the two _Lang methods.
    ''' </summary>
    Private _ta_81 As New rennerix.detan410DataSetTableAdapters.GewindeLang_SysLTableAdapter

    ''' <summary>
    ''' Duplex thread table, read by all four thread length methods for Duplex materials, in both
    ''' the normal and the long variants.
    ''' </summary>
    Private _ta_136 As New rennerix.detan410DataSetTableAdapters.Gewinde_SysL_DuplexTableAdapter
    ''' <summary>
    ''' Duplex cross-sleeve length table, read by both KrzMuffStab methods.
    ''' </summary>
    Private _ta_137 As New rennerix.detan410DataSetTableAdapters.KrzMuffStab_SysL_DuplexTableAdapter


    ''' <summary>
    ''' The Spaten tables exist only with the S_ prefix, so GetDetanItem finds them directly and
    ''' does not need its fallback for them.
    ''' </summary>
    Private _ta_84 As New rennerix.detan410DataSetTableAdapters.S_SpatenSet_LinksgewindeTableAdapter
    Private _ta_85 As New rennerix.detan410DataSetTableAdapters.S_SpatenSet_RechtsgewindeTableAdapter
    Private _ta_86 As New rennerix.detan410DataSetTableAdapters.S_Spaten_LinksgewindeTableAdapter
    Private _ta_87 As New rennerix.detan410DataSetTableAdapters.S_Spaten_RechtsgewindeTableAdapter


    ''' <summary>
    ''' Returns the same dataset instance the lookups read, not a copy. Rows changed or removed
    ''' through it change the results of later lookups.
    ''' </summary>
    Public ReadOnly Property DetanDataSource As detan410DataSet
        Get
            ' Rows added through this property go to the end of their table. Every lookup takes
            ' the first matching row, so an added row with a key that already exists is never
            ' returned.
            Return _DataSource
        End Get
    End Property


    ''' <summary>
    ''' Loads every table in one pass, with each Fill a separate read from the database. An
    ''' exception from any Fill escapes New, so no instance is created. The tables are a snapshot:
    ''' changes made in the database after construction are not seen by this instance.
    ''' </summary>
    Public Sub New()

        ' Each Fill blocks until its query returns, so construction takes as long as all reads
        ' together. No table depends on another, so the order of the Fill calls does not change
        ' any lookup.
        _ta_00.Fill(_DataSource.ArtNum_Druckstab)
        _ta_01.Fill(_DataSource.Einzelabzugsmasse)
        _ta_02.Fill(_DataSource.EinzStab_o_Muff_Gab_A4_druckpol)
        _ta_03.Fill(_DataSource.EinzStab_o_Muff_Gab_A4_handpol)
        _ta_04.Fill(_DataSource.EinzStab_o_Muff_Gab_S460)
        _ta_05.Fill(_DataSource._SysStab_Gab_Gab__o_Muff__A4_dpo)
        _ta_06.Fill(_DataSource._SysStab_Gab_Gab__o_Muff__S460)
        _ta_07.Fill(_DataSource._SysStab_Gab_KrzMuff_S460)
        _ta_08.Fill(_DataSource._SysStab_Gab_Muff_A4_druckpol)
        _ta_09.Fill(_DataSource._SysStab_Gab_Muff_A4_handpol)
        _ta_10.Fill(_DataSource._SysStab_Gab_Muff_S460)
        _ta_11.Fill(_DataSource._SysStab_Muff_KrzMuff_S460)
        _ta_12.Fill(_DataSource._SysStab_Muff_Muff_A4_druckpol)
        _ta_13.Fill(_DataSource._SysStab_Muff_Muff_A4_handpol)
        _ta_14.Fill(_DataSource._SysStab_Muff_Muff_S460)
        _ta_15.Fill(_DataSource.KrzMuffStab_SysL)


        ' Leaving out a Fill would not raise an error later. The lookups on that table would
        ' simply find no rows and return 0, -1 or an empty string.
        _ta_130.Fill(_DataSource._SysStab_Gab_Gab__o_Muff__Duplex)
        _ta_131.Fill(_DataSource._SysStab_Gab_KrzMuff_Duplex)
        _ta_132.Fill(_DataSource._SysStab_Gab_Muff_Duplex)
        _ta_133.Fill(_DataSource._SysStab_Muff_KrzMuff_Duplex)
        _ta_134.Fill(_DataSource._SysStab_Muff_Muff_Duplex)
        _ta_135.Fill(_DataSource.EinzStab_o_Muff_Gab_Duplex)

        ' The E_, D_ and S_ part tables are loaded only for GetDetanItem and for callers of
        ' DetanDataSource.
        _ta_20.Fill(_DataSource._E_AnschlussSet_Linksgewinde)
        _ta_21.Fill(_DataSource._E_AnschlussSet_Rechtsgewinde)
        _ta_22.Fill(_DataSource._E_Bolzen)
        _ta_23.Fill(_DataSource._E_Gabelstueck_Linksgewinde)
        _ta_24.Fill(_DataSource._E_Gabelstueck_Rechtsgewinde)
        _ta_25.Fill(_DataSource._E_Kontermutter_Linksgewinde)
        _ta_26.Fill(_DataSource._E_Kontermutter_Rechtsgewinde)
        _ta_27.Fill(_DataSource._E_Muffe_MitSegel)
        _ta_28.Fill(_DataSource._E_Muffe_OhneSegel)
        _ta_29.Fill(_DataSource._E_MuffenSet_MitSegel)
        _ta_30.Fill(_DataSource._E_MuffenSet_OhneSegel)
        _ta_31.Fill(_DataSource._E_Sicherungsring)
        _ta_82.Fill(_DataSource._E_Kreuzmuffe)
        _ta_83.Fill(_DataSource._E_KreuzmuffenSet)

        ' One Fill per D_ part and suffix. Adding a suffix means adding an adapter field, a Fill
        ' line here and a table in the dataset.
        _ta_100.Fill(_DataSource._D_Bolzen)
        _ta_101.Fill(_DataSource._D_Gabelstueck_Linksgewinde_EP)
        _ta_102.Fill(_DataSource._D_Gabelstueck_Linksgewinde_HP)
        _ta_103.Fill(_DataSource._D_Gabelstueck_Linksgewinde_SP)
        _ta_104.Fill(_DataSource._D_Gabelstueck_Rechtsgewinde_EP)
        _ta_105.Fill(_DataSource._D_Gabelstueck_Rechtsgewinde_HP)
        _ta_106.Fill(_DataSource._D_Gabelstueck_Rechtsgewinde_SP)
        _ta_107.Fill(_DataSource._D_Kontermutter_Linksgewinde_EP)
        _ta_108.Fill(_DataSource._D_Kontermutter_Linksgewinde_HP)
        _ta_109.Fill(_DataSource._D_Kontermutter_Linksgewinde_SP)
        _ta_110.Fill(_DataSource._D_Kontermutter_Rechtsgewinde_EP)
        _ta_111.Fill(_DataSource._D_Kontermutter_Rechtsgewinde_HP)
        _ta_112.Fill(_DataSource._D_Kontermutter_Rechtsgewinde_SP)
        _ta_113.Fill(_DataSource._D_Kreuzmuffe_EP)
        _ta_114.Fill(_DataSource._D_Kreuzmuffe_HP)
        _ta_115.Fill(_DataSource._D_Kreuzmuffe_SP)
        _ta_116.Fill(_DataSource._D_Muffe_MitSegel_EP)
        _ta_117.Fill(_DataSource._D_Muffe_MitSegel_HP)
        _ta_118.Fill(_DataSource._D_Muffe_MitSegel_SP)
        _ta_119.Fill(_DataSource._D_Muffe_OhneSegel_EP)
        _ta_120.Fill(_DataSource._D_Muffe_OhneSegel_HP)
        _ta_121.Fill(_DataSource._D_Muffe_OhneSegel_SP)
        _ta_122.Fill(_DataSource._D_Kreisscheibe_EP)
        _ta_123.Fill(_DataSource._D_Kreisscheibe_HP)
        _ta_124.Fill(_DataSource._D_Kreisscheibe_SP)
        _ta_125.Fill(_DataSource._D_Isolierscheibe)

        _ta_201.Fill(_DataSource._D_AnschlussSet_Linksgewinde_EP)
        _ta_202.Fill(_DataSource._D_AnschlussSet_Linksgewinde_HP)
        _ta_203.Fill(_DataSource._D_AnschlussSet_Linksgewinde_SP)
        _ta_204.Fill(_DataSource._D_AnschlussSet_Rechtsgewinde_EP)
        _ta_205.Fill(_DataSource._D_AnschlussSet_Rechtsgewinde_HP)
        _ta_206.Fill(_DataSource._D_AnschlussSet_Rechtsgewinde_SP)
        _ta_207.Fill(_DataSource._D_KreuzmuffenSet_EP)
        _ta_208.Fill(_DataSource._D_KreuzmuffenSet_HP)
        _ta_209.Fill(_DataSource._D_KreuzmuffenSet_SP)
        _ta_210.Fill(_DataSource._D_MuffenSet_MitSegel_EP)
        _ta_211.Fill(_DataSource._D_MuffenSet_MitSegel_HP)
        _ta_212.Fill(_DataSource._D_MuffenSet_MitSegel_SP)
        _ta_213.Fill(_DataSource._D_MuffenSet_OhneSegel_EP)
        _ta_214.Fill(_DataSource._D_MuffenSet_OhneSegel_HP)
        _ta_215.Fill(_DataSource._D_MuffenSet_OhneSegel_SP)


        ' GetDetanItem's fallback finds rows only if these S_ tables are filled. An empty S_ table
        ' makes it return an empty string instead of throwing.
        _ta_50.Fill(_DataSource._S_AnschlussSet_Linksgewinde)
        _ta_51.Fill(_DataSource._S_AnschlussSet_Rechtsgewinde)
        _ta_52.Fill(_DataSource._S_Bolzen)
        _ta_53.Fill(_DataSource._S_Dichtung_Flachdichtung)
        _ta_54.Fill(_DataSource._S_Dichtung_Runddichtung)
        _ta_55.Fill(_DataSource._S_Gabelstueck_Linksgewinde)
        _ta_56.Fill(_DataSource._S_Gabelstueck_Rechtsgewinde)
        _ta_57.Fill(_DataSource._S_Hakenschluessel)
        _ta_58.Fill(_DataSource._S_Kontermutter_Linksgewinde)
        _ta_59.Fill(_DataSource._S_Kontermutter_Rechtsgewinde)
        _ta_60.Fill(_DataSource._S_KreuzmuffenSet)
        _ta_61.Fill(_DataSource._S_Kreuzmuffe)
        _ta_62.Fill(_DataSource._S_Muffe_MitSegel)
        _ta_63.Fill(_DataSource._S_Muffe_OhneSegel)
        _ta_64.Fill(_DataSource._S_MuffenSet_MitSegel)
        _ta_65.Fill(_DataSource._S_MuffenSet_OhneSegel)
        _ta_66.Fill(_DataSource._S_Sicherungsring)
        _ta_67.Fill(_DataSource._S_Kontermutter_Linksgewinde_Lang)
        _ta_68.Fill(_DataSource._S_Kontermutter_Rechtsgewinde_Lang)

        _ta_69.Fill(_DataSource._S_Muffe_Vorspannmuffe)
        _ta_72.Fill(_DataSource._S_MuffenSet_Vorspannmuffe)

        ' Material tables, loaded in the same pass.
        _ta_70.Fill(_DataSource.Detan_Materials)
        _ta_71.Fill(_DataSource.Detan_MatAusfuehrungen)


        ' Thread and cross-sleeve length tables for the six length methods that take only DMS and
        ' material.
        _ta_80.Fill(_DataSource.Gewinde_SysL)
        _ta_81.Fill(_DataSource.GewindeLang_SysL)
        _ta_136.Fill(_DataSource.Gewinde_SysL_Duplex)
        _ta_137.Fill(_DataSource.KrzMuffStab_SysL_Duplex)

        _ta_84.Fill(_DataSource._S_SpatenSet_Linksgewinde)
        _ta_85.Fill(_DataSource._S_SpatenSet_Rechtsgewinde)
        _ta_86.Fill(_DataSource._S_Spaten_Linksgewinde)
        _ta_87.Fill(_DataSource._S_Spaten_Rechtsgewinde)

    End Sub

    ''' <summary>
    ''' Looks up the article numbers for a tube diameter and formats them as text. The match on D is
    ''' exact Single equality, so the value passed in must equal the stored diameter bit for bit. A
    ''' value that differs only by rounding finds nothing.
    ''' </summary>
    Public Function ShowTest(rohrDurchm As Single) As String
        ' Stays empty until a row matches. A matching row whose article column is empty prints the
        ' label with nothing after it.
        Dim artW As String = ""
        Dim artF As String = ""
        ' -1 is the "no row found" marker. It survives only when no row matched, because a match
        ' overwrites it with the stored D.
        Dim d_stab As Single = -1
        ' t_stab is printed only when the stored D is positive. For D = 0 it is read but not
        ' shown.
        Dim t_stab As Single = -1

        ' Stops at the first row with this diameter, so only that row's article numbers are shown.
        For i = 0 To _DataSource.ArtNum_Druckstab.Rows.Count - 1
            ' The row index i runs over Rows.Count while each row is read through the typed
            ' indexer. Both address the same rows of ArtNum_Druckstab.
            If _DataSource.ArtNum_Druckstab(i).D = rohrDurchm Then
                ' Both article numbers come from the S355 columns of the one matching row. No
                ' other material is looked up here.
                artW = _DataSource.ArtNum_Druckstab(i).ArtNum_S355_std_walzblank
                artF = _DataSource.ArtNum_Druckstab(i).ArtNum_S355_std_feuerverzinkt
                ' d_stab takes the stored D rather than rohrDurchm, so the sign test below looks
                ' at what the table holds.
                d_stab = _DataSource.ArtNum_Druckstab(i).D
                t_stab = _DataSource.ArtNum_Druckstab(i).t
                Exit For
            End If
        Next

        Dim result As String = ""
        Dim meldung As String = ""

        ' A positive diameter prints D / t. A stored diameter of 0 prints " Special ". Any
        ' negative value, including the untouched -1 marker, returns " ITEM NOT FOUND " without
        ' the article lines.
        If d_stab > 0 Then
            ' Both numbers use Single.ToString with no format string, so trailing zeros are
            ' dropped: t = 4.0 prints as 4.
            meldung = d_stab.ToString & " / " & t_stab.ToString
        ElseIf d_stab = 0 Then
            ' A row with D = 0 still counts as a match, and its article numbers follow the "
            ' Special " label. This case needs rohrDurchm to be 0 as well.
            meldung = " Special "
        Else
            ' The early return skips the article lines, so callers get one fixed text with no line
            ' break.
            Return " ITEM NOT FOUND "
        End If

        ' Example: D = 60.3 and t = 4 produce "Art.nummer fuer D/t = 60.3 / 4". Single.ToString
        ' follows the current culture, so the decimal separator may be a comma.
        result = "Art.nummer fuer D/t = " & meldung & vbCrLf
        ' vbCrLf ends every line, the last one included, so a found result ends with a line break.
        result = result & "Art.nummer WB: " & artW & vbCrLf
        result = result & "Art.nummer FV: " & artF & vbCrLf

        Return result

    End Function

    ''' <summary>
    ''' Returns one cell as text, from the row whose "System-Ø ds" value equals stabDurchm. An empty
    ''' string means no row matched. A matching cell holding DBNull also gives an empty string, so
    ''' callers cannot tell the two cases apart.
    ''' </summary>
    Public Function GetDetanItem(tableName As String, columnName As String, stabDurchm As Integer) As String
        ' Set only by an exact TableName match. It decides whether the name is used as given or
        ' rewritten to an S table.
        Dim HasTable As Boolean = False
        Dim myTable As DataTable

        ' The search compares the DataTable's TableName exactly and case-sensitively. That name
        ' can differ from the property name of the typed dataset.
        For Each myTable In DetanDataSource.Tables
            ' Tables are visited in collection order, and the loop stops at the first equal name.
            If myTable.TableName.Equals(tableName) Then
                HasTable = True
                Exit For
            End If
        Next
        ' A table name not found in the dataset is mapped onto the S table. TrimStart removes
        ' every leading E and D character, not only one. So "E_Bolzen" and "D_Bolzen" both become
        ' "S_Bolzen", and a name without such a prefix just gets "S" put in front. A Duplex finish
        ' suffix is dropped with the prefix, as the S tables have none: "D#Dichtung EP" reads
        ' "S#Dichtung".
        If Not HasTable Then
            ' An underscore suffix survives, because only a space ends the part that is kept:
            ' "D_Teil_EP" becomes "S_Teil_EP". A name whose own first letters are E or D loses
            ' them too, so "EDX" becomes "SX".
            tableName = "S" & tableName.TrimStart("E"c, "D"c).Split(" "c)(0)
            ' In the fallback, any column name starting with MatAusfuehrung is read as
            ' MatAusfuehrung_wb. All other column names pass through unchanged and must also exist
            ' in the S table.
            If columnName.StartsWith("MatAusfuehrung") Then
                ' Every MatAusfuehrung request is answered from the S table's MatAusfuehrung_wb
                ' column, whatever finish the caller asked for.
                columnName = "MatAusfuehrung_wb"
            End If
        End If
        ' If the mapped name is not in the dataset either, Tables(tableName) returns Nothing and
        ' this line throws NullReferenceException. A column name the table lacks makes Item throw
        ' ArgumentException.
        For i = 0 To DetanDataSource.Tables(tableName).Rows.Count - 1
            ' The Integer is compared with the cell value by late binding, so the column's data
            ' type decides how the comparison converts.
            If stabDurchm = DetanDataSource.Tables(tableName).Rows(i).Item("System-Ø ds") Then
                ' Returns from inside the loop, so the first row with that diameter wins.
                ' Item(columnName) is read only for that row, so a column name the table lacks
                ' throws only once some row matches.
                Return DetanDataSource.Tables(tableName).Rows(i).Item(columnName).ToString
            End If
        Next
        ' Reached when no row matched or the table is empty.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Same lookup as the Integer overload, keyed by the DMS text instead of the numeric diameter.
    ''' The mapping of missing tables and MatAusfuehrung columns to the S table is identical.
    ''' </summary>
    Public Function GetDetanItem(tableName As String, columnName As String, stabDurchm As String) As String
        ' The table search and the fallback are the same as in the Integer overload. Only the key
        ' column, DMS, and the way it is compared differ.
        Dim HasTable As Boolean = False
        Dim myTable As DataTable

        For Each myTable In DetanDataSource.Tables
            If myTable.TableName.Equals(tableName) Then
                HasTable = True
                Exit For
            End If
        Next
        If Not HasTable Then
            tableName = "S" & tableName.TrimStart("E"c, "D"c).Split(" "c)(0)
            If columnName.StartsWith("MatAusfuehrung") Then
                columnName = "MatAusfuehrung_wb"
            End If
        End If
        ' The loop's upper bound is evaluated once at the start, while the table is looked up by
        ' name again on each pass. A table without a DMS column throws ArgumentException on its
        ' first row.
        For i = 0 To DetanDataSource.Tables(tableName).Rows.Count - 1
            ' String.Equals(Object) is ordinal and case-sensitive, and it returns False when the
            ' cell is not a String. A DMS stored as a number or as DBNull therefore never matches.
            If stabDurchm.Equals(DetanDataSource.Tables(tableName).Rows(i).Item("DMS")) Then
                ' Example: stabDurchm "20" returns the requested cell of the first row whose DMS
                ' text is exactly "20". "20 " with a trailing space finds nothing and returns an
                ' empty string.
                Return DetanDataSource.Tables(tableName).Rows(i).Item(columnName).ToString
            End If
        Next
        ' Reached when no row matched, including when the table has no rows.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Deduction dimension for the rod type, material and size DMS. Returns 0 in three cases: no
    ''' row has that DMS, the type or material has no branch, or the stored value is 0. The three
    ''' cannot be told apart.
    ''' </summary>
    Public Function GetAbzugsmass(stabTyp As enStabStatus, material As enStabMaterial, dms As String) As Double
        ' A Double starts at 0. Every not-found case and every unhandled type or material ends
        ' with this value.
        Dim result As Double
        ' Dispatch is by rod type first, then by material. Each inner branch scans exactly one
        ' table.
        Select Case stabTyp
            Case enStabStatus.SysStab_Gab_Gab
                ' No inner Select has a Case Else, so a material without a case leaves result at
                ' 0.
                Select Case material
                    ' Both S460 finishes read the same table.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        ' The loop bound comes from _DataSource and the rows from DetanDataSource.
                        ' Both are the same instance, so index i stays within the table being
                        ' read.
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__S460.Rows.Count - 1
                            ' Takes the first row whose DMS equals dms ordinally. dms must not be
                            ' Nothing: calling Equals on it throws NullReferenceException as soon
                            ' as the table has a row.
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).DMS) Then
                                ' Example: with rows DMS "20" then "24", dms "24" skips the first
                                ' row and returns the second row's Abzugsmass.
                                result = DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).Abzugsmass
                                ' Exit For keeps the first match. Without it, a later row with the
                                ' same DMS would overwrite result.
                                Exit For
                            End If
                        Next
                    ' For Gab_Gab both A4 finishes read the A4 druckpoliert table. For Gab_Muff
                    ' and Muff_Muff they read separate tables per finish.
                    Case enStabMaterial.A4_handpoliert, enStabMaterial.A4_druckpoliert
                        ' Example: A4_handpoliert and A4_druckpoliert with the same dms return the
                        ' same number here, whereas under SysStab_Gab_Muff the two finishes can
                        ' differ.
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    ' All three Duplex finishes share one table per rod type.
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        ' Any Duplex alias, such as DUPLEX78, lands in this case too.
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                End Select
            ' Also reached through Muffenende, Teillaenge, stEinzelStab and einStabGekuerzt, which
            ' all share this value.
            Case enStabStatus.SysStab_Gab_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Gab_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_S460.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Muff_S460.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    ' Example: Teillaenge with V4A_RA reaches this case and reads the druckpoliert
                    ' table.
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    ' A4_unbehandelt is not listed next to the two A4 finishes, so for this rod
                    ' type it leaves the Select with result 0.
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                End Select
            ' Also reached through Kreuzverband_Mitte_mit_Abzug, NettoStablaenge and
            ' dreiStaebeGekuerzt.
            Case enStabStatus.SysStab_Muff_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Muff_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_S460.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_Muff_S460.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    ' Same split into one table per finish as under SysStab_Gab_Muff.
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                End Select
            ' Also reached through Muffenende_mit_Bolzen, stKreuzmuffenStab and
            ' zweiStaebeGekuerzt.
            Case enStabStatus.SysStab_Gab_KrzMuff
                Select Case material
                    ' For cross-sleeve combinations every S460 and A4 finish reads the S460 table.
                    ' Only Duplex has its own table.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        ' Example: stKreuzmuffenStab with V4A_ELOX reads this S460 table and
                        ' returns the same row as with WB.
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                End Select
            ' Also reached through Muffe, stMuffenKreuzmuffenStab and vierStaebeGekuerzt.
            Case enStabStatus.SysStab_Muff_KrzMuff
                Select Case material
                    ' The same four-material grouping as SysStab_Gab_KrzMuff, so the A4 finishes
                    ' read the S460 table here as well.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i).DMS) Then
                                result = DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i).Abzugsmass
                                Exit For
                            End If
                        Next
                End Select
            ' Covers EinzStab_oGabMuff and any value outside the enum.
            Case Else
                ' Assigning 0 gives the same result as leaving result untouched, because the
                ' Double already holds 0.
                result = 0
        End Select
        ' Callers cannot use this value to tell found from not found. GetMinStabLaenge and
        ' GetMaxStabLaenge return -1 for that.
        Return result
    End Function
    ''' <summary>
    ''' Minimum thread length for size DMS. Duplex materials read Gewinde_SysL_Duplex. Every other
    ''' material, including a value outside the enum, reads Gewinde_SysL. Returns 0 when no row
    ''' matches.
    ''' </summary>
    Public Function GetMinGewindeLaenge(dms As String, material As enStabMaterial) As Double
        ' Stays 0 unless a row matches.
        Dim result As Double
        ' Only Duplex has its own table. Case Else catches every other value, A4_unbehandelt and
        ' stUndefiniert included, so every material gets a table.
        Select Case material
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                For i = 0 To _DataSource.Gewinde_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL_Duplex.Item(i).DMS) Then
                        ' Example: DUPLEX91 with dms "20" returns SysL_MIN from the first
                        ' Gewinde_SysL_Duplex row whose DMS is "20".
                        result = DetanDataSource.Gewinde_SysL_Duplex.Item(i).SysL_MIN
                        Exit For
                    End If
                Next
            Case Else
                ' Example: V4A_ELOX is not Duplex, so it reads Gewinde_SysL and returns the same
                ' row as WB.
                For i = 0 To _DataSource.Gewinde_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL.Item(i).DMS) Then
                        result = DetanDataSource.Gewinde_SysL.Item(i).SysL_MIN
                        Exit For
                    End If
                Next
        End Select
        ' 0 is returned both when no row matched and when the stored minimum is 0.
        Return result
    End Function
    ''' <summary>
    ''' Long-thread variant. Non-Duplex materials read GewindeLang_SysL, but Duplex materials read
    ''' the same Gewinde_SysL_Duplex row as GetMinGewindeLaenge, so both methods return the same
    ''' value for Duplex.
    ''' </summary>
    Public Function GetMinGewindeLaenge_Lang(dms As String, material As enStabMaterial) As Double
        Dim result As Double
        Select Case material
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                For i = 0 To _DataSource.Gewinde_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL_Duplex.Item(i).DMS) Then
                        result = DetanDataSource.Gewinde_SysL_Duplex.Item(i).SysL_MIN
                        Exit For
                    End If
                Next
            Case Else
                ' GewindeLang_SysL replaces Gewinde_SysL for every non-Duplex material. A DMS
                ' listed only in Gewinde_SysL returns 0 here.
                For i = 0 To _DataSource.GewindeLang_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.GewindeLang_SysL.Item(i).DMS) Then
                        result = DetanDataSource.GewindeLang_SysL.Item(i).SysL_MIN
                        Exit For
                    End If
                Next
        End Select
        ' Callers cannot tell a missing DMS from a stored 0.
        Return result
    End Function

    ''' <summary>
    ''' Same table choice as GetMinGewindeLaenge, reading SysL_MAX instead. Returns 0 when no row
    ''' matches.
    ''' </summary>
    Public Function GetMaxGewindeLaenge(dms As String, material As enStabMaterial) As Double
        Dim result As Double
        Select Case material
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                ' Same Duplex table and same first matching row as GetMinGewindeLaenge, so a DMS
                ' yields both bounds or neither.
                For i = 0 To _DataSource.Gewinde_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL_Duplex.Item(i).DMS) Then
                        result = DetanDataSource.Gewinde_SysL_Duplex.Item(i).SysL_MAX
                        Exit For
                    End If
                Next
            Case Else
                ' Min and max come from one Gewinde_SysL row, so a DMS found by
                ' GetMinGewindeLaenge is found here too.
                For i = 0 To _DataSource.Gewinde_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL.Item(i).DMS) Then
                        result = DetanDataSource.Gewinde_SysL.Item(i).SysL_MAX
                        Exit For
                    End If
                Next
        End Select
        ' 0 here can mean no row, so a caller using min and max as a range should check for it.
        Return result
    End Function

    ''' <summary>
    ''' Same table choice as GetMinGewindeLaenge_Lang, reading SysL_MAX. For Duplex it returns the
    ''' same value as GetMaxGewindeLaenge.
    ''' </summary>
    Public Function GetMaxGewindeLaenge_Lang(dms As String, material As enStabMaterial) As Double
        Dim result As Double
        Select Case material
            ' Duplex again reads Gewinde_SysL_Duplex, so the long and normal variants agree for
            ' Duplex.
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                For i = 0 To _DataSource.Gewinde_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.Gewinde_SysL_Duplex.Item(i).DMS) Then
                        result = DetanDataSource.Gewinde_SysL_Duplex.Item(i).SysL_MAX
                        Exit For
                    End If
                Next
            Case Else
                ' Together with GetMinGewindeLaenge_Lang, the two bounds come from one
                ' GewindeLang_SysL row.
                For i = 0 To _DataSource.GewindeLang_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.GewindeLang_SysL.Item(i).DMS) Then
                        result = DetanDataSource.GewindeLang_SysL.Item(i).SysL_MAX
                        Exit For
                    End If
                Next
        End Select
        ' Returns 0 when no row matched.
        Return result
    End Function

    ''' <summary>
    ''' Minimum system length of a cross-sleeve rod for size DMS. Duplex materials read
    ''' KrzMuffStab_SysL_Duplex and all others read KrzMuffStab_SysL. Returns 0 when no row matches.
    ''' </summary>
    Public Function GetMinStabLaenge_KrzMuffStab(dms As String, material As enStabMaterial) As Double
        Dim result As Double
        Select Case material
            ' Any Duplex member or alias selects the Duplex cross-sleeve table.
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                For i = 0 To _DataSource.KrzMuffStab_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.KrzMuffStab_SysL_Duplex.Item(i).DMS) Then
                        ' These tables name the columns MIN_SysL and MAX_SysL, in the opposite
                        ' order to SysL_MIN in the thread tables.
                        result = DetanDataSource.KrzMuffStab_SysL_Duplex.Item(i).MIN_SysL
                        Exit For
                    End If
                Next
            Case Else
                ' Example: stStahl1_4401_gebeizt reads KrzMuffStab_SysL, as does every S460 or A4
                ' material.
                For i = 0 To _DataSource.KrzMuffStab_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.KrzMuffStab_SysL.Item(i).DMS) Then
                        result = DetanDataSource.KrzMuffStab_SysL.Item(i).MIN_SysL
                        Exit For
                    End If
                Next
        End Select
        ' Returns 0 when no row matched, unlike GetMinStabLaenge, which returns -1.
        Return result
    End Function
    ''' <summary>
    ''' Counterpart of GetMinStabLaenge_KrzMuffStab reading MAX_SysL, with the same table choice and
    ''' the same 0 when nothing matches.
    ''' </summary>
    Public Function GetMaxStabLaenge_KrzMuffStab(dms As String, material As enStabMaterial) As Double
        Dim result As Double
        Select Case material
            Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                For i = 0 To _DataSource.KrzMuffStab_SysL_Duplex.Rows.Count - 1
                    If dms.Equals(DetanDataSource.KrzMuffStab_SysL_Duplex.Item(i).DMS) Then
                        ' Reads the same Duplex row as GetMinStabLaenge_KrzMuffStab, so both
                        ' bounds belong to one DMS entry.
                        result = DetanDataSource.KrzMuffStab_SysL_Duplex.Item(i).MAX_SysL
                        Exit For
                    End If
                Next
            Case Else
                For i = 0 To _DataSource.KrzMuffStab_SysL.Rows.Count - 1
                    If dms.Equals(DetanDataSource.KrzMuffStab_SysL.Item(i).DMS) Then
                        ' Same table and row as the minimum for every non-Duplex material.
                        result = DetanDataSource.KrzMuffStab_SysL.Item(i).MAX_SysL
                        Exit For
                    End If
                Next
        End Select
        ' Returns 0 when nothing matched.
        Return result
    End Function
    ''' <summary>
    ''' Minimum rod length for a rod type, material and size. Unlike GetAbzugsmass, it returns from
    ''' inside the loop and gives -1 when nothing matches, so a stored 0 stays distinguishable from
    ''' "not found". The column depends on the rod type: EinzStab_SysL_MIN, _1_6_, _1_4_St_Krz_,
    ''' _2_3_4_5_, _2_3_St_Krz_ or MIN. The S460 tables spell some of these with extra underscores.
    ''' </summary>
    Public Function GetMinStabLaenge(stabTyp As enStabStatus, material As enStabMaterial, dms As String) As Double
        ' There is no result variable. Each branch returns from inside its loop, and only a miss
        ' reaches the closing Return -1.
        Select Case stabTyp
            Case enStabStatus.SysStab_Gab_Gab
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).DMS) Then
                                ' The first matching row ends the whole method; later rows with
                                ' the same DMS are not read.
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).EinzStab_SysL_MIN
                            End If
                        Next
                    ' Both A4 finishes share the one Gab_Gab A4 table here, the same choice
                    ' GetAbzugsmass makes.
                    Case enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).DMS) Then
                                ' The Gab_Gab tables hold their minimum in EinzStab_SysL_MIN, with
                                ' the same column name in all three materials.
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).EinzStab_SysL_MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).EinzStab_SysL_MIN
                            End If
                        Next
                End Select
            ' Example: stEinzelStab with S460_walzblank arrives here and reads
            ' _1_6_Stab_SysL___MIN, not the EinzStab_o_Muff_Gab tables.
            Case enStabStatus.SysStab_Gab_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Gab_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_S460.Item(i).DMS) Then
                                ' The S460 table spells the column _1_6_Stab_SysL___MIN with three
                                ' underscores, while the A4 and Duplex tables use
                                ' _1_6_Stab_SysL_MIN. A renamed column must be changed in each
                                ' branch.
                                Return DetanDataSource._SysStab_Gab_Muff_S460.Item(i)._1_6_Stab_SysL___MIN
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i)._1_6_Stab_SysL_MIN
                            End If
                        Next
                    ' A4_unbehandelt has no case here and falls through to -1.
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i)._1_6_Stab_SysL_MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i)._1_6_Stab_SysL_MIN
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Gab_KrzMuff
                Select Case material
                    ' The two A4 finishes fall into the S460 table here, the same as in
                    ' GetAbzugsmass and GetMaxStabLaenge.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i).DMS) Then
                                ' _1_4_St_Krz_MIN has the same name in the S460 and Duplex tables,
                                ' so only the table differs between the two cases.
                                Return DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i)._1_4_St_Krz_MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i)._1_4_St_Krz_MIN
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Muff_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Muff_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_S460.Item(i).DMS) Then
                                ' The S460 spelling again has three underscores before MIN, unlike
                                ' the A4 and Duplex columns below.
                                Return DetanDataSource._SysStab_Muff_Muff_S460.Item(i)._2_3_4_5_Stab_SysL___MIN
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i)._2_3_4_5_Stab_SysL_MIN
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i)._2_3_4_5_Stab_SysL_MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i)._2_3_4_5_Stab_SysL_MIN
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Muff_KrzMuff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i).DMS) Then
                                ' Example: Muffe with V4A_RA returns _2_3_St_Krz_MIN from the S460
                                ' table.
                                Return DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i)._2_3_St_Krz_MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i)._2_3_St_Krz_MIN
                            End If
                        Next
                End Select

            ' EinzStab_oGabMuff is handled only here and in GetMaxStabLaenge.
            Case enStabStatus.EinzStab_oGabMuff
                ' Unlike the cross-sleeve types, this branch keeps one table per A4 finish, like
                ' SysStab_Gab_Muff.
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_S460.Item(i).DMS) Then
                                ' The EinzStab tables use the plain column names MIN and MAX.
                                Return DetanDataSource.EinzStab_o_Muff_Gab_S460.Item(i).MIN
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_A4_druckpol.Item(i).MIN
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_A4_handpol.Item(i).MIN
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_Duplex.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_Duplex.Item(i).MIN
                            End If
                        Next
                End Select
        End Select
        ' Reached when no row matched, when the type and material pair has no branch, or when
        ' either argument is outside its enum.
        Return -1
    End Function

    ''' <summary>
    ''' Mirror of GetMinStabLaenge reading the MAX columns. The table choice per rod type and
    ''' material is identical, and -1 again means not found. When a table or material is added, keep
    ''' the two methods in step.
    ''' </summary>
    Public Function GetMaxStabLaenge(stabTyp As enStabStatus, material As enStabMaterial, dms As String) As Double
        ' Each branch matches the branch in the same position in GetMinStabLaenge, so for one rod
        ' type, material and DMS both bounds come from one row.
        Select Case stabTyp
            Case enStabStatus.SysStab_Gab_Gab
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).DMS) Then
                                ' A caller testing min <= length <= max should check both results
                                ' for -1 first, because a -1 maximum rejects every positive
                                ' length.
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__S460.Item(i).EinzStab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__A4_dpo.Item(i).EinzStab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Gab__o_Muff__Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Gab__o_Muff__Duplex.Item(i).EinzStab_SysL_MAX
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Gab_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Gab_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_S460.Item(i).DMS) Then
                                ' The S460 column name has three underscores here as well.
                                Return DetanDataSource._SysStab_Gab_Muff_S460.Item(i)._1_6_Stab_SysL___MAX
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_A4_druckpol.Item(i)._1_6_Stab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_A4_handpol.Item(i)._1_6_Stab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_Muff_Duplex.Item(i)._1_6_Stab_SysL_MAX
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Gab_KrzMuff
                Select Case material
                    ' The A4 finishes again read the S460 cross-sleeve table.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_KrzMuff_S460.Item(i)._1_4_St_Krz_MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Gab_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Gab_KrzMuff_Duplex.Item(i)._1_4_St_Krz_MAX
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Muff_Muff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource._SysStab_Muff_Muff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_S460.Item(i).DMS) Then
                                ' The S460 table uses its three-underscore spelling for the MAX
                                ' column too.
                                Return DetanDataSource._SysStab_Muff_Muff_S460.Item(i)._2_3_4_5_Stab_SysL___MAX
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_A4_druckpol.Item(i)._2_3_4_5_Stab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_A4_handpol.Item(i)._2_3_4_5_Stab_SysL_MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_Muff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_Muff_Duplex.Item(i)._2_3_4_5_Stab_SysL_MAX
                            End If
                        Next
                End Select
            Case enStabStatus.SysStab_Muff_KrzMuff
                Select Case material
                    ' Same four-material grouping as in GetMinStabLaenge.
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank, enStabMaterial.A4_druckpoliert, enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_KrzMuff_S460.Item(i)._2_3_St_Krz_MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource._SysStab_Muff_KrzMuff_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i).DMS) Then
                                Return DetanDataSource._SysStab_Muff_KrzMuff_Duplex.Item(i)._2_3_St_Krz_MAX
                            End If
                        Next
                End Select

            ' Reachable only by naming EinzStab_oGabMuff, since no alias has its value.
            Case enStabStatus.EinzStab_oGabMuff
                Select Case material
                    Case enStabMaterial.S460_feuerverzinkt, enStabMaterial.S460_walzblank
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_S460.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_S460.Item(i).DMS) Then
                                ' Reads MAX from the same first matching row whose MIN
                                ' GetMinStabLaenge returns.
                                Return DetanDataSource.EinzStab_o_Muff_Gab_S460.Item(i).MAX
                            End If
                        Next
                    Case enStabMaterial.A4_druckpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_A4_druckpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_A4_druckpol.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_A4_druckpol.Item(i).MAX
                            End If
                        Next
                    Case enStabMaterial.A4_handpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_A4_handpol.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_A4_handpol.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_A4_handpol.Item(i).MAX
                            End If
                        Next
                    Case enStabMaterial.Duplex_elektropoliert, enStabMaterial.Duplex_satinpoliert, enStabMaterial.Duplex_handpoliert
                        For i = 0 To _DataSource.EinzStab_o_Muff_Gab_Duplex.Rows.Count - 1
                            If dms.Equals(DetanDataSource.EinzStab_o_Muff_Gab_Duplex.Item(i).DMS) Then
                                Return DetanDataSource.EinzStab_o_Muff_Gab_Duplex.Item(i).MAX
                            End If
                        Next
                End Select
        End Select
        ' Same fall-through cases as in GetMinStabLaenge.
        Return -1
    End Function

End Class
