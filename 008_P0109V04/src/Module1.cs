/*
 * Blanks a shared record, GlobalBufferV4.bau, by setting its SP_ text fields to empty strings and
 * replacing its SP_ byte-array fields with new zero-filled arrays of fixed lengths. The method
 * takes no input, returns nothing and works only through static state. Any later reader of bau
 * sees the blank values, whichever caller made this call. Every text field reset here has a
 * matching _Unicode array except SP_Massbild, which is only cleared as a string.
 */
namespace P0109V04
{
    public sealed partial class Module1
    {
        /// <summary>
        /// Works entirely by overwriting members of the static bau object. Any values written there
        /// earlier, by any caller, are lost. Nothing is validated or returned, so the only possible
        /// failure is an exception thrown by the assignments themselves.
        /// </summary>
        public static void BauBlank_SpezialVentil()
        {
            // Stores a position label in the shared Utility_ErrPos string before the resets begin.
            // Whatever reads that field afterwards sees this label until other code overwrites it.
            Utility.Utility_ErrPos = "01:BauBlank_SpezialVentil";
            // Text fields are set to the empty string, not null. Code that later reads .Length on
            // them or compares them therefore gets "" and an empty-string result rather than a
            // null reference.
            GlobalBufferV4.bau.SP_Massbild = "";
            GlobalBufferV4.bau.SP_VentilMenge = "";
            GlobalBufferV4.bau.SP_VentilSerie = "";
            GlobalBufferV4.bau.SP_VentilHaube = "";
            GlobalBufferV4.bau.SP_VentilAusfuehrung = "";
            GlobalBufferV4.bau.SP_StellringGewaehlt = "";
            GlobalBufferV4.bau.SP_VentilDS = "";
            GlobalBufferV4.bau.SP_VentilPN = "";
            GlobalBufferV4.bau.SP_VentilClass_E = "";
            GlobalBufferV4.bau.SP_VentilSKB = "";
            GlobalBufferV4.bau.SP_VentilDNE = "";
            GlobalBufferV4.bau.SP_VentilDNA = "";
            GlobalBufferV4.bau.SP_GewindeTextEintritt = "";
            GlobalBufferV4.bau.SP_GewindeTextAustritt = "";
            GlobalBufferV4.bau.SP_Seat = "";
            GlobalBufferV4.bau.SP_Cap = "";
            GlobalBufferV4.bau.SP_FlangeE = "";
            // Each inch field and its mm counterpart below are separate members. Both sets are
            // cleared here, so neither unit keeps a stale value when only the other is filled
            // later.
            GlobalBufferV4.bau.SP_Abmasse_A_inch = "";
            GlobalBufferV4.bau.SP_Abmasse_B_inch = "";
            GlobalBufferV4.bau.SP_Abmasse_C_inch = "";
            GlobalBufferV4.bau.SP_Abmasse_S_inch = "";
            GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs = "";
            GlobalBufferV4.bau.SP_Abmasse_A_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_B_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_C_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_S_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg = "";
            GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart = "";
            GlobalBufferV4.bau.SP_Anschluss_E_Nennweite = "";
            GlobalBufferV4.bau.SP_Anschluss_E_Class = "";
            GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung = "";
            GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart = "";
            GlobalBufferV4.bau.SP_Anschluss_A_Nennweite = "";
            GlobalBufferV4.bau.SP_Anschluss_A_Class = "";
            GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung = "";
            GlobalBufferV4.bau.SP_Konstruktion_SKB = "";
            GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg = "";
            GlobalBufferV4.bau.SP_Konstruktion_Kappe = "";
            GlobalBufferV4.bau.SP_Konstruktion_Sitz = "";
            GlobalBufferV4.bau.SP_VentilBezEndauslegung = "";
            // These SP_Abmasse_v_ fields are a further set of strings, distinct from the A, B, C
            // and S measures above. They are cleared the same way.
            GlobalBufferV4.bau.SP_Abmasse_v_0_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_1_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_2_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_3_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_4_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_5_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_6_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_H_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_kH_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_x_mm = "";
            GlobalBufferV4.bau.SP_Abmasse_v_PN = "";
            GlobalBufferV4.bau.SP_Abmasse_v_masse_kg = "";
            // Each array field gets a brand-new array rather than having its old contents zeroed.
            // For example, new byte[11] yields eleven bytes that are all 0. Code holding a
            // reference to the previous array keeps seeing the old bytes, because only the field
            // now points to the fresh one.
            GlobalBufferV4.bau.SP_VentilMenge_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilSerie_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilHaube_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilAusfuehrung_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_StellringGewaehlt_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilDS_Unicode = new byte[11];
            // SP_VentilPN_Unicode gets 9 bytes, while the neighbouring short fields get 11.
            // Lengths are chosen field by field, so code that copies data into these arrays must
            // respect each field's own size.
            GlobalBufferV4.bau.SP_VentilPN_Unicode = new byte[9];
            GlobalBufferV4.bau.SP_VentilClass_E_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilSKB_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_VentilDNE_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_VentilDNA_Unicode = new byte[21];
            // The two thread-text arrays are 101 bytes long, much longer than the 21-byte entry
            // arrays above them.
            GlobalBufferV4.bau.SP_GewindeTextEintritt_Unicode = new byte[101];
            GlobalBufferV4.bau.SP_GewindeTextAustritt_Unicode = new byte[101];
            GlobalBufferV4.bau.SP_Seat_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_Cap_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_FlangeE_Unicode = new byte[11];
            GlobalBufferV4.bau.SP_Abmasse_A_inch_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_B_inch_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_C_inch_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_S_inch_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_A_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_B_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_C_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_S_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg_Unicode = new byte[21];
            // All eight connection arrays, for both the E and A sides, share a length of 61 bytes.
            GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_E_Nennweite_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_E_Class_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_A_Nennweite_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_A_Class_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = new byte[61];
            GlobalBufferV4.bau.SP_Konstruktion_SKB_Unicode = new byte[101];
            GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg_Unicode = new byte[101];
            GlobalBufferV4.bau.SP_Konstruktion_Kappe_Unicode = new byte[101];
            GlobalBufferV4.bau.SP_Konstruktion_Sitz_Unicode = new byte[101];
            // At 301 bytes, this is the largest array reset by the method.
            GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode = new byte[301];
            GlobalBufferV4.bau.SP_Abmasse_v_0_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_1_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_2_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_3_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_4_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_5_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_6_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_H_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_kH_mm_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_x_mm_Unicode = new byte[21];
            // SP_Abmasse_v_PN_Unicode is 21 bytes, unlike the 9-byte SP_VentilPN_Unicode. Similar
            // names here do not imply equal sizes.
            GlobalBufferV4.bau.SP_Abmasse_v_PN_Unicode = new byte[21];
            GlobalBufferV4.bau.SP_Abmasse_v_masse_kg_Unicode = new byte[21];
        }
    }
}
