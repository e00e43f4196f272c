/*
 * Holds shared calculation state as public static fields, grouped by a numeric prefix such as
 * f101, f402 or f652. Each field has one copy for the whole program. A value written by any caller
 * stays until the next write and is seen by every later reader. There are no methods, so nothing
 * here sets the order of reads and writes. The StandardModule attribute lets Visual Basic code use
 * these members without naming the class.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace P0109V04
{
    [StandardModule]
    internal sealed partial class BerechnenAllgemein
    {
        /// <summary>
        /// The f101 group has ten floats. Like every float here, each starts at 0 until assigned.
        /// </summary>
        public static float f101_a;
        public static float f101_w;
        public static float f101_c;
        public static float f101_kd;
        public static float f101_p1s;
        public static float f101_kb;
        public static float f101_kbc;
        public static float f101_t;
        public static float f101_z;
        public static float f101_m;

        /// <summary>
        /// The f102 group has eight floats, ending with t, z and m like f101.
        /// </summary>
        public static float f102_a0;
        public static float f102_qm;
        public static float f102_psi;
        public static float f102_alphaw;
        public static float f102_p0;
        public static float f102_t;
        public static float f102_z;
        public static float f102_m;

        /// <summary>
        /// The f112 group has nine floats.
        /// </summary>
        public static float f112_a0;
        public static float f112_qm;
        public static float f112_c;
        public static float f112_Kdr;
        public static float f112_p0;
        public static float f112_Kb;
        public static float f112_t;
        public static float f112_z;
        public static float f112_m;

        /// <summary>
        /// The f201 group has nine floats. f204 and the gas part of f601 reuse the same names.
        /// </summary>
        public static float f201_a;
        public static float f201_w;
        public static float f201_kd;
        public static float f201_p1s;
        public static float f201_kn;
        public static float f201_ksh;
        public static float f201_ksc;
        public static float f201_kb;
        public static float f201_kbc;

        /// <summary>
        /// The f202 group has five floats. The gas part of f602 reuses these names.
        /// </summary>
        public static float f202_a0;
        public static float f202_x;
        public static float f202_qm;
        public static float f202_alphaw;
        public static float f202_p0;

        /// <summary>
        /// The f204 group uses the same nine names as f201 but is separate storage, so a write to
        /// one does not change the other.
        /// </summary>
        public static float f204_a;
        public static float f204_w;
        public static float f204_kd;
        public static float f204_p1s;
        public static float f204_kn;
        public static float f204_ksh;
        public static float f204_ksc;
        public static float f204_kb;
        public static float f204_kbc;

        /// <summary>
        /// The f212 group has five floats. The gas part of f612 reuses these names.
        /// </summary>
        public static float f212_a0;
        public static float f212_ks;
        public static float f212_qm;
        public static float f212_Kdr;
        public static float f212_p0;

        /// <summary>
        /// The f401 group has eight floats. The fluess part of f601 reuses these names.
        /// </summary>
        public static float f401_a;
        public static float f401_q;
        public static float f401_kd;
        public static float f401_kw;
        public static float f401_kv;
        public static float f401_g;
        public static float f401_p1;
        public static float f401_p2;

        /// <summary>
        /// The f402 group has six floats. The fluess part of f602 reuses these names.
        /// </summary>
        public static float f402_a0;
        public static float f402_qm;
        public static float f402_kv;
        public static float f402_alphaw;
        public static float f402_dp;
        public static float f402_rho;

        /// <summary>
        /// The f412 group has seven floats.
        /// </summary>
        public static float f412_a0;
        public static float f412_qm;
        public static float f412_kv;
        public static float f412_kdr;
        public static float f412_p0;
        public static float f412_pb;
        public static float f412_v;

        /// <summary>
        /// f601 starts with dampfanteil, then a gas set named as in f201 and a fluess set named as
        /// in f401.
        /// </summary>
        public static float f601_dampfanteil;
        public static float f601_a_gas;
        public static float f601_w_gas;
        public static float f601_kd_gas;
        public static float f601_p1s_gas;
        public static float f601_kn_gas;
        public static float f601_ksh_gas;
        public static float f601_ksc_gas;
        public static float f601_kb_gas;
        public static float f601_kbc_gas;
        public static float f601_a_fluess;
        public static float f601_q_fluess;
        public static float f601_kd_fluess;
        public static float f601_kw_fluess;
        public static float f601_kv_fluess;
        public static float f601_g_fluess;
        public static float f601_p1_fluess;
        public static float f601_p2_fluess;

        public static float f602_dampfanteil;
        public static float f602_a0_gas;
        public static float f602_x_gas;
        public static float f602_qm_gas;
        public static float f602_alphaw_gas;
        public static float f602_p0_gas;
        /// <summary>
        /// The fluess fields here use the same names as the f402 group.
        /// </summary>
        public static float f602_a0_fluess;
        public static float f602_qm_fluess;
        public static float f602_kv_fluess;
        public static float f602_alphaw_fluess;
        public static float f602_dp_fluess;
        public static float f602_rho_fluess;

        /// <summary>
        /// f612 has a gas set named as in f212 and a fluess set with the names of f412, except that
        /// alphaw stands where f412 has kdr.
        /// </summary>
        public static float f612_dampfanteil;
        public static float f612_a0_gas;
        public static float f612_ks_gas;
        public static float f612_qm_gas;
        public static float f612_Kdr_gas;
        public static float f612_p0_gas;
        public static float f612_a0_fluess;
        public static float f612_qm_fluess;
        public static float f612_kv_fluess;
        public static float f612_alphaw_fluess;
        public static float f612_p0_fluess;
        public static float f612_pb_fluess;
        public static float f612_v_fluess;

        public static float f650_dampfanteil;
        public static float f650_omegas;
        /// <summary>
        /// The two f650 strings have no initializer, so they are null until assigned. Reading
        /// members on them before that throws.
        /// </summary>
        public static string f650_formel89;
        public static string f650_bereich;
        public static float f650_a;
        public static float f650_q;
        public static float f650_rhol0;
        public static float f650_kd;
        public static float f650_kb;
        public static float f650_g;

        /// <summary>
        /// f651 and f652 both start with dampfanteil and both end with pa and te.
        /// </summary>
        public static float f651_dampfanteil;
        public static float f651_a0;
        public static float f651_qm;
        public static float f651_alphaw;
        public static float f651_ps;
        public static float f651_pa;
        public static float f651_te;

        public static float f652_dampfanteil;
        public static float f652_a;
        public static float f652_w;
        public static float f652_kd;
        public static float f652_kb;
        public static float f652_kbc;
        public static float f652_fc;
        public static float f652_pa;
        public static float f652_te;

        /// <summary>
        /// Both strings are initialized, so they are not null even before any assignment.
        /// </summary>
        public static string DruckInfoText_PE = "";
        public static string DruckInfoText_PA = "";

        /// <summary>
        /// Eleven elements, indices 0 to 10.
        /// </summary>
        public static float[] KSH_Temp = new float[11];
        /// <summary>
        /// Thirty-one rows by thirteen columns, indices [0..30, 0..12]. Any index outside that
        /// range throws IndexOutOfRangeException.
        /// </summary>
        public static float[,] KSH_Feld = new float[31, 13];

        /// <summary>
        /// Eleven elements, indices 0 to 10.
        /// </summary>
        public static float[] KSC_Temp = new float[11];
        /// <summary>
        /// Fifty-eight rows by eleven columns, indices [0..57, 0..10].
        /// </summary>
        public static float[,] KSC_Feld = new float[58, 11];

        /// <summary>
        /// Both string arrays have 101 slots, indices 0 to 100. Every slot holds null until filled.
        /// </summary>
        public static string[] X_EN4126_Feld_Part1 = new string[101];
        public static string[] X_EN4126_Feld_Part2_3_4_5 = new string[101];
    }
}
