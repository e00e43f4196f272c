' Keeps module-wide public variables that carry intermediate values between calculation steps: two
' print-info strings, Single tables, string arrays and per-formula groups of Single fields
' prefixed f101 to f652. Any code in the project can read and write them directly. Their values
' persist until they are overwritten.
Partial Module BerechnenAllgemein

    Public DruckInfoText_PE As String = ""
    Public DruckInfoText_PA As String = ""
#Region "Variabeln zum zwischenspeichern"

    ''' <summary>
    ''' VB array bounds are upper indices, so KSH_Temp holds 11 values (0 to 10) and KSH_Feld holds
    ''' 31 by 13 values; As Single applies to both names.
    ''' </summary>
    Public KSH_Temp(10), KSH_Feld(30, 12) As Single
    ''' <summary>
    ''' KSC_Feld spans 58 rows (0 to 57) by 11 columns (0 to 10).
    ''' </summary>
    Public KSC_Temp(10), KSC_Feld(57, 10) As Single

    ''' <summary>
    ''' Each array holds 101 strings, indices 0 to 100, all Nothing until assigned.
    ''' </summary>
    Public X_EN4126_Feld_Part1(100), X_EN4126_Feld_Part2_3_4_5(100) As String

    ''' <summary>
    ''' Unassigned Single fields read as 0.
    ''' </summary>
    Public f101_a, f101_w, f101_c, f101_kd, f101_p1s, f101_kb, f101_kbc, f101_t, f101_z, f101_m As Single
    Public f102_a0, f102_qm, f102_psi, f102_alphaw, f102_p0, f102_t, f102_z, f102_m As Single
    Public f112_a0, f112_qm, f112_c, f112_Kdr, f112_p0, f112_Kb, f112_t, f112_z, f112_m As Single
    Public f201_a, f201_w, f201_kd, f201_p1s, f201_kn, f201_ksh, f201_ksc, f201_kb, f201_kbc As Single
    Public f202_a0, f202_x, f202_qm, f202_alphaw, f202_p0 As Single
    Public f204_a, f204_w, f204_kd, f204_p1s, f204_kn, f204_ksh, f204_ksc, f204_kb, f204_kbc As Single
    Public f212_a0, f212_ks, f212_qm, f212_Kdr, f212_p0 As Single
    Public f401_a, f401_q, f401_kd, f401_kw, f401_kv, f401_g, f401_p1, f401_p2 As Single
    Public f402_a0, f402_qm, f402_kv, f402_alphaw, f402_dp, f402_rho As Single
    Public f412_a0, f412_qm, f412_kv, f412_kdr, f412_p0, f412_pb, f412_v As Single
    ''' <summary>
    ''' The f601, f602 and f612 groups each keep a _gas set and a _fluess set side by side, plus one
    ''' dampfanteil value.
    ''' </summary>
    Public f601_dampfanteil, f601_a_gas, f601_w_gas, f601_kd_gas, f601_p1s_gas, f601_kn_gas, f601_ksh_gas, f601_ksc_gas, f601_kb_gas, f601_kbc_gas As Single
    Public f601_a_fluess, f601_q_fluess, f601_kd_fluess, f601_kw_fluess, f601_kv_fluess, f601_g_fluess, f601_p1_fluess, f601_p2_fluess As Single
    Public f602_dampfanteil, f602_a0_gas, f602_x_gas, f602_qm_gas, f602_alphaw_gas, f602_p0_gas, f602_a0_fluess, f602_qm_fluess, f602_kv_fluess, f602_alphaw_fluess, f602_dp_fluess, f602_rho_fluess As Single
    Public f612_dampfanteil, f612_a0_gas, f612_ks_gas, f612_qm_gas, f612_Kdr_gas, f612_p0_gas, f612_a0_fluess, f612_qm_fluess, f612_kv_fluess, f612_alphaw_fluess, f612_p0_fluess, f612_pb_fluess, f612_v_fluess As Single
    Public f650_dampfanteil, f650_omegas As Single
    ''' <summary>
    ''' Unlike the fields on the print-info lines, these strings start as Nothing.
    ''' </summary>
    Public f650_formel89, f650_bereich As String
    Public f650_a, f650_q, f650_rhol0, f650_kd, f650_kb, f650_g As Single


    Public f651_dampfanteil, f651_a0, f651_qm, f651_alphaw, f651_ps, f651_pa, f651_te As Single
    Public f652_dampfanteil, f652_a, f652_w, f652_kd, f652_kb, f652_kbc, f652_fc, f652_pa, f652_te As Single

#End Region


End Module
