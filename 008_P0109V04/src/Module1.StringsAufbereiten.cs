/*
 * Converts the text fields of the shared GlobalBufferV4.bau object between .NET strings and UTF-16
 * byte arrays. Eight methods each cover one group of fields: three handle a numbered block of
 * eight Sonderheit texts and five handle a block of material texts. Each of them stores
 * UnicodeEncoding.GetBytes of every string in the matching field whose name ends in _Unicode.
 * SpezialVentilStringsAufbereiten runs the other way: it hands each SP_..._Unicode byte field and
 * its string field by reference to Utility.UTILITYUnicode_AufString. None of the methods takes
 * arguments or returns a value; all input and output pass through GlobalBufferV4.bau, so the
 * string fields must be filled before a conversion method runs.
 */
using ADLabelEx;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Text;
using System.Windows.Forms;

namespace P0109V04
{
    public sealed partial class Module1
    {

        /// <summary>
        /// Encodes the eight sep Sonderheit strings into their _Unicode byte fields, in order 1 to
        /// 8. If any string is null, GetBytes throws ArgumentNullException, and the fields after it
        /// keep their previous arrays. Utility_ErrPos then still reads the 01 marker, because the
        /// 99 marker is written only after the last field.
        /// </summary>
        public static void SEP_ZUBE_StringsAufbereiten()
        {
            // Set before any conversion, so if a later line throws, Utility_ErrPos still names
            // this method with step 01.
            Utility.Utility_ErrPos = "01:SEP_ZUBE_StringsAufbereiten";

            // UnicodeEncoding built with the default constructor encodes UTF-16 little-endian, and
            // GetBytes(string) writes no byte order mark, so each UTF-16 code unit becomes two
            // bytes, low byte first.
            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // The field's final array is the one GetBytes returns on the next line, so its length
            // is twice the number of UTF-16 code units in the text, not the 161 allocated here.
            GlobalBufferV4.bau.EndAus_sep_Sonderheit1_Unicode = new byte[(160 + 1)];
            // Example: a Sonderheit1 of "AB" gives the four bytes 0x41 0x00 0x42 0x00, and an
            // empty string gives an empty array.
            GlobalBufferV4.bau.EndAus_sep_Sonderheit1_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit1);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit2_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit2_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit2);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit3_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit3_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit3);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit4_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit4_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit4);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit5_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit5_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit5);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit6_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit6_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit6);

            GlobalBufferV4.bau.EndAus_sep_Sonderheit7_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit7_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit7);

            // Fields 2 to 8 follow the pattern of field 1, and each string is encoded on its own,
            // so the length of one text has no effect on the other byte fields.
            GlobalBufferV4.bau.EndAus_sep_Sonderheit8_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_Sonderheit8_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_Sonderheit8);

            // Reached only when all eight encodings succeeded, so a 99 marker for this method
            // means the whole block was written.
            Utility.Utility_ErrPos = "99:SEP_ZUBE_StringsAufbereiten";
        }

        /// <summary>
        /// Encodes the twelve vse material strings into their _Unicode byte fields: the code, its
        /// text, and ten part fields from body to agew. Unlike SEP_ZUBE_StringsAufbereiten, it
        /// writes no closing marker. After a successful run, Utility_ErrPos therefore still holds
        /// this method's 01 marker until another method overwrites it.
        /// </summary>
        public static void VSE_MAT_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:VSE_MAT_StringsAufbereiten";

            // Encoding.GetBytes keeps no state between calls, so one encoder instance serves all
            // twelve fields with the same result as separate instances.
            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // Although 5 bytes are allocated here, the length after the next line depends only on
            // the string: a four-character code becomes 8 bytes and a three-character code 6
            // bytes.
            GlobalBufferV4.bau.EndAus_vse_mat_code_Unicode = new byte[(4 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_code_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_code);

            // The code text uses the 160 + 1 size of the Sonderheit fields and the part fields
            // below use 80 + 1. In every case the array returned by GetBytes sets the final
            // length.
            GlobalBufferV4.bau.EndAus_vse_mat_code_text_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_code_text_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_code_text);

            GlobalBufferV4.bau.EndAus_vse_mat_body_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_body_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_body);

            GlobalBufferV4.bau.EndAus_vse_mat_bonnet_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_bonnet_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_bonnet);

            GlobalBufferV4.bau.EndAus_vse_mat_nozzle_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_nozzle_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_nozzle);

            GlobalBufferV4.bau.EndAus_vse_mat_disc_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_disc_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_disc);

            GlobalBufferV4.bau.EndAus_vse_mat_bellows_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_bellows_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_bellows);

            GlobalBufferV4.bau.EndAus_vse_mat_spring_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_spring_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_spring);

            // The eflange/egew and aflange/agew pairs occur here and in SM_MAT_StringsAufbereiten
            // but not in the S, SDIN or SEP material methods, which fill only eight material byte
            // fields each.
            GlobalBufferV4.bau.EndAus_vse_mat_eflange_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_eflange_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_eflange);

            GlobalBufferV4.bau.EndAus_vse_mat_egew_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_egew_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_egew);

            GlobalBufferV4.bau.EndAus_vse_mat_aflange_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_vse_mat_aflange_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_aflange);

            GlobalBufferV4.bau.EndAus_vse_mat_agew_Unicode = new byte[(80 + 1)];
            // Last field of the block. A null string in any earlier field would already have ended
            // the method with an exception, leaving this field unchanged.
            GlobalBufferV4.bau.EndAus_vse_mat_agew_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_mat_agew);
        }

        /// <summary>
        /// Applies the conversion of SEP_ZUBE_StringsAufbereiten to the eight vse Sonderheit
        /// strings, without the closing 99 marker.
        /// </summary>
        public static void VSE_ZUBE_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:VSE_ZUBE_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // Each _Unicode field receives a new array from GetBytes rather than having its old
            // array overwritten, so code still holding a reference to the old array keeps seeing
            // the old bytes.
            GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit1_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit1);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit2_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit2);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit3_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit3);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit4_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit4);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit5_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit5);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit6_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit6);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_vse_Sonderheit7_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit7);

            GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode = new byte[(160 + 1)];
            // Fields encoded before a failing one keep their new bytes and fields after it keep
            // their old ones, so a run that throws leaves the vse block partly updated.
            GlobalBufferV4.bau.EndAus_vse_Sonderheit8_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_vse_Sonderheit8);
        }

        /// <summary>
        /// Encodes the eight sm Sonderheit strings in the same way and order as the sep and vse
        /// blocks, leaving the 01 marker in Utility_ErrPos on success.
        /// </summary>
        public static void SM_ZUBE_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:SM_ZUBE_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // Example: a 10-character Sonderheit1 yields a 20-byte array, regardless of the 161
            // bytes allocated on this line.
            GlobalBufferV4.bau.EndAus_sm_Sonderheit1_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit1_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit1);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit2_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit2_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit2);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit3_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit3_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit3);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit4_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit4_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit4);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit5_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit5_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit5);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit6_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit6_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit6);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit7_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit7_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit7);

            GlobalBufferV4.bau.EndAus_sm_Sonderheit8_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_Sonderheit8_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_Sonderheit8);
        }

        /// <summary>
        /// Encodes the eight s material strings: the code, its text, and the six part fields body,
        /// bonnet, nozzle, disc, bellows and spring. This group has no flange or flange-thread
        /// fields.
        /// </summary>
        public static void S_MAT_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:S_MAT_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // A code of four characters becomes 8 bytes once GetBytes has run. The 4 + 1
            // allocation does not cap or pad the result.
            GlobalBufferV4.bau.EndAus_s_mat_code_Unicode = new byte[(4 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_code_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_code);

            GlobalBufferV4.bau.EndAus_s_mat_code_text_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_code_text_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_code_text);

            GlobalBufferV4.bau.EndAus_s_mat_body_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_body_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_body);

            GlobalBufferV4.bau.EndAus_s_mat_bonnet_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_bonnet_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_bonnet);

            GlobalBufferV4.bau.EndAus_s_mat_nozzle_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_nozzle_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_nozzle);

            GlobalBufferV4.bau.EndAus_s_mat_disc_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_disc_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_disc);

            GlobalBufferV4.bau.EndAus_s_mat_bellows_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_bellows_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_bellows);

            // Spring is the last s material field, so after this line all eight s material byte
            // fields reflect the current strings.
            GlobalBufferV4.bau.EndAus_s_mat_spring_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_s_mat_spring_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_s_mat_spring);
        }

        /// <summary>
        /// Runs the eight-field material conversion of S_MAT_StringsAufbereiten on the sdin fields,
        /// in the same field order.
        /// </summary>
        public static void SDIN_MAT_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:SDIN_MAT_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // As in the other material methods, a null sdin code makes GetBytes throw here before
            // any other sdin field is touched.
            GlobalBufferV4.bau.EndAus_sdin_mat_code_Unicode = new byte[(4 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_code_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_code);

            GlobalBufferV4.bau.EndAus_sdin_mat_code_text_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_code_text_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_code_text);

            GlobalBufferV4.bau.EndAus_sdin_mat_body_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_body_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_body);

            GlobalBufferV4.bau.EndAus_sdin_mat_bonnet_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_bonnet_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_bonnet);

            GlobalBufferV4.bau.EndAus_sdin_mat_nozzle_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_nozzle_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_nozzle);

            GlobalBufferV4.bau.EndAus_sdin_mat_disc_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_disc_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_disc);

            GlobalBufferV4.bau.EndAus_sdin_mat_bellows_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_bellows_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_bellows);

            GlobalBufferV4.bau.EndAus_sdin_mat_spring_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sdin_mat_spring_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sdin_mat_spring);
        }

        /// <summary>
        /// Runs the eight-field material conversion on the sep fields. Together with
        /// SEP_ZUBE_StringsAufbereiten, it fills the sep _Unicode fields written in this file.
        /// </summary>
        public static void SEP_MAT_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:SEP_MAT_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            GlobalBufferV4.bau.EndAus_sep_mat_code_Unicode = new byte[(4 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_code_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_code);

            GlobalBufferV4.bau.EndAus_sep_mat_code_text_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_code_text_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_code_text);

            GlobalBufferV4.bau.EndAus_sep_mat_body_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_body_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_body);

            GlobalBufferV4.bau.EndAus_sep_mat_bonnet_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_bonnet_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_bonnet);

            GlobalBufferV4.bau.EndAus_sep_mat_nozzle_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_nozzle_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_nozzle);

            GlobalBufferV4.bau.EndAus_sep_mat_disc_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_disc_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_disc);

            GlobalBufferV4.bau.EndAus_sep_mat_bellows_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_bellows_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_bellows);

            // Last sep material field; the method ends without a closing marker, so Utility_ErrPos
            // keeps this method's 01 marker.
            GlobalBufferV4.bau.EndAus_sep_mat_spring_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sep_mat_spring_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sep_mat_spring);
        }

        /// <summary>
        /// Encodes thirteen sm material strings: the same twelve fields that
        /// VSE_MAT_StringsAufbereiten handles for vse, plus hubhilfe at the end.
        /// </summary>
        public static void SM_MAT_StringsAufbereiten()
        {
            Utility.Utility_ErrPos = "01:SM_MAT_StringsAufbereiten";

            UnicodeEncoding AEncoding = new UnicodeEncoding();

            // The order matches the vse material method field for field, from code through agew.
            GlobalBufferV4.bau.EndAus_sm_mat_code_Unicode = new byte[(4 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_code_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_code);

            GlobalBufferV4.bau.EndAus_sm_mat_code_text_Unicode = new byte[(160 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_code_text_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_code_text);

            GlobalBufferV4.bau.EndAus_sm_mat_body_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_body_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_body);

            GlobalBufferV4.bau.EndAus_sm_mat_bonnet_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_bonnet_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_bonnet);

            GlobalBufferV4.bau.EndAus_sm_mat_nozzle_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_nozzle_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_nozzle);

            GlobalBufferV4.bau.EndAus_sm_mat_disc_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_disc_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_disc);

            GlobalBufferV4.bau.EndAus_sm_mat_bellows_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_bellows_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_bellows);

            GlobalBufferV4.bau.EndAus_sm_mat_spring_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_spring_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_spring);

            // Entry-side pair first (eflange, egew), then the outlet-side pair (aflange, agew), as
            // in the vse method.
            GlobalBufferV4.bau.EndAus_sm_mat_eflange_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_eflange_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_eflange);

            GlobalBufferV4.bau.EndAus_sm_mat_egew_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_egew_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_egew);

            GlobalBufferV4.bau.EndAus_sm_mat_aflange_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_aflange_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_aflange);

            GlobalBufferV4.bau.EndAus_sm_mat_agew_Unicode = new byte[(80 + 1)];
            GlobalBufferV4.bau.EndAus_sm_mat_agew_Unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_agew);

         // The hubhilfe byte field ends in lowercase _unicode, unlike every other target in this
         // file, so a case-sensitive search for _Unicode will not find it.
         GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe_unicode = new byte[(80 + 1)];
         GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe_unicode = AEncoding.GetBytes(GlobalBufferV4.bau.EndAus_sm_mat_hubhilfe);

     }

        /// <summary>
        /// Runs opposite to the methods above. For each special-valve value it passes the
        /// SP_..._Unicode byte array and the matching string field by reference to
        /// Utility.UTILITYUnicode_AufString, which can therefore replace the string field in
        /// GlobalBufferV4.bau. It sets no Utility_ErrPos marker, so a failure here leaves whatever
        /// marker the last method wrote. The calls do not depend on one another; their order only
        /// decides which fields are already updated if one call throws.
        /// </summary>
        public static void SpezialVentilStringsAufbereiten()
        {
            // Each call pairs a byte field with the string field of the same name without the
            // _Unicode suffix. Adding a new SP_ value means adding one such call.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilMenge_Unicode, ref GlobalBufferV4.bau.SP_VentilMenge);
            
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSerie_Unicode, ref GlobalBufferV4.bau.SP_VentilSerie);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilHaube_Unicode, ref GlobalBufferV4.bau.SP_VentilHaube);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilAusfuehrung_Unicode, ref GlobalBufferV4.bau.SP_VentilAusfuehrung);
            Utility. UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_StellringGewaehlt_Unicode, ref GlobalBufferV4.bau.SP_StellringGewaehlt);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDS_Unicode, ref GlobalBufferV4.bau.SP_VentilDS);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilPN_Unicode, ref GlobalBufferV4.bau.SP_VentilPN);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilSKB_Unicode, ref GlobalBufferV4.bau.SP_VentilSKB);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDNE_Unicode, ref GlobalBufferV4.bau.SP_VentilDNE);
             Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilDNA_Unicode, ref GlobalBufferV4.bau.SP_VentilDNA);
            // Every pair has the same parameter types, so pairing an Eintritt byte field with an
            // Austritt string field would still compile; each byte field must stay matched to its
            // own string field.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_GewindeTextEintritt_Unicode, ref GlobalBufferV4.bau.SP_GewindeTextEintritt);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_GewindeTextAustritt_Unicode, ref GlobalBufferV4.bau.SP_GewindeTextAustritt);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Seat_Unicode, ref GlobalBufferV4.bau.SP_Seat);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Cap_Unicode, ref GlobalBufferV4.bau.SP_Cap);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_FlangeE_Unicode, ref GlobalBufferV4.bau.SP_FlangeE);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_VentilBezEndauslegung_Unicode, ref GlobalBufferV4.bau.SP_VentilBezEndauslegung);

            // Four Konstruktion pairs, converted with the same call shape as the valve fields
            // above.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_SKB_Unicode, ref GlobalBufferV4.bau.SP_Konstruktion_SKB);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg_Unicode, ref GlobalBufferV4.bau.SP_Konstruktion_Faltenbalg);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Kappe_Unicode, ref GlobalBufferV4.bau.SP_Konstruktion_Kappe);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Konstruktion_Sitz_Unicode, ref GlobalBufferV4.bau.SP_Konstruktion_Sitz);

            // The Anschluss fields form an E set and an A set of four each: Anschlussart,
            // Nennweite, Class and Flanschausfuehrung, in the same order on both sides.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_E_Anschlussart);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Nennweite_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_E_Nennweite);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Class_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_E_Class);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_E_Flanschausfuehrung);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_A_Anschlussart);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Nennweite_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_A_Nennweite);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Class_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_A_Class);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung_Unicode, ref GlobalBufferV4.bau.SP_Anschluss_A_Flanschausfuehrung);
            // The Abmasse values come twice, once with _inch and _Lbs suffixes and once with _mm
            // and _kg. Both sets are converted as text only, and no value is derived from another.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_inch_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_A_inch);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_inch_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_B_inch);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_inch_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_C_inch);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_inch_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_S_inch);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_Gewicht_Lbs);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_A_mm_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_A_mm);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_B_mm_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_B_mm);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_C_mm_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_C_mm);
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_S_mm_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_S_mm);
            // Last pair. After the call returns, every SP_ string field listed in this method has
            // been passed through the helper once.
            Utility.UTILITYUnicode_AufString(GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg_Unicode, ref GlobalBufferV4.bau.SP_Abmasse_Gewicht_kg);

        }
    }
}
