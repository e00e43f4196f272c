Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' Module [Global]: the dialog texts, the valve records of the five series (VP_*), the state
' flags, the names of the calculation logs and the series' lists and tables.
'----------------------------------------------------------------------------------------------
Partial Public Module [Global]

    '---- Dialogtexte (Grössen nach DiaText.2.vb)
    Public Const MDEF As Single = 3.0E+33
    ''' <summary>
    ''' MDIALOG has 40 rows (0 to 39) of 501 texts (0 to 500), because a bound in VB is the highest
    ''' index, not the count. Like every string array in this module, its elements are Nothing until
    ''' something fills them. Concatenating Nothing with &amp; gives an empty string, but calling a
    ''' String method on it throws.
    ''' </summary>
    Public MDIALOG(39, 500) As String
    ''' <summary>
    ''' BDIALOG is one-dimensional with 140 entries (0 to 139), so unlike MDIALOG an entry is
    ''' reached by a single index.
    ''' </summary>
    Public BDIALOG(139) As String
    ''' <summary>
    ''' IDIALOG holds 3 x 2 texts and info28dialog 6 x 5. An index past these bounds throws
    ''' IndexOutOfRangeException, so a dialog that needs more entries needs its bound raised here.
    ''' </summary>
    Public IDIALOG(2, 1) As String
    Public info28dialog(5, 4) As String
    ''' <summary>
    ''' DRUCKDIALOG has 501 entries, the same upper bound as the second dimension of MDIALOG.
    ''' </summary>
    Public DRUCKDIALOG(500) As String

    '---- Zustand
    Public Global_FormModify As Boolean
    ''' <summary>
    ''' Global_FormModify is a Boolean, while this field and Global_WORDVorlageModify are Integers.
    ''' They start at False and 0 respectively, and the Integers can carry more than two states.
    ''' </summary>
    Public Global_FormModifyText As Integer
    Public Global_WORDVorlageModify As Integer
    ''' <summary>
    ''' Global_Navigator is the only state string given an initial value, so it reads as "" rather
    ''' than Nothing before its first assignment.
    ''' </summary>
    Public Global_Navigator As String = ""
    ''' <summary>
    ''' Starts at 0 until set. The SDIN, SEP and SM structures keep their own ta_grdK per record,
    ''' which their Initialize resets. VentilPasstVSE and VentilPasstSAPI have no such field, so
    ''' their records cannot carry it.
    ''' </summary>
    Public Global_Ta_GrdK As Single
    ''' <summary>
    ''' These are module-wide counterparts of the alpha_gas_ist and alpha_fluess_ist fields that
    ''' every VentilPasst structure declares. Initialize on a record resets only the record's own
    ''' copy, never these.
    ''' </summary>
    Public Global_alpha_gas_ist As Single
    Public Global_alpha_fluess_ist As Single
    ''' <summary>
    ''' Being an Integer, it holds only whole percentages. Under Option Strict Off, assigning 2.5
    ''' stores 2 and assigning 3.5 stores 4, because VB rounds halves to the even number.
    ''' </summary>
    Public Global_DruckverlustAmEintritt As Integer = 3 '-- % Druckverlust am Eintritt (3 % Regel; SEP: 50)
    ''' <summary>
    ''' There are eight fields, an ansi and a din value for each of SAPI, SDIN, SM and SEP; VSE has
    ''' none. All four of those records carry their own pmax_ansi_druckabfall_prozent, but only
    ''' VentilPasstSDIN and VentilPasstSM also have a pmax_din_druckabfall_prozent. The din globals
    ''' for SAPI and SEP therefore have no per-record counterpart.
    ''' </summary>
    Public Global_Druckabfall_prozent_ansi_SAPI As Single
    Public Global_Druckabfall_prozent_din_SAPI As Single
    Public Global_Druckabfall_prozent_ansi_SDIN As Single
    Public Global_Druckabfall_prozent_din_SDIN As Single
    Public Global_Druckabfall_prozent_ansi_SM As Single
    Public Global_Druckabfall_prozent_din_SM As Single
    Public Global_Druckabfall_prozent_ansi_SEP As Single
    Public Global_Druckabfall_prozent_din_SEP As Single
    ''' <summary>
    ''' Starts at 0 when the program loads; nothing in this module changes it.
    ''' </summary>
    Public Global_Stoffdaten_EXCELDatenGelesen As Integer

    '---- Dateinamen der Berechnungsprotokolle (belegt in Main)
    Public Global_VSE_AlleBerechnen As String = ""
    ''' <summary>
    ''' Together with Global_VSE_AlleBerechnen, each of the prefixes VSE, SM, SD, S and SEP gets the
    ''' same five names: AlleBerechnen, Berechnen2, Berechnen3, Berechnen3QausHub and
    ''' Berechnen3MinMaxHub. That makes 25 in all, plus Global_QuerschnittBerechnen. Every one
    ''' starts as an empty string rather than Nothing, so a test against "" finds a name that has
    ''' not been assigned yet. A new series needs all five names to keep the pattern.
    ''' </summary>
    Public Global_VSE_Berechnen2 As String = ""
    Public Global_VSE_Berechnen3 As String = ""
    Public Global_VSE_Berechnen3QausHub As String = ""
    Public Global_VSE_Berechnen3MinMaxHub As String = ""
    Public Global_SM_AlleBerechnen As String = ""
    Public Global_SM_Berechnen2 As String = ""
    Public Global_SM_Berechnen3 As String = ""
    Public Global_SM_Berechnen3QausHub As String = ""
    Public Global_SM_Berechnen3MinMaxHub As String = ""
    Public Global_SD_AlleBerechnen As String = ""
    Public Global_SD_Berechnen2 As String = ""
    Public Global_SD_Berechnen3 As String = ""
    Public Global_SD_Berechnen3QausHub As String = ""
    Public Global_SD_Berechnen3MinMaxHub As String = ""
    Public Global_S_AlleBerechnen As String = ""
    Public Global_S_Berechnen2 As String = ""
    Public Global_S_Berechnen3 As String = ""
    Public Global_S_Berechnen3QausHub As String = ""
    Public Global_S_Berechnen3MinMaxHub As String = ""
    Public Global_SEP_AlleBerechnen As String = ""
    Public Global_SEP_Berechnen2 As String = ""
    Public Global_SEP_Berechnen3 As String = ""
    Public Global_SEP_Berechnen3QausHub As String = ""
    Public Global_SEP_Berechnen3MinMaxHub As String = ""
    ''' <summary>
    ''' This is the only log name not tied to a series prefix.
    ''' </summary>
    Public Global_QuerschnittBerechnen As String = ""

    '---- Ventilauswahl je Serie: (1) = gewähltes Ventil, _O/_C/_B bzw. _0.._5 = Listen je Haube/Baureihe
    Public VP_SDIN(1) As VentilPasstSDIN
    ''' <summary>
    ''' Each of these lists has 2238 elements (0 to 2237), the same size as the three SAPI lists. An
    ''' element is a structure stored inline, so its numbers start at 0 and its strings and arrays
    ''' at Nothing. Calling Initialize on the element in place, as in VP_SDIN_O(i).Initialize(),
    ''' gives it empty strings and fresh arrays.
    ''' </summary>
    Public VP_SDIN_O(2237) As VentilPasstSDIN
    Public VP_SDIN_C(2237) As VentilPasstSDIN
    Public VP_SDIN_B(2237) As VentilPasstSDIN
    ''' <summary>
    ''' A bound of 1 gives two elements, 0 and 1. SEP has only the _O list, with 688 elements (0 to
    ''' 687).
    ''' </summary>
    Public VP_SEP(1) As VentilPasstSEP
    Public VP_SEP_O(687) As VentilPasstSEP
    ''' <summary>
    ''' SM has only the _C and _B lists, with 25 elements each, and no _O list like SDIN, SEP and
    ''' SAPI have.
    ''' </summary>
    Public VP_SM(1) As VentilPasstSM
    Public VP_SM_C(24) As VentilPasstSM
    Public VP_SM_B(24) As VentilPasstSM
    ''' <summary>
    ''' The VSE lists are numbered _0, _1, _2, _4 and _5, with no _3, matching the V_Tabelle_vse
    ''' tables below, which also skip 3. Each list has 100 elements (0 to 99).
    ''' </summary>
    Public VP_VSE(1) As VentilPasstVSE
    Public VP_VSE_0(99) As VentilPasstVSE
    Public VP_VSE_1(99) As VentilPasstVSE
    Public VP_VSE_2(99) As VentilPasstVSE
    Public VP_VSE_4(99) As VentilPasstVSE
    Public VP_VSE_5(99) As VentilPasstVSE
    ''' <summary>
    ''' The SAPI lists mirror the SDIN ones: one selection record and three lists _O, _C and _B of
    ''' 2238 elements each.
    ''' </summary>
    Public VP_SAPI(1) As VentilPasstSAPI
    Public VP_SAPI_O(2237) As VentilPasstSAPI
    Public VP_SAPI_C(2237) As VentilPasstSAPI
    Public VP_SAPI_B(2237) As VentilPasstSAPI

    ''' <summary>
    ''' A Structure is a value type. After Dim v As VentilPasstSDIN = VP_SDIN_O(i), changing v.serie
    ''' leaves the list element untouched. The array fields are references, though, so
    ''' v.pmax_ansi_class_a(0) = 5 also changes the list element's array, until one of the two
    ''' records calls Initialize and gets new arrays. Until Initialize has run on a record, its
    ''' array fields are Nothing and indexing them throws.
    ''' </summary>
    Public Structure VentilPasstSDIN
        ''' <summary>
        ''' The fields, and the assignments in Initialize, follow alphabetical order regardless of
        ''' case. A new field needs its own line in Initialize too, or it keeps its old value when a
        ''' record is reused.
        ''' </summary>
        Public alpha_fluess_ist As Single
        Public alpha_gas_ist As Single
        Public Ausfuehrung As String
        Public BauteilGeprueft_966 As Integer
        Public dn_a As Single
        Public dn_a_zoll As String
        Public dn_e As Single
        Public dn_e_zoll As String
        Public drohr_a As Single
        Public drohr_e As Single
        ''' <summary>
        ''' ds is a String here, as in the other records. dn_a and dn_e are Singles, with their inch
        ''' forms kept as strings in dn_a_zoll and dn_e_zoll.
        ''' </summary>
        Public ds As String
        Public dv_max_PROZENT As Single
        Public dv_PROZENT As Single
        ''' <summary>
        ''' VentilPasstSDIN is the only structure with every field from F01 to F29. The others have
        ''' gaps, so code that copies F fields between record types must skip the ones the target
        ''' lacks.
        ''' </summary>
        Public F01 As Integer
        Public F02 As Integer
        Public F03 As Integer
        Public F04 As Integer
        Public F05 As Integer
        Public F06 As Integer
        Public F07 As Integer
        Public F08 As Integer
        Public F09 As Integer
        Public F10 As Integer
        Public F11 As Integer
        Public F12 As Integer
        Public F13 As Integer
        Public F14 As Integer
        Public F15 As Integer
        Public F16 As Integer
        Public F17 As Integer
        Public F18 As Integer
        Public F19 As Integer
        Public F20 As Integer
        Public F21 As Integer
        Public F22 As Integer
        Public F23 As Integer
        Public F24 As Integer
        Public F25 As Integer
        Public F26 As Integer
        Public F27 As Integer
        Public F28 As Integer
        Public F29 As Integer
        Public Haube As String
        Public ifeld As Integer
        Public iSortiment As Integer
        Public iwahl As Integer
        Public MatCode As String
        Public MatcodeEinsetzbar As String
        Public Optimal As Integer
        ''' <summary>
        ''' pamax_BARA sits beside the _b and _c variants here and in VentilPasstSEP. VentilPasstSM
        ''' and VentilPasstSAPI have only the _b and _c fields.
        ''' </summary>
        Public pamax_b_BARA As Single
        Public pamax_BARA As Single
        Public pamax_c_BARA As Single
        Public pansprech_BARA As Single
        Public pansprech_max_BARA As Single
        Public pansprech_min_BARA As Single
        Public pansprechwirk As Single
        ''' <summary>
        ''' Passt is a String, not a Boolean, and Initialize sets it to "" rather than to any yes/no
        ''' value.
        ''' </summary>
        Public Passt As String
        Public pawirk_BARA As Single
        Public pberechnen_BARA As Single
        Public peigengegendruck_BARA As Single
        ''' <summary>
        ''' peigengegendruck_status exists in VentilPasstSDIN, VentilPasstSEP and VentilPasstSM but
        ''' not in VentilPasstSAPI or VentilPasstVSE, although all five carry peigengegendruck_BARA.
        ''' </summary>
        Public peigengegendruck_status As Integer
        Public pemax_BARA As Single
        Public pemin_BARA As Single
        Public pewirk As Single
        Public pgegen_BARA As Single
        Public pgegen_kon_BARA As Single
        Public pgegen_var_BARA As Single
        ''' <summary>
        ''' Initialize sizes the pmax_ansi_* arrays 0 to 2, three entries each. The pmax_din_*
        ''' arrays get 0 to 6 for the _a arrays and 0 to 5 for the _e arrays.
        ''' </summary>
        Public pmax_ansi_ASMEB16_5_a() As String
        Public pmax_ansi_ASMEB16_5_e() As String
        Public pmax_ansi_class_a() As Single
        Public pmax_ansi_class_e() As Single
        Public pmax_ansi_DINWstnr_a() As String
        Public pmax_ansi_druckabfall_prozent As Single
        Public pmax_ansi_fehler As Integer
        Public pmax_ansi_fehler_a() As Boolean
        Public pmax_ansi_fehler_e() As Boolean
        Public pmax_ansi_iKonTemp_a() As Boolean
        Public pmax_ansi_iKonTemp_e() As Boolean
        Public pmax_ansi_matcode_a() As String
        Public pmax_ansi_matcode_e() As String
        Public pmax_ansi_pa_bara() As Single
        Public pmax_ansi_pa_design_bara As Single
        Public pmax_ansi_pawirk_bara As Single
        Public pmax_ansi_pawirk_vorentspannung_bara As Single
        Public pmax_ansi_pe_bara() As Single
        Public pmax_ansi_pe_design_bara As Single
        Public pmax_ansi_pzul_a_barg() As Single
        Public pmax_ansi_pzul_a_faktor() As Single
        Public pmax_ansi_pzul_a_faktor_barg() As Single
        Public pmax_ansi_pzul_e_barg() As Single
        Public pmax_ansi_sKonTempInfo_a() As String
        Public pmax_ansi_sKonTempInfo_e() As String
        Public pmax_ansi_ta_design_GrdC As Single
        Public pmax_ansi_ta_GrdC As Single
        Public pmax_ansi_te_design_GrdC As Single
        Public pmax_ansi_te_GrdC As Single
        Public pmax_ansi_temp_a_GrdC() As Single
        Public pmax_ansi_temp_e_GrdC() As Single
        Public pmax_din_druckabfall_prozent As Single
        Public pmax_din_EN1092_a() As String
        Public pmax_din_EN1092_e() As String
        Public pmax_din_fehler As Integer
        Public pmax_din_fehler_a() As Boolean
        Public pmax_din_fehler_e() As Boolean
        Public pmax_din_iKonTemp_a() As Boolean
        Public pmax_din_iKonTemp_e() As Boolean
        Public pmax_din_matcode_a() As String
        Public pmax_din_matcode_e() As String
        ''' <summary>
        ''' pmax_din_pa_bara and pmax_din_pe_bara are single values, whereas their ANSI counterparts
        ''' pmax_ansi_pa_bara and pmax_ansi_pe_bara are arrays. The same holds for the temp_a and
        ''' temp_e fields.
        ''' </summary>
        Public pmax_din_pa_bara As Single
        Public pmax_din_pa_design_bara As Single
        Public pmax_din_pamax_barg() As Single
        Public pmax_din_pamax_faktor() As Single
        Public pmax_din_pamax_faktor_barg() As Single
        Public pmax_din_pawirk_bara As Single
        Public pmax_din_pawirk_vorentspannung_bara As Single
        Public pmax_din_pe_bara As Single
        Public pmax_din_pe_design_bara As Single
        Public pmax_din_pemax_barg() As Single
        Public pmax_din_pn_a() As String
        Public pmax_din_pn_e() As String
        Public pmax_din_sKonTempInfo_a() As String
        Public pmax_din_sKonTempInfo_e() As String
        Public pmax_din_ta_design_GrdC As Single
        Public pmax_din_ta_GrdC As Single
        Public pmax_din_te_design_GrdC As Single
        Public pmax_din_te_GrdC As Single
        Public pmax_din_te_GrdK As Single
        Public pmax_din_temp_a_GrdC As Single
        Public pmax_din_temp_e_GrdC As Single
        ''' <summary>
        ''' pmax_matcode is separate from MatCode, MatcodeEinsetzbar and the per-entry
        ''' pmax_ansi_matcode_a/_e and pmax_din_matcode_a/_e arrays; Initialize empties all of them.
        ''' </summary>
        Public pmax_matcode As String
        Public pn_a As Single
        Public pn_e As Single
        Public pv_e_BAR As Single
        Public pv_e_PROZENT As Single
        Public qmanutz As Single
        Public qmerf As Single
        Public qmrech As Single
        Public regelwerk As String
        Public serie As String
        Public skb As String
        Public stellring As String
        ''' <summary>
        ''' Stueck is an Integer in every structure, so a count is always whole.
        ''' </summary>
        Public Stueck As Integer
        Public ta_grdC As Single
        Public ta_grdK As Single
        Public te_GrdC As Single
        Public te_grdK As Single
        Public te_max_grdK As Single
        Public te_min_grdK As Single
        Public v_pgegen_kon_max_PROZENT As Single
        Public v_pgegen_kon_PROZENT As Single
        Public v_pgegen_var_max_PROZENT As Single
        Public v_pgegen_var_PROZENT As Single
        Public VentilBez As String
        ''' <summary>
        ''' ZetaBekannt is an Integer here, in VentilPasstSM and in VentilPasstSAPI, but a Single in
        ''' VentilPasstSEP. A fractional value copied from SEP into one of these is rounded under
        ''' Option Strict Off.
        ''' </summary>
        Public ZetaBekannt As Integer
        ''' <summary>
        ''' Resets every field of this record: numbers to 0, strings to "", and each array to a new
        ''' zero-filled one through ReDim without Preserve, which drops the old contents. 0 is not
        ''' MDEF, so after Initialize a value reads as zero, not as the 3.0E+33 no-value marker.
        ''' Because new arrays are made, a record copied before the call no longer shares arrays
        ''' with this one afterwards. Calling Initialize on a selected record therefore also
        ''' discards anything a copy still expects to see through those arrays.
        ''' </summary>
        Sub Initialize()
            alpha_fluess_ist = 0
            alpha_gas_ist = 0
            Ausfuehrung = ""
            BauteilGeprueft_966 = 0
            dn_a = 0
            dn_a_zoll = ""
            dn_e = 0
            dn_e_zoll = ""
            drohr_a = 0
            drohr_e = 0
            ds = ""
            dv_max_PROZENT = 0
            dv_PROZENT = 0
            F01 = 0
            F02 = 0
            F03 = 0
            F04 = 0
            F05 = 0
            F06 = 0
            F07 = 0
            F08 = 0
            F09 = 0
            F10 = 0
            F11 = 0
            F12 = 0
            F13 = 0
            F14 = 0
            F15 = 0
            F16 = 0
            F17 = 0
            F18 = 0
            F19 = 0
            F20 = 0
            F21 = 0
            F22 = 0
            F23 = 0
            F24 = 0
            F25 = 0
            F26 = 0
            F27 = 0
            F28 = 0
            F29 = 0
            Haube = ""
            ifeld = 0
            iSortiment = 0
            iwahl = 0
            MatCode = ""
            MatcodeEinsetzbar = ""
            Optimal = 0
            pamax_b_BARA = 0
            pamax_BARA = 0
            pamax_c_BARA = 0
            pansprech_BARA = 0
            pansprech_max_BARA = 0
            pansprech_min_BARA = 0
            pansprechwirk = 0
            Passt = ""
            pawirk_BARA = 0
            pberechnen_BARA = 0
            peigengegendruck_BARA = 0
            peigengegendruck_status = 0
            pemax_BARA = 0
            pemin_BARA = 0
            pewirk = 0
            pgegen_BARA = 0
            pgegen_kon_BARA = 0
            pgegen_var_BARA = 0
            ' ReDim x(2) gives three entries, 0 to 2. Raising the bound here changes the size only
            ' for records initialized afterwards.
            ReDim pmax_ansi_ASMEB16_5_a(2)
            ReDim pmax_ansi_ASMEB16_5_e(2)
            ReDim pmax_ansi_class_a(2)
            ReDim pmax_ansi_class_e(2)
            ReDim pmax_ansi_DINWstnr_a(2)
            pmax_ansi_druckabfall_prozent = 0
            pmax_ansi_fehler = 0
            ReDim pmax_ansi_fehler_a(2)
            ReDim pmax_ansi_fehler_e(2)
            ReDim pmax_ansi_iKonTemp_a(2)
            ReDim pmax_ansi_iKonTemp_e(2)
            ReDim pmax_ansi_matcode_a(2)
            ReDim pmax_ansi_matcode_e(2)
            ReDim pmax_ansi_pa_bara(2)
            pmax_ansi_pa_design_bara = 0
            pmax_ansi_pawirk_bara = 0
            pmax_ansi_pawirk_vorentspannung_bara = 0
            ReDim pmax_ansi_pe_bara(2)
            pmax_ansi_pe_design_bara = 0
            ReDim pmax_ansi_pzul_a_barg(2)
            ReDim pmax_ansi_pzul_a_faktor(2)
            ReDim pmax_ansi_pzul_a_faktor_barg(2)
            ReDim pmax_ansi_pzul_e_barg(2)
            ReDim pmax_ansi_sKonTempInfo_a(2)
            ReDim pmax_ansi_sKonTempInfo_e(2)
            pmax_ansi_ta_design_GrdC = 0
            pmax_ansi_ta_GrdC = 0
            pmax_ansi_te_design_GrdC = 0
            pmax_ansi_te_GrdC = 0
            ReDim pmax_ansi_temp_a_GrdC(2)
            ReDim pmax_ansi_temp_e_GrdC(2)
            pmax_din_druckabfall_prozent = 0
            ' The din arrays differ in size by suffix: seven entries (0 to 6) for every _a array
            ' and six (0 to 5) for every _e array. Code that walks both must use each array's own
            ' UBound.
            ReDim pmax_din_EN1092_a(6)
            ReDim pmax_din_EN1092_e(5)
            pmax_din_fehler = 0
            ReDim pmax_din_fehler_a(6)
            ReDim pmax_din_fehler_e(5)
            ReDim pmax_din_iKonTemp_a(6)
            ReDim pmax_din_iKonTemp_e(5)
            ReDim pmax_din_matcode_a(6)
            ReDim pmax_din_matcode_e(5)
            pmax_din_pa_bara = 0
            pmax_din_pa_design_bara = 0
            ReDim pmax_din_pamax_barg(6)
            ReDim pmax_din_pamax_faktor(6)
            ReDim pmax_din_pamax_faktor_barg(6)
            pmax_din_pawirk_bara = 0
            pmax_din_pawirk_vorentspannung_bara = 0
            pmax_din_pe_bara = 0
            pmax_din_pe_design_bara = 0
            ReDim pmax_din_pemax_barg(5)
            ReDim pmax_din_pn_a(6)
            ReDim pmax_din_pn_e(5)
            ReDim pmax_din_sKonTempInfo_a(6)
            ReDim pmax_din_sKonTempInfo_e(5)
            pmax_din_ta_design_GrdC = 0
            pmax_din_ta_GrdC = 0
            pmax_din_te_design_GrdC = 0
            pmax_din_te_GrdC = 0
            pmax_din_te_GrdK = 0
            pmax_din_temp_a_GrdC = 0
            pmax_din_temp_e_GrdC = 0
            pmax_matcode = ""
            pn_a = 0
            pn_e = 0
            pv_e_BAR = 0
            pv_e_PROZENT = 0
            qmanutz = 0
            qmerf = 0
            qmrech = 0
            regelwerk = ""
            serie = ""
            skb = ""
            stellring = ""
            Stueck = 0
            ta_grdC = 0
            ta_grdK = 0
            te_GrdC = 0
            te_grdK = 0
            te_max_grdK = 0
            te_min_grdK = 0
            v_pgegen_kon_max_PROZENT = 0
            v_pgegen_kon_PROZENT = 0
            v_pgegen_var_max_PROZENT = 0
            v_pgegen_var_PROZENT = 0
            VentilBez = ""
            ZetaBekannt = 0
        End Sub
    End Structure

    ''' <summary>
    ''' The SEP record has no pmax_din_* fields and no stellring. It splits ds into ds_a and ds_e
    ''' and adds AusfuehrungMitSE, AusfuehrungSOH, the B16_5_Text fields, LNr and Zertifiziert. Its
    ''' ANSI arrays hold five entries each (0 to 4).
    ''' </summary>
    Public Structure VentilPasstSEP
        Public alpha_fluess_ist As Single
        Public alpha_gas_ist As Single
        Public AusfuehrungMitSE As String
        Public AusfuehrungSOH As String
        Public B16_5_Text_a As String
        Public B16_5_Text_e As String
        Public dn_a As Single
        Public dn_a_zoll As String
        Public dn_e As Single
        Public dn_e_zoll As String
        Public drohr_a As Single
        Public drohr_e As Single
        Public ds_a As String
        Public ds_e As String
        Public dv_max_PROZENT As Single
        Public dv_PROZENT As Single
        ''' <summary>
        ''' SEP has F02 to F09, F18 to F23, F25 and F27 to F29, so F01, F10 to F17, F24 and F26 do
        ''' not exist here.
        ''' </summary>
        Public F02 As Integer
        Public F03 As Integer
        Public F04 As Integer
        Public F05 As Integer
        Public F06 As Integer
        Public F07 As Integer
        Public F08 As Integer
        Public F09 As Integer
        Public F18 As Integer
        Public F19 As Integer
        Public F20 As Integer
        Public F21 As Integer
        Public F22 As Integer
        Public F23 As Integer
        Public F25 As Integer
        Public F27 As Integer
        Public F28 As Integer
        Public F29 As Integer
        Public Haube As String
        Public ifeld As Integer
        Public iSortiment As Integer
        Public iwahl As Integer
        Public LNr As Integer
        Public MatCode As String
        Public MatcodeEinsetzbar As String
        Public Optimal As Integer
        Public pamax_b_BARA As Single
        Public pamax_BARA As Single
        Public pamax_c_BARA As Single
        Public pansprech_BARA As Single
        Public pansprech_max_BARA As Single
        Public pansprech_min_BARA As Single
        Public pansprechwirk As Single
        Public Passt As String
        Public pawirk_BARA As Single
        Public pberechnen_BARA As Single
        Public peigengegendruck_BARA As Single
        Public peigengegendruck_status As Integer
        Public pemax_BARA As Single
        Public pemin_BARA As Single
        Public pewirk As Single
        Public pgegen_BARA As Single
        Public pgegen_kon_BARA As Single
        Public pgegen_var_BARA As Single
        Public pmax_ansi_ASMEB16_5_a() As String
        Public pmax_ansi_ASMEB16_5_e() As String
        Public pmax_ansi_class_a() As Single
        Public pmax_ansi_class_e() As Single
        Public pmax_ansi_DINWstnr_a() As String
        Public pmax_ansi_druckabfall_prozent As Single
        Public pmax_ansi_fehler As Integer
        Public pmax_ansi_fehler_a() As Boolean
        Public pmax_ansi_fehler_e() As Boolean
        Public pmax_ansi_iKonTemp_a() As Boolean
        Public pmax_ansi_iKonTemp_e() As Boolean
        Public pmax_ansi_matcode_a() As String
        Public pmax_ansi_matcode_e() As String
        Public pmax_ansi_pa_bara() As Single
        Public pmax_ansi_pa_design_bara As Single
        Public pmax_ansi_pawirk_bara As Single
        Public pmax_ansi_pawirk_vorentspannung_bara As Single
        Public pmax_ansi_pe_bara() As Single
        Public pmax_ansi_pe_design_bara As Single
        Public pmax_ansi_pzul_a_barg() As Single
        Public pmax_ansi_pzul_a_faktor() As Single
        Public pmax_ansi_pzul_a_faktor_barg() As Single
        Public pmax_ansi_pzul_e_barg() As Single
        Public pmax_ansi_sKonTempInfo_a() As String
        Public pmax_ansi_sKonTempInfo_e() As String
        Public pmax_ansi_ta_design_GrdC As Single
        Public pmax_ansi_ta_GrdC As Single
        Public pmax_ansi_te_design_GrdC As Single
        Public pmax_ansi_te_GrdC As Single
        Public pmax_ansi_temp_a_GrdC() As Single
        Public pmax_ansi_temp_e_GrdC() As Single
        Public pmax_matcode As String
        Public pn_a As Single
        Public pn_e As Single
        Public pv_e_BAR As Single
        Public pv_e_PROZENT As Single
        Public qmanutz As Single
        Public qmerf As Single
        Public qmrech As Single
        Public regelwerk As String
        Public serie As String
        Public skb As String
        Public Stueck As Integer
        Public ta_grdC As Single
        Public ta_grdK As Single
        Public te_GrdC As Single
        Public te_grdK As Single
        Public te_max_grdK As Single
        Public te_min_grdK As Single
        Public v_pgegen_kon_max_PROZENT As Single
        Public v_pgegen_kon_PROZENT As Single
        Public v_pgegen_var_max_PROZENT As Single
        Public v_pgegen_var_PROZENT As Single
        Public VentilBez As String
        Public Zertifiziert As String
        ''' <summary>
        ''' ZetaBekannt is a Single here, while VentilPasstSDIN, VentilPasstSM and VentilPasstSAPI
        ''' declare it as an Integer. A fraction stored here is rounded when assigned to them under
        ''' Option Strict Off.
        ''' </summary>
        Public ZetaBekannt As Single
        ''' <summary>
        ''' Performs the same reset as VentilPasstSDIN.Initialize, with every pmax_ansi_* array made
        ''' anew with five entries. There are no DIN arrays to allocate.
        ''' </summary>
        Sub Initialize()
            alpha_fluess_ist = 0
            alpha_gas_ist = 0
            AusfuehrungMitSE = ""
            AusfuehrungSOH = ""
            B16_5_Text_a = ""
            B16_5_Text_e = ""
            dn_a = 0
            dn_a_zoll = ""
            dn_e = 0
            dn_e_zoll = ""
            drohr_a = 0
            drohr_e = 0
            ds_a = ""
            ds_e = ""
            dv_max_PROZENT = 0
            dv_PROZENT = 0
            F02 = 0
            F03 = 0
            F04 = 0
            F05 = 0
            F06 = 0
            F07 = 0
            F08 = 0
            F09 = 0
            F18 = 0
            F19 = 0
            F20 = 0
            F21 = 0
            F22 = 0
            F23 = 0
            F25 = 0
            F27 = 0
            F28 = 0
            F29 = 0
            Haube = ""
            ifeld = 0
            iSortiment = 0
            iwahl = 0
            LNr = 0
            MatCode = ""
            MatcodeEinsetzbar = ""
            Optimal = 0
            pamax_b_BARA = 0
            pamax_BARA = 0
            pamax_c_BARA = 0
            pansprech_BARA = 0
            pansprech_max_BARA = 0
            pansprech_min_BARA = 0
            pansprechwirk = 0
            Passt = ""
            pawirk_BARA = 0
            pberechnen_BARA = 0
            peigengegendruck_BARA = 0
            peigengegendruck_status = 0
            pemax_BARA = 0
            pemin_BARA = 0
            pewirk = 0
            pgegen_BARA = 0
            pgegen_kon_BARA = 0
            pgegen_var_BARA = 0
            ' Bound 4 gives five entries, against bound 2 in VentilPasstSDIN and VentilPasstSAPI
            ' and bound 1 in VentilPasstSM.
            ReDim pmax_ansi_ASMEB16_5_a(4)
            ReDim pmax_ansi_ASMEB16_5_e(4)
            ReDim pmax_ansi_class_a(4)
            ReDim pmax_ansi_class_e(4)
            ReDim pmax_ansi_DINWstnr_a(4)
            pmax_ansi_druckabfall_prozent = 0
            pmax_ansi_fehler = 0
            ReDim pmax_ansi_fehler_a(4)
            ReDim pmax_ansi_fehler_e(4)
            ReDim pmax_ansi_iKonTemp_a(4)
            ReDim pmax_ansi_iKonTemp_e(4)
            ReDim pmax_ansi_matcode_a(4)
            ReDim pmax_ansi_matcode_e(4)
            ReDim pmax_ansi_pa_bara(4)
            pmax_ansi_pa_design_bara = 0
            pmax_ansi_pawirk_bara = 0
            pmax_ansi_pawirk_vorentspannung_bara = 0
            ReDim pmax_ansi_pe_bara(4)
            pmax_ansi_pe_design_bara = 0
            ReDim pmax_ansi_pzul_a_barg(4)
            ReDim pmax_ansi_pzul_a_faktor(4)
            ReDim pmax_ansi_pzul_a_faktor_barg(4)
            ReDim pmax_ansi_pzul_e_barg(4)
            ReDim pmax_ansi_sKonTempInfo_a(4)
            ReDim pmax_ansi_sKonTempInfo_e(4)
            pmax_ansi_ta_design_GrdC = 0
            pmax_ansi_ta_GrdC = 0
            pmax_ansi_te_design_GrdC = 0
            pmax_ansi_te_GrdC = 0
            ReDim pmax_ansi_temp_a_GrdC(4)
            ReDim pmax_ansi_temp_e_GrdC(4)
            pmax_matcode = ""
            pn_a = 0
            pn_e = 0
            pv_e_BAR = 0
            pv_e_PROZENT = 0
            qmanutz = 0
            qmerf = 0
            qmrech = 0
            regelwerk = ""
            serie = ""
            skb = ""
            Stueck = 0
            ta_grdC = 0
            ta_grdK = 0
            te_GrdC = 0
            te_grdK = 0
            te_max_grdK = 0
            te_min_grdK = 0
            v_pgegen_kon_max_PROZENT = 0
            v_pgegen_kon_PROZENT = 0
            v_pgegen_var_max_PROZENT = 0
            v_pgegen_var_PROZENT = 0
            VentilBez = ""
            Zertifiziert = ""
            ZetaBekannt = 0
        End Sub
    End Structure

    ''' <summary>
    ''' The SM record keeps both ANSI and DIN arrays, like VentilPasstSDIN, but sizes all of them 0
    ''' to 1. It has one pmax_ansi_matcode and one pmax_din_matcode array instead of _a/_e pairs,
    ''' and it adds class_a, class_e, Norm and VentilMoeglich.
    ''' </summary>
    Public Structure VentilPasstSM
        Public alpha_fluess_ist As Single
        Public alpha_gas_ist As Single
        ''' <summary>
        ''' class_a and class_e are Singles, both in this structure and in VentilPasstSAPI. The
        ''' per-entry ANSI classes are kept separately in pmax_ansi_class_a and pmax_ansi_class_e.
        ''' </summary>
        Public class_a As Single
        Public class_e As Single
        Public dn_a As Single
        Public dn_a_zoll As String
        Public dn_e As Single
        Public dn_e_zoll As String
        Public drohr_a As Single
        Public drohr_e As Single
        Public ds As String
        Public dv_max_PROZENT As Single
        Public dv_PROZENT As Single
        ''' <summary>
        ''' SM has only F02 to F05, F10 to F22 and F27.
        ''' </summary>
        Public F02 As Integer
        Public F03 As Integer
        Public F04 As Integer
        Public F05 As Integer
        Public F10 As Integer
        Public F11 As Integer
        Public F12 As Integer
        Public F13 As Integer
        Public F14 As Integer
        Public F15 As Integer
        Public F16 As Integer
        Public F17 As Integer
        Public F18 As Integer
        Public F19 As Integer
        Public F20 As Integer
        Public F21 As Integer
        Public F22 As Integer
        Public F27 As Integer
        Public Haube As String
        Public ifeld As Integer
        Public iSortiment As Integer
        Public iwahl As Integer
        Public MatCode As String
        Public MatcodeEinsetzbar As String
        Public Norm As String
        Public Optimal As Integer
        Public pamax_b_BARA As Single
        Public pamax_c_BARA As Single
        Public pansprech_BARA As Single
        Public pansprech_min_BARA As Single
        ''' <summary>
        ''' Only this structure adds the _BARA suffix to pansprechwirk and pewirk; VentilPasstSDIN,
        ''' VentilPasstSEP and VentilPasstSAPI call them pansprechwirk and pewirk. VB names ignore
        ''' case, so passt and te_grdC here are the same names as Passt and te_GrdC elsewhere.
        ''' </summary>
        Public pansprechwirk_BARA As Single
        Public passt As String
        Public pawirk_BARA As Single
        Public pberechnen_BARA As Single
        Public peigengegendruck_BARA As Single
        Public peigengegendruck_status As Integer
        Public pemax_BARA As Single
        Public pemin_BARA As Single
        Public pewirk_BARA As Single
        Public pgegen_BARA As Single
        Public pgegen_kon_BARA As Single
        Public pgegen_var_BARA As Single
        Public pmax_ansi_ASMEB16_5_a() As String
        Public pmax_ansi_ASMEB16_5_e() As String
        Public pmax_ansi_class_a() As Single
        Public pmax_ansi_class_e() As Single
        Public pmax_ansi_DINWstnr_a() As String
        Public pmax_ansi_druckabfall_prozent As Single
        Public pmax_ansi_fehler As Integer
        ''' <summary>
        ''' These four ANSI flag arrays are Integer here but Boolean in the SDIN, SEP and SAPI
        ''' structures, so Initialize fills them with 0 rather than False. Under Option Strict Off,
        ''' a True assigned here becomes -1.
        ''' </summary>
        Public pmax_ansi_fehler_a() As Integer
        Public pmax_ansi_fehler_e() As Integer
        Public pmax_ansi_iKonTemp_a() As Integer
        Public pmax_ansi_iKonTemp_e() As Integer
        Public pmax_ansi_matcode() As String
        Public pmax_ansi_pa_bara() As Single
        Public pmax_ansi_pa_design_bara As Single
        Public pmax_ansi_pawirk_bara As Single
        Public pmax_ansi_pawirk_vorentspannung_bara As Single
        Public pmax_ansi_pe_bara() As Single
        Public pmax_ansi_pe_design_bara As Single
        Public pmax_ansi_pzul_a_barg() As Single
        Public pmax_ansi_pzul_a_faktor() As Single
        Public pmax_ansi_pzul_a_faktor_barg() As Single
        Public pmax_ansi_pzul_e_barg() As Single
        Public pmax_ansi_sKonTempInfo_a() As String
        Public pmax_ansi_sKonTempInfo_e() As String
        Public pmax_ansi_ta_design_GrdC As Single
        Public pmax_ansi_ta_GrdC As Single
        Public pmax_ansi_te_design_GrdC As Single
        Public pmax_ansi_te_GrdC As Single
        Public pmax_ansi_temp_a_GrdC() As Single
        Public pmax_ansi_temp_e_GrdC() As Single
        Public pmax_din_druckabfall_prozent As Single
        Public pmax_din_EN1092_a() As String
        Public pmax_din_EN1092_e() As String
        Public pmax_din_fehler As Integer
        Public pmax_din_fehler_a() As Boolean
        Public pmax_din_fehler_e() As Boolean
        Public pmax_din_iKonTemp_a() As Boolean
        Public pmax_din_iKonTemp_e() As Boolean
        Public pmax_din_matcode() As String
        Public pmax_din_pa_bara As Single
        Public pmax_din_pa_design_bara As Single
        Public pmax_din_pamax_barg() As Single
        Public pmax_din_pamax_faktor() As Single
        Public pmax_din_pamax_faktor_barg() As Single
        Public pmax_din_pawirk_bara As Single
        Public pmax_din_pawirk_vorentspannung_bara As Single
        Public pmax_din_pe_bara As Single
        Public pmax_din_pe_design_bara As Single
        Public pmax_din_pemax_barg() As Single
        Public pmax_din_pn_a() As String
        Public pmax_din_pn_e() As String
        Public pmax_din_sKonTempInfo_a() As String
        Public pmax_din_sKonTempInfo_e() As String
        Public pmax_din_ta_design_GrdC As Single
        Public pmax_din_ta_GrdC As Single
        Public pmax_din_te_design_GrdC As Single
        Public pmax_din_te_GrdC As Single
        Public pmax_din_te_GrdK As Single
        Public pmax_din_temp_a_GrdC As Single
        Public pmax_din_temp_e_GrdC As Single
        Public pmax_matcode As String
        Public pv_e_BAR As Single
        Public pv_e_PROZENT As Single
        Public qmanutz As Single
        Public qmerf As Single
        Public qmrech As Single
        Public regelwerk As String
        Public serie As String
        Public skb As String
        Public Stueck As Integer
        Public ta_grdC As Single
        Public ta_grdK As Single
        Public te_grdC As Single
        Public te_grdK As Single
        Public te_max_grdK As Single
        Public te_min_grdK As Single
        Public v_pgegen_kon_max_PROZENT As Single
        Public v_pgegen_kon_PROZENT As Single
        Public v_pgegen_var_max_PROZENT As Single
        Public v_pgegen_var_PROZENT As Single
        Public VentilBez As String
        ''' <summary>
        ''' VentilMoeglich exists only in this structure.
        ''' </summary>
        Public VentilMoeglich As Integer
        Public ZetaBekannt As Integer
        ''' <summary>
        ''' Resets the record the same way as the other Initialize methods. All arrays, ANSI and DIN
        ''' alike, get bound 1, which means two entries.
        ''' </summary>
        Sub Initialize()
            alpha_fluess_ist = 0
            alpha_gas_ist = 0
            class_a = 0
            class_e = 0
            dn_a = 0
            dn_a_zoll = ""
            dn_e = 0
            dn_e_zoll = ""
            drohr_a = 0
            drohr_e = 0
            ds = ""
            dv_max_PROZENT = 0
            dv_PROZENT = 0
            F02 = 0
            F03 = 0
            F04 = 0
            F05 = 0
            F10 = 0
            F11 = 0
            F12 = 0
            F13 = 0
            F14 = 0
            F15 = 0
            F16 = 0
            F17 = 0
            F18 = 0
            F19 = 0
            F20 = 0
            F21 = 0
            F22 = 0
            F27 = 0
            Haube = ""
            ifeld = 0
            iSortiment = 0
            iwahl = 0
            MatCode = ""
            MatcodeEinsetzbar = ""
            Norm = ""
            Optimal = 0
            pamax_b_BARA = 0
            pamax_c_BARA = 0
            pansprech_BARA = 0
            pansprech_min_BARA = 0
            pansprechwirk_BARA = 0
            passt = ""
            pawirk_BARA = 0
            pberechnen_BARA = 0
            peigengegendruck_BARA = 0
            peigengegendruck_status = 0
            pemax_BARA = 0
            pemin_BARA = 0
            pewirk_BARA = 0
            pgegen_BARA = 0
            pgegen_kon_BARA = 0
            pgegen_var_BARA = 0
            ReDim pmax_ansi_ASMEB16_5_a(1)
            ReDim pmax_ansi_ASMEB16_5_e(1)
            ReDim pmax_ansi_class_a(1)
            ReDim pmax_ansi_class_e(1)
            ReDim pmax_ansi_DINWstnr_a(1)
            pmax_ansi_druckabfall_prozent = 0
            pmax_ansi_fehler = 0
            ReDim pmax_ansi_fehler_a(1)
            ReDim pmax_ansi_fehler_e(1)
            ReDim pmax_ansi_iKonTemp_a(1)
            ReDim pmax_ansi_iKonTemp_e(1)
            ReDim pmax_ansi_matcode(1)
            ReDim pmax_ansi_pa_bara(1)
            pmax_ansi_pa_design_bara = 0
            pmax_ansi_pawirk_bara = 0
            pmax_ansi_pawirk_vorentspannung_bara = 0
            ReDim pmax_ansi_pe_bara(1)
            pmax_ansi_pe_design_bara = 0
            ReDim pmax_ansi_pzul_a_barg(1)
            ReDim pmax_ansi_pzul_a_faktor(1)
            ReDim pmax_ansi_pzul_a_faktor_barg(1)
            ReDim pmax_ansi_pzul_e_barg(1)
            ReDim pmax_ansi_sKonTempInfo_a(1)
            ReDim pmax_ansi_sKonTempInfo_e(1)
            pmax_ansi_ta_design_GrdC = 0
            pmax_ansi_ta_GrdC = 0
            pmax_ansi_te_design_GrdC = 0
            pmax_ansi_te_GrdC = 0
            ReDim pmax_ansi_temp_a_GrdC(1)
            ReDim pmax_ansi_temp_e_GrdC(1)
            pmax_din_druckabfall_prozent = 0
            ReDim pmax_din_EN1092_a(1)
            ReDim pmax_din_EN1092_e(1)
            pmax_din_fehler = 0
            ReDim pmax_din_fehler_a(1)
            ReDim pmax_din_fehler_e(1)
            ReDim pmax_din_iKonTemp_a(1)
            ReDim pmax_din_iKonTemp_e(1)
            ReDim pmax_din_matcode(1)
            pmax_din_pa_bara = 0
            pmax_din_pa_design_bara = 0
            ReDim pmax_din_pamax_barg(1)
            ReDim pmax_din_pamax_faktor(1)
            ReDim pmax_din_pamax_faktor_barg(1)
            pmax_din_pawirk_bara = 0
            pmax_din_pawirk_vorentspannung_bara = 0
            pmax_din_pe_bara = 0
            pmax_din_pe_design_bara = 0
            ReDim pmax_din_pemax_barg(1)
            ReDim pmax_din_pn_a(1)
            ReDim pmax_din_pn_e(1)
            ReDim pmax_din_sKonTempInfo_a(1)
            ReDim pmax_din_sKonTempInfo_e(1)
            pmax_din_ta_design_GrdC = 0
            pmax_din_ta_GrdC = 0
            pmax_din_te_design_GrdC = 0
            pmax_din_te_GrdC = 0
            pmax_din_te_GrdK = 0
            pmax_din_temp_a_GrdC = 0
            pmax_din_temp_e_GrdC = 0
            pmax_matcode = ""
            pv_e_BAR = 0
            pv_e_PROZENT = 0
            qmanutz = 0
            qmerf = 0
            qmrech = 0
            regelwerk = ""
            serie = ""
            skb = ""
            Stueck = 0
            ta_grdC = 0
            ta_grdK = 0
            te_grdC = 0
            te_grdK = 0
            te_max_grdK = 0
            te_min_grdK = 0
            v_pgegen_kon_max_PROZENT = 0
            v_pgegen_kon_PROZENT = 0
            v_pgegen_var_max_PROZENT = 0
            v_pgegen_var_PROZENT = 0
            VentilBez = ""
            VentilMoeglich = 0
            ZetaBekannt = 0
        End Sub
    End Structure

    ''' <summary>
    ''' The VSE record is the smallest: no pmax arrays, no inch sizes and no pipe diameters. With no
    ''' array fields, copies of it share nothing, and its Initialize needs no ReDim.
    ''' </summary>
    Public Structure VentilPasstVSE
        Public alpha_fluess_ist As Single
        Public alpha_gas_ist As Single
        ''' <summary>
        ''' baureihe exists only in this structure, beside serie, which all five records have.
        ''' </summary>
        Public baureihe As String
        Public dn_a As Single
        Public dn_e As Single
        Public ds As String
        Public dv_max_PROZENT As Single
        Public dv_PROZENT As Single
        ''' <summary>
        ''' VSE has F01 to F08, F10, F12, F14 to F16, F18 to F22 and F27.
        ''' </summary>
        Public F01 As Integer
        Public F02 As Integer
        Public F03 As Integer
        Public F04 As Integer
        Public F05 As Integer
        Public F06 As Integer
        Public F07 As Integer
        Public F08 As Integer
        Public F10 As Integer
        Public F12 As Integer
        Public F14 As Integer
        Public F15 As Integer
        Public F16 As Integer
        Public F18 As Integer
        Public F19 As Integer
        Public F20 As Integer
        Public F21 As Integer
        Public F22 As Integer
        Public F27 As Integer
        Public Haube As String
        Public ifeld As Integer
        Public iSortiment As Integer
        Public iwahl As Integer
        Public MatCode As String
        Public MatcodeEinsetzbar As String
        Public Optimal As Integer
        Public pansprech_BARA As Single
        Public pansprech_min_BARA As Single
        Public Passt As String
        Public pberechnen_BARA As Single
        Public peigengegendruck_BARA As Single
        Public pemax_BARA As Single
        Public pv_e_PROZENT As Single
        Public qmanutz As Single
        Public qmrech As Single
        Public regelwerk As String
        Public serie As String
        Public skb As String
        ''' <summary>
        ''' stellring exists in VentilPasstSDIN, VentilPasstVSE and VentilPasstSAPI, but not in
        ''' VentilPasstSEP or VentilPasstSM.
        ''' </summary>
        Public stellring As String
        Public Stueck As Integer
        Public te_max_grdK As Single
        Public te_min_grdK As Single
        Public v_pgegen_kon_max_PROZENT As Single
        Public v_pgegen_kon_PROZENT As Single
        Public v_pgegen_var_max_PROZENT As Single
        Public v_pgegen_var_PROZENT As Single
        Public VentilBez As String
        ''' <summary>
        ''' Resets numbers to 0 and strings to "". te_max_grdK and te_min_grdK are also set to 0,
        ''' not to MDEF.
        ''' </summary>
        Sub Initialize()
            alpha_fluess_ist = 0
            alpha_gas_ist = 0
            baureihe = ""
            dn_a = 0
            dn_e = 0
            ds = ""
            dv_max_PROZENT = 0
            dv_PROZENT = 0
            F01 = 0
            F02 = 0
            F03 = 0
            F04 = 0
            F05 = 0
            F06 = 0
            F07 = 0
            F08 = 0
            F10 = 0
            F12 = 0
            F14 = 0
            F15 = 0
            F16 = 0
            F18 = 0
            F19 = 0
            F20 = 0
            F21 = 0
            F22 = 0
            F27 = 0
            Haube = ""
            ifeld = 0
            iSortiment = 0
            iwahl = 0
            MatCode = ""
            MatcodeEinsetzbar = ""
            Optimal = 0
            pansprech_BARA = 0
            pansprech_min_BARA = 0
            Passt = ""
            pberechnen_BARA = 0
            peigengegendruck_BARA = 0
            pemax_BARA = 0
            pv_e_PROZENT = 0
            qmanutz = 0
            qmrech = 0
            regelwerk = ""
            serie = ""
            skb = ""
            stellring = ""
            Stueck = 0
            te_max_grdK = 0
            te_min_grdK = 0
            v_pgegen_kon_max_PROZENT = 0
            v_pgegen_kon_PROZENT = 0
            v_pgegen_var_max_PROZENT = 0
            v_pgegen_var_PROZENT = 0
            VentilBez = ""
        End Sub
    End Structure

    ''' <summary>
    ''' The SAPI record has ANSI arrays only, three entries each, with Boolean flags and a single
    ''' pmax_ansi_matcode array. Outside the pmax group, te_grdK is its only temperature field.
    ''' </summary>
    Public Structure VentilPasstSAPI
        Public alpha_fluess_ist As Single
        Public alpha_gas_ist As Single
        Public class_a As Single
        Public class_e As Single
        Public dn_a As Single
        Public dn_a_zoll As String
        Public dn_e As Single
        Public dn_e_zoll As String
        Public drohr_a As Single
        Public drohr_e As Single
        Public ds As String
        Public dv_max_PROZENT As Single
        Public dv_PROZENT As Single
        ''' <summary>
        ''' SAPI has only F01 to F20 and F27.
        ''' </summary>
        Public F01 As Integer
        Public F02 As Integer
        Public F03 As Integer
        Public F04 As Integer
        Public F05 As Integer
        Public F06 As Integer
        Public F07 As Integer
        Public F08 As Integer
        Public F09 As Integer
        Public F10 As Integer
        Public F11 As Integer
        Public F12 As Integer
        Public F13 As Integer
        Public F14 As Integer
        Public F15 As Integer
        Public F16 As Integer
        Public F17 As Integer
        Public F18 As Integer
        Public F19 As Integer
        Public F20 As Integer
        Public F27 As Integer
        Public Haube As String
        Public ifeld As Integer
        Public iSortiment As Integer
        Public iwahl As Integer
        Public MatCode As String
        Public MatcodeEinsetzbar As String
        Public Optimal As Integer
        Public pamax_b_BARA As Single
        Public pamax_c_BARA As Single
        Public pansprech_BARA As Single
        Public pansprech_min_BARA As Single
        Public pansprechwirk As Single
        Public Passt As String
        Public pawirk_BARA As Single
        Public pberechnen_BARA As Single
        Public peigengegendruck_BARA As Single
        Public pemax_BARA As Single
        Public pewirk As Single
        Public pgegen_BARA As Single
        Public pgegen_kon_BARA As Single
        Public pgegen_var_BARA As Single
        Public pmax_ansi_ASMEB16_5_a() As String
        Public pmax_ansi_ASMEB16_5_e() As String
        Public pmax_ansi_class_a() As Single
        Public pmax_ansi_class_e() As Single
        Public pmax_ansi_DINWstnr_a() As String
        Public pmax_ansi_druckabfall_prozent As Single
        Public pmax_ansi_fehler As Integer
        Public pmax_ansi_fehler_a() As Boolean
        Public pmax_ansi_fehler_e() As Boolean
        Public pmax_ansi_iKonTemp_a() As Boolean
        Public pmax_ansi_iKonTemp_e() As Boolean
        Public pmax_ansi_matcode() As String
        Public pmax_ansi_pa_bara() As Single
        Public pmax_ansi_pa_design_bara As Single
        Public pmax_ansi_pawirk_bara As Single
        Public pmax_ansi_pawirk_vorentspannung_bara As Single
        Public pmax_ansi_pe_bara() As Single
        Public pmax_ansi_pe_design_bara As Single
        Public pmax_ansi_pzul_a_barg() As Single
        Public pmax_ansi_pzul_a_faktor() As Single
        Public pmax_ansi_pzul_a_faktor_barg() As Single
        Public pmax_ansi_pzul_e_barg() As Single
        Public pmax_ansi_sKonTempInfo_a() As String
        Public pmax_ansi_sKonTempInfo_e() As String
        Public pmax_ansi_ta_design_GrdC As Single
        Public pmax_ansi_ta_GrdC As Single
        Public pmax_ansi_te_design_GrdC As Single
        Public pmax_ansi_te_GrdC As Single
        Public pmax_ansi_temp_a_GrdC() As Single
        Public pmax_ansi_temp_e_GrdC() As Single
        Public pmax_matcode As String
        Public pv_e_BAR As Single
        Public pv_e_PROZENT As Single
        Public qmanutz As Single
        Public qmrech As Single
        Public regelwerk As String
        Public serie As String
        Public skb As String
        Public stellring As String
        Public Stueck As Integer
        Public te_grdK As Single
        Public v_pgegen_kon_max_PROZENT As Single
        Public v_pgegen_kon_PROZENT As Single
        Public v_pgegen_var_max_PROZENT As Single
        Public v_pgegen_var_PROZENT As Single
        Public VentilBez As String
        Public ZetaBekannt As Integer
        ''' <summary>
        ''' Sizes every pmax_ansi_* array to bound 2 and resets the rest, as
        ''' VentilPasstSDIN.Initialize does for its ANSI part.
        ''' </summary>
        Sub Initialize()
            alpha_fluess_ist = 0
            alpha_gas_ist = 0
            class_a = 0
            class_e = 0
            dn_a = 0
            dn_a_zoll = ""
            dn_e = 0
            dn_e_zoll = ""
            drohr_a = 0
            drohr_e = 0
            ds = ""
            dv_max_PROZENT = 0
            dv_PROZENT = 0
            F01 = 0
            F02 = 0
            F03 = 0
            F04 = 0
            F05 = 0
            F06 = 0
            F07 = 0
            F08 = 0
            F09 = 0
            F10 = 0
            F11 = 0
            F12 = 0
            F13 = 0
            F14 = 0
            F15 = 0
            F16 = 0
            F17 = 0
            F18 = 0
            F19 = 0
            F20 = 0
            F27 = 0
            Haube = ""
            ifeld = 0
            iSortiment = 0
            iwahl = 0
            MatCode = ""
            MatcodeEinsetzbar = ""
            Optimal = 0
            pamax_b_BARA = 0
            pamax_c_BARA = 0
            pansprech_BARA = 0
            pansprech_min_BARA = 0
            pansprechwirk = 0
            Passt = ""
            pawirk_BARA = 0
            pberechnen_BARA = 0
            peigengegendruck_BARA = 0
            pemax_BARA = 0
            pewirk = 0
            pgegen_BARA = 0
            pgegen_kon_BARA = 0
            pgegen_var_BARA = 0
            ReDim pmax_ansi_ASMEB16_5_a(2)
            ReDim pmax_ansi_ASMEB16_5_e(2)
            ReDim pmax_ansi_class_a(2)
            ReDim pmax_ansi_class_e(2)
            ReDim pmax_ansi_DINWstnr_a(2)
            pmax_ansi_druckabfall_prozent = 0
            pmax_ansi_fehler = 0
            ReDim pmax_ansi_fehler_a(2)
            ReDim pmax_ansi_fehler_e(2)
            ReDim pmax_ansi_iKonTemp_a(2)
            ReDim pmax_ansi_iKonTemp_e(2)
            ReDim pmax_ansi_matcode(2)
            ReDim pmax_ansi_pa_bara(2)
            pmax_ansi_pa_design_bara = 0
            pmax_ansi_pawirk_bara = 0
            pmax_ansi_pawirk_vorentspannung_bara = 0
            ReDim pmax_ansi_pe_bara(2)
            pmax_ansi_pe_design_bara = 0
            ReDim pmax_ansi_pzul_a_barg(2)
            ReDim pmax_ansi_pzul_a_faktor(2)
            ReDim pmax_ansi_pzul_a_faktor_barg(2)
            ReDim pmax_ansi_pzul_e_barg(2)
            ReDim pmax_ansi_sKonTempInfo_a(2)
            ReDim pmax_ansi_sKonTempInfo_e(2)
            pmax_ansi_ta_design_GrdC = 0
            pmax_ansi_ta_GrdC = 0
            pmax_ansi_te_design_GrdC = 0
            pmax_ansi_te_GrdC = 0
            ReDim pmax_ansi_temp_a_GrdC(2)
            ReDim pmax_ansi_temp_e_GrdC(2)
            pmax_matcode = ""
            pv_e_BAR = 0
            pv_e_PROZENT = 0
            qmanutz = 0
            qmrech = 0
            regelwerk = ""
            serie = ""
            skb = ""
            stellring = ""
            Stueck = 0
            te_grdK = 0
            v_pgegen_kon_max_PROZENT = 0
            v_pgegen_kon_PROZENT = 0
            v_pgegen_var_max_PROZENT = 0
            v_pgegen_var_PROZENT = 0
            VentilBez = ""
            ZetaBekannt = 0
        End Sub
    End Structure

    '---- SDIN (belegt in SDINMakeDatenbelegen, SDINClassBelegen, SDINPNBelegen)
    Public sdin_sitz(5) As String
    ''' <summary>
    ''' sdin_kappe has four entries (0 to 3) and sdin_sitz six. s_sitz, s_kappe, sm_sitz and
    ''' sm_kappe have the same bounds.
    ''' </summary>
    Public sdin_kappe(3) As String
    Public sdin_eftext(10) As String
    Public sdin_aftext(1) As String
    Public sdin_eftext_ANSI(10) As String
    Public sdin_aftext_ANSI(1) As String
    ''' <summary>
    ''' sdin_material has 25 entries and sdin_material_ANSI only 4; s_material matches the 25.
    ''' </summary>
    Public sdin_material(24) As String
    Public sdin_material_ANSI(3) As String
    Public sdin_material_faltenbalg(10) As String
    ''' <summary>
    ''' Holds 66 x 6 codes (0 to 65, 0 to 5), the same shape as sdin_wcode_ANSI and s_wcode.
    ''' sep_wcode, sm_wcode and v_wcode each have their own bounds.
    ''' </summary>
    Public sdin_wcode(65, 5) As String
    Public sdin_wcode_ANSI(65, 5) As String
    ''' <summary>
    ''' The *_wcode_special strings exist for SDIN, SM, SAPI and VSE, but not for SEP.
    ''' </summary>
    Public sdin_wcode_special As String = ""
    ''' <summary>
    ''' The four sdin_sonderheit arrays and s_sonderheit have 73 entries each (0 to 72).
    ''' </summary>
    Public sdin_sonderheitALLE(72) As String
    Public sdin_sonderheitALLE_ANSI(72) As String
    Public sdin_sonderheit(72) As String
    Public sdin_sonderheit_ANSI(72) As String
    ''' <summary>
    ''' Every series keeps a *_sonderheit_150 string, initialized to "" like the default strings
    ''' below.
    ''' </summary>
    Public sdin_sonderheit_150 As String = ""
    ''' <summary>
    ''' Has 2501 entries, the same count as s_dstufe.
    ''' </summary>
    Public sdin_class(2500) As String
    ''' <summary>
    ''' Has 1000 entries, 0 to 999.
    ''' </summary>
    Public sdin_ds(999) As String
    ''' <summary>
    ''' The *_def_seat, *_def_cap and *_def_flange strings exist for SDIN, SEP, SM and SAPI, each
    ''' starting as ""; VSE has none.
    ''' </summary>
    Public sdin_def_seat As String = ""
    Public sdin_def_cap As String = ""
    Public sdin_def_flange As String = ""
    ''' <summary>
    ''' Declared without a bound, these tables are Nothing until assigned. UBound or an index on
    ''' them before then throws, so code that may run first has to test for Nothing.
    ''' </summary>
    Public SD_DIN_Tabelle() As String
    Public SD_ANSI_Tabelle() As String
    Public SD_ANSI_ZER_Tabelle() As String
    ''' <summary>
    ''' These two-dimensional Single tables have no bounds here and are Nothing until allocated.
    ''' SEP, SM and SAPI declare tables of the same kind, some with the same suffixes, such as
    ''' TABLE2_1_1.
    ''' </summary>
    Public SD_TABLE2_1_1(,) As Single
    Public SD_TABLE2_1_9(,) As Single
    Public SD_TABLE2_2_2(,) As Single

    '---- SEP (belegt in SEPMakeDatenbelegen)
    Public sep_sitz(1) As String
    ''' <summary>
    ''' A bound of 0 still gives one element, so sep_kappe, sep_sonderheitALLE and sep_sonderheit
    ''' each hold exactly one entry.
    ''' </summary>
    Public sep_kappe(0) As String
    ''' <summary>
    ''' sep_eftext has 11 entries and sep_aftext 2, the same bounds as sdin_eftext, sdin_aftext,
    ''' s_eftext and s_aftext.
    ''' </summary>
    Public sep_eftext(10) As String
    Public sep_aftext(1) As String
    ''' <summary>
    ''' Has nine entries, 0 to 8.
    ''' </summary>
    Public sep_material(8) As String
    Public sep_wcode(18, 5) As String
    Public sep_sonderheitALLE(0) As String
    Public sep_sonderheit(0) As String
    Public sep_sonderheit_150 As String = ""
    ''' <summary>
    ''' sep_FailSafeStatus holds two entries and sep_Pneumatik five; the matching defaults are the
    ''' sep_def_* fields below.
    ''' </summary>
    Public sep_FailSafeStatus(1) As String
    Public sep_Pneumatik(4) As String
    Public sep_def_seat As String = ""
    Public sep_def_cap As String = ""
    Public sep_def_flange As String = ""
    Public sep_def_FailSafeStatus As String = ""
    Public sep_def_Pneumatik As String = ""
    ''' <summary>
    ''' These Singles start at 0, not at MDEF.
    ''' </summary>
    Public sep_def_PneumatikBarg As Single
    Public sep_def_PneumatikProzent As Single
    Public SEP_Tabelle() As String
    ''' <summary>
    ''' SEP has six such tables, TABLE2_1_1, 2_1_9, 2_1_10, 2_1_15, 2_1_17 and 2_1_18, all Nothing
    ''' until allocated.
    ''' </summary>
    Public SEP_TABLE2_1_1(,) As Single
    Public SEP_TABLE2_1_9(,) As Single
    Public SEP_TABLE2_1_10(,) As Single
    Public SEP_TABLE2_1_15(,) As Single
    Public SEP_TABLE2_1_17(,) As Single
    Public SEP_TABLE2_1_18(,) As Single

    '---- SM (belegt in SMMakeDatenbelegen)
    Public sm_sitz(5) As String
    Public sm_kappe(3) As String
    ''' <summary>
    ''' SEP and SAPI each keep one eftext list of 11 entries and one aftext list of 2. SM keeps a
    ''' din and an ansi version of both, each with 11 entries.
    ''' </summary>
    Public sm_eftext_din(10) As String
    Public sm_eftext_ansi(10) As String
    Public sm_aftext_din(10) As String
    Public sm_aftext_ansi(10) As String
    ''' <summary>
    ''' Has two entries, 0 and 1.
    ''' </summary>
    Public sm_anschlussmass_a(1) As String
    ''' <summary>
    ''' sm_material has three entries; sm_sonderheit below has just one.
    ''' </summary>
    Public sm_material(2) As String
    ''' <summary>
    ''' Holds 14 x 15 codes (0 to 13, 0 to 14).
    ''' </summary>
    Public sm_wcode(13, 14) As String
    Public sm_wcode_special As String = ""
    Public sm_sonderheit(0) As String
    Public sm_sonderheit_150 As String = ""
    Public sm_def_seat As String = ""
    Public sm_def_cap As String = ""
    Public sm_def_flange As String = ""
    Public sm_def_gew As String = ""
    Public SM_Tabelle() As String
    Public SM_TABLE2_1_1(,) As Single
    Public SM_TABLE2_2_2(,) As Single
    Public SM_TABLE2_2_4(,) As Single
    ''' <summary>
    ''' Unlike the tables above, this one has fixed bounds and is allocated when the module loads: 2
    ''' x 4 x 14 x 25 = 2800 Singles, all 0 until filled. S_PMAX_T_ANSI has the same shape.
    ''' </summary>
    Public SM_PMAX_T_ANSI(1, 3, 13, 24) As Single
    ''' <summary>
    ''' SM_PMAX_T_EN_F and SM_PMAX_T_EN_A share one shape: 2 x 4 x 12 x 13 = 1248 Singles each.
    ''' </summary>
    Public SM_PMAX_T_EN_F(1, 3, 11, 12) As Single
    Public SM_PMAX_T_EN_A(1, 3, 11, 12) As Single

    '---- SAPI (belegt in SMakeDatenbelegen, S_READ_DATEN, S_PMAX_DATEN, S_ANSI_..._DATEN)
    Public s_sitz(5) As String
    Public s_kappe(3) As String
    Public s_eftext(10) As String
    Public s_aftext(1) As String
    ''' <summary>
    ''' Has 14 entries, 0 to 13.
    ''' </summary>
    Public s_a0_zoll(13) As String
    Public s_material(24) As String
    Public s_material_faltenbalg(10) As String
    Public s_wcode(65, 5) As String
    Public s_wcode_special As String = ""
    Public s_sonderheit(72) As String
    Public s_sonderheit_150 As String = ""
    ''' <summary>
    ''' Has 2501 entries, like sdin_class.
    ''' </summary>
    Public s_dstufe(2500) As String
    Public s_def_seat As String = ""
    Public s_def_cap As String = ""
    Public s_def_flange As String = ""
    Public S_Tabelle() As String
    Public S_TABLE2_1_1(,) As Single
    Public S_TABLE2_2_2(,) As Single
    ''' <summary>
    ''' Has the same 2 x 4 x 14 x 25 shape as SM_PMAX_T_ANSI, so index ranges valid for one hold for
    ''' the other.
    ''' </summary>
    Public S_PMAX_T_ANSI(1, 3, 13, 24) As Single

    '---- VSE (belegt in VSEMakeDatenbelegen und VSE_READ_DATEN)
    Public v_mat(2, 16) As String
    Public v_material(16) As String
    ''' <summary>
    ''' v_material_faltenbalg has 11 entries, like sdin_material_faltenbalg and
    ''' s_material_faltenbalg.
    ''' </summary>
    Public v_material_faltenbalg(10) As String
    ''' <summary>
    ''' Holds 62 x 10 codes (0 to 61, 0 to 9), a different shape from the 66 x 6 of sdin_wcode and
    ''' s_wcode.
    ''' </summary>
    Public v_wcode(61, 9) As String
    Public v_wcode_special As String = ""
    ''' <summary>
    ''' These have 80 entries each (0 to 79), against 73 for the SDIN and SAPI lists.
    ''' </summary>
    Public v_sonderheitALLE(79) As String
    Public v_sonderheit(79) As String
    ''' <summary>
    ''' Only VSE has a v_sonderheit_123 beside the _150 string that SDIN, SEP, SM and SAPI also
    ''' keep.
    ''' </summary>
    Public v_sonderheit_123 As String = ""
    Public v_sonderheit_150 As String = ""
    ''' <summary>
    ''' There is no V_Tabelle_vse3, matching the missing VP_VSE_3 list. Each table is Nothing until
    ''' assigned.
    ''' </summary>
    Public V_Tabelle_vse0() As String
    Public V_Tabelle_vse1() As String
    Public V_Tabelle_vse2() As String
    Public V_Tabelle_vse4() As String
    Public V_Tabelle_vse5() As String
    ''' <summary>
    ''' V_Tabelle_hub has no series number and no VP_VSE list of its own.
    ''' </summary>
    Public V_Tabelle_hub() As String
    ''' <summary>
    ''' bau_sem has 97 entries (0 to 96) and bau_vs0 five (0 to 4).
    ''' </summary>
    Public bau_sem(96) As String
    Public bau_vs0(4) As String
End Module
