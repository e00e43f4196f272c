' Resets the shared bau record's special-valve data to a blank state. Every text field is set to
' an empty string, and every matching byte buffer is replaced by a newly allocated array, which
' the language fills with zeros. Because Module1 is a module, the routine needs no instance and
' can be called from anywhere in the project. After a call, nothing written into these fields by
' an earlier fill remains in bau.
Partial Public Module Module1

    Public Sub BauBlank_SpezialVentil()
        ' Stores this routine's marker in the shared Utility_ErrPos value before any field is
        ' touched, so the value names this routine for the whole reset.
        Utility_ErrPos = "01:BauBlank_SpezialVentil"

        ' Text fields are cleared to empty strings rather than Nothing, so code that later reads
        ' them gets a string it can compare or concatenate directly.
        bau.SP_Massbild = ""
        bau.SP_VentilMenge = ""
        bau.SP_VentilSerie = ""
        bau.SP_VentilHaube = ""
        bau.SP_VentilAusfuehrung = ""
        bau.SP_StellringGewaehlt = ""
        bau.SP_VentilDS = ""
        bau.SP_VentilPN = ""
        bau.SP_VentilClass_E = ""
        bau.SP_VentilSKB = ""
        bau.SP_VentilDNE = ""
        bau.SP_VentilDNA = ""
        bau.SP_GewindeTextEintritt = ""
        bau.SP_GewindeTextAustritt = ""

        bau.SP_Seat = ""
        bau.SP_Cap = ""
        bau.SP_FlangeE = ""

        ' Each dimension is kept twice, in inch and lbs and in mm and kg. Both groups are cleared
        ' so the units cannot end up describing different valves.
        bau.SP_Abmasse_A_inch = ""
        bau.SP_Abmasse_B_inch = ""
        bau.SP_Abmasse_C_inch = ""
        bau.SP_Abmasse_S_inch = ""
        bau.SP_Abmasse_Gewicht_Lbs = ""
        bau.SP_Abmasse_A_mm = ""
        bau.SP_Abmasse_B_mm = ""
        bau.SP_Abmasse_C_mm = ""
        bau.SP_Abmasse_S_mm = ""
        bau.SP_Abmasse_Gewicht_kg = ""

        bau.SP_Anschluss_E_Anschlussart = ""
        bau.SP_Anschluss_E_Nennweite = ""
        bau.SP_Anschluss_E_Class = ""
        bau.SP_Anschluss_E_Flanschausfuehrung = ""

        bau.SP_Anschluss_A_Anschlussart = ""
        bau.SP_Anschluss_A_Nennweite = ""
        bau.SP_Anschluss_A_Class = ""
        bau.SP_Anschluss_A_Flanschausfuehrung = ""

        bau.SP_Konstruktion_SKB = ""
        bau.SP_Konstruktion_Faltenbalg = ""
        bau.SP_Konstruktion_Kappe = ""
        bau.SP_Konstruktion_Sitz = ""

        bau.SP_VentilBezEndauslegung = ""

        ' The v-dimension fields are cleared just like the others, and each has its own buffer
        ' further down.
        bau.SP_Abmasse_v_0_mm = ""
        bau.SP_Abmasse_v_1_mm = ""
        bau.SP_Abmasse_v_2_mm = ""
        bau.SP_Abmasse_v_3_mm = ""
        bau.SP_Abmasse_v_4_mm = ""
        bau.SP_Abmasse_v_5_mm = ""
        bau.SP_Abmasse_v_6_mm = ""

        bau.SP_Abmasse_v_H_mm = ""
        bau.SP_Abmasse_v_kH_mm = ""
        bau.SP_Abmasse_v_x_mm = ""

        bau.SP_Abmasse_v_PN = ""
        bau.SP_Abmasse_v_masse_kg = ""

        '-------------------------------------------------
        ' Unicode Part
        ' Text Eigensch. Ventiltyp
        bau.SP_VentilMenge_Unicode = New Byte(10) {}
        ' In VB the number in New Byte(n) is the upper bound, not the length. New Byte(10) {}
        ' therefore gives 11 zero bytes, indexes 0 to 10. Assigning a new array only replaces the
        ' reference in bau; any other variable still holding the old array keeps its contents.
        bau.SP_VentilSerie_Unicode = New Byte(10) {}
        bau.SP_VentilHaube_Unicode = New Byte(10) {}
        bau.SP_VentilAusfuehrung_Unicode = New Byte(10) {}
        bau.SP_StellringGewaehlt_Unicode = New Byte(10) {}
        bau.SP_VentilDS_Unicode = New Byte(10) {}
        ' The PN buffer is the only one with upper bound 8, giving 9 bytes. Writers must stay
        ' inside this shorter length.
        bau.SP_VentilPN_Unicode = New Byte(8) {}
        bau.SP_VentilClass_E_Unicode = New Byte(10) {}
        bau.SP_VentilSKB_Unicode = New Byte(10) {}
        ' The nominal-size buffers have upper bound 20, giving 21 bytes, and the thread-text
        ' buffers below have upper bound 100, giving 101 bytes.
        bau.SP_VentilDNE_Unicode = New Byte(20) {}
        bau.SP_VentilDNA_Unicode = New Byte(20) {}
        bau.SP_GewindeTextEintritt_Unicode = New Byte(100) {}
        bau.SP_GewindeTextAustritt_Unicode = New Byte(100) {}

        ' Bausatz Materialien
        bau.SP_Seat_Unicode = New Byte(10) {}
        bau.SP_Cap_Unicode = New Byte(10) {}
        bau.SP_FlangeE_Unicode = New Byte(10) {}

        ' Abmaße inch
        bau.SP_Abmasse_A_inch_Unicode = New Byte(20) {}
        bau.SP_Abmasse_B_inch_Unicode = New Byte(20) {}
        bau.SP_Abmasse_C_inch_Unicode = New Byte(20) {}
        bau.SP_Abmasse_S_inch_Unicode = New Byte(20) {}
        bau.SP_Abmasse_Gewicht_Lbs_Unicode = New Byte(20) {}

        ' Abmaße mm
        bau.SP_Abmasse_A_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_B_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_C_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_S_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_Gewicht_kg_Unicode = New Byte(20) {}

        ' Anschlüsse Endenbausatz D1
        bau.SP_Anschluss_E_Anschlussart_Unicode = New Byte(60) {}
        bau.SP_Anschluss_E_Nennweite_Unicode = New Byte(60) {}
        bau.SP_Anschluss_E_Class_Unicode = New Byte(60) {}
        bau.SP_Anschluss_E_Flanschausfuehrung_Unicode = New Byte(60) {}

        bau.SP_Anschluss_A_Anschlussart_Unicode = New Byte(60) {}
        bau.SP_Anschluss_A_Nennweite_Unicode = New Byte(60) {}
        bau.SP_Anschluss_A_Class_Unicode = New Byte(60) {}
        bau.SP_Anschluss_A_Flanschausfuehrung_Unicode = New Byte(60) {}

        ' Konstruktion Ventiltyp
        bau.SP_Konstruktion_SKB_Unicode = New Byte(100) {}
        bau.SP_Konstruktion_Faltenbalg_Unicode = New Byte(100) {}
        bau.SP_Konstruktion_Kappe_Unicode = New Byte(100) {}
        bau.SP_Konstruktion_Sitz_Unicode = New Byte(100) {}

        ' The end designation has the largest buffer: upper bound 300, so 301 bytes.
        bau.SP_VentilBezEndauslegung_Unicode = New Byte(300) {}

        ' Abmaße_v
        bau.SP_Abmasse_v_0_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_1_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_2_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_3_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_4_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_5_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_6_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_H_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_kH_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_x_mm_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_PN_Unicode = New Byte(20) {}
        bau.SP_Abmasse_v_masse_kg_Unicode = New Byte(20) {}

    End Sub

End Module
