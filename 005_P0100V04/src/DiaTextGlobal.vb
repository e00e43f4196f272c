''' <summary>
''' Every member of a Module is implicitly Shared, so each title exists once per process. The fields
''' are Public and neither Const nor ReadOnly, so any code that can see the module can reassign a
''' title at runtime, and every later reader sees the new text.
''' </summary>
Module DiaTextGlobal

    ''' <summary>
    ''' The first four groups use a word prefix instead of a P number. Their Titel1 fields are empty
    ''' in both languages.
    ''' </summary>
    Public TMODULV01DeuTitel0 As String = "Textmodul"
    ''' <summary>
    ''' Each module code has a block of four String fields in a fixed order: Deu Titel0, Deu Titel1,
    ''' Eng Titel0, Eng Titel1. The name joins the module code, the V number, the language and the
    ''' line index. A field set to "" holds a zero-length String, not Nothing. Calls such as Length
    ''' or Trim on it succeed and return empty results.
    ''' </summary>
    Public TMODULV01DeuTitel1 As String = ""
    Public TMODULV01EngTitel0 As String = "Text Modul"
    Public TMODULV01EngTitel1 As String = ""
    ''' <summary>
    ''' Unlike the two report groups below, the cover sheet text is translated. The German and
    ''' English Titel0 differ, while both Titel1 fields stay zero-length.
    ''' </summary>
    Public CSHEETV01DeuTitel0 As String = "Deckblatt"
    Public CSHEETV01DeuTitel1 As String = ""
    Public CSHEETV01EngTitel0 As String = "Cover Sheet"
    Public CSHEETV01EngTitel1 As String = ""
    ''' <summary>
    ''' The Word report heading is the same text in both languages. Changing one does not change the
    ''' other.
    ''' </summary>
    Public REPORTV01DeuTitel0 As String = "WORD-Report"
    ''' <summary>
    ''' Only Titel0 carries text in this group. Both Titel1 fields are zero-length in either
    ''' language.
    ''' </summary>
    Public REPORTV01DeuTitel1 As String = ""
    Public REPORTV01EngTitel0 As String = "WORD-Report"
    Public REPORTV01EngTitel1 As String = ""
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so this lower-case prefix names the same
    ''' field however its letters are cased. A new field whose name differs from an existing one
    ''' only in letter case is a duplicate declaration and will not compile.
    ''' </summary>
    Public pdfREPORTV01DeuTitel0 As String = "PDF-Report"
    Public pdfREPORTV01DeuTitel1 As String = ""
    Public pdfREPORTV01EngTitel0 As String = "PDF-Report"
    Public pdfREPORTV01EngTitel1 As String = ""

    ''' <summary>
    ''' The German strings contain umlauts and ß. The file must stay in an encoding that keeps them,
    ''' or the headings will show garbled characters.
    ''' </summary>
    Public P0000V01DeuTitel0 As String = "Zustandsgrößen von Wasser und Wasserdampf {V01}"
    ''' <summary>
    ''' Most reference lines follow one shape: a label, a space, a colon, a space, then the cited
    ''' source. The German label is "Regelwerk" and the English one is "Reference". Here the source
    ''' after the label is identical in both languages, so only the label is translated.
    ''' </summary>
    Public P0000V01DeuTitel1 As String = "Regelwerk : Ernst Schmidt (1989)"
    Public P0000V01EngTitel0 As String = "Properties of Water and Steam {V01}"
    Public P0000V01EngTitel1 As String = "Reference : Ernst Schmidt (1989)"
    ''' <summary>
    ''' Each version has its own four fields. Editing the V02 text leaves V01 untouched, even where
    ''' the strings are the same apart from the version tag.
    ''' </summary>
    Public P0000V02DeuTitel0 As String = "Zustandsgrößen von Wasser und Wasserdampf {V02}"
    ''' <summary>
    ''' V02 cites two sources separated by " / ". Other lines join their sources with " , " instead,
    ''' so the separator is part of each String and not a fixed format.
    ''' </summary>
    Public P0000V02DeuTitel1 As String = "Regelwerk : IAPWS IF97 / Ernst Schmidt (1989)"
    Public P0000V02EngTitel0 As String = "Properties of Water and Steam {V02}"
    Public P0000V02EngTitel1 As String = "Reference : IAPWS IF97 / Ernst Schmidt (1989)"
    ''' <summary>
    ''' P0001 has a single version, no version tag in Titel0 and an empty Titel1 in both languages.
    ''' P0003, P0084 and P0085 use the same layout.
    ''' </summary>
    Public P0001V01DeuTitel0 As String = "Umrechnung von physikalischen Größen"
    Public P0001V01DeuTitel1 As String = ""
    Public P0001V01EngTitel0 As String = "Convert Physical Units"
    Public P0001V01EngTitel1 As String = ""

    ''' <summary>
    ''' V01 and V02 share an identical reference line, and only V03 differs. Updating the cited
    ''' edition for one version means editing both its Deu and Eng Titel1, and nothing else.
    ''' </summary>
    Public P0002V01DeuTitel0 As String = "Zylinder {V01}"
    ''' <summary>
    ''' The standard here is joined to a first source by " , " with a space on each side. The
    ''' English line translates the name of the first source, while the standard designation after
    ''' the comma is copied unchanged.
    ''' </summary>
    Public P0002V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm , DIN EN 12516-2 10.2004"
    Public P0002V01EngTitel0 As String = "Cylindrical Shell {V01}"
    Public P0002V01EngTitel1 As String = "Reference : Welvenor Calculation Standard , DIN EN 12516-2 10.2004"
    Public P0002V02DeuTitel0 As String = "Zylinder {V02}"
    Public P0002V02DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm , DIN EN 12516-2 10.2004"
    Public P0002V02EngTitel0 As String = "Cylindrical Shell {V02}"
    Public P0002V02EngTitel1 As String = "Reference : Welvenor Calculation Standard , DIN EN 12516-2 10.2004"
    ''' <summary>
    ''' V03 writes the edition of the same standard differently from V01 and V02, joining
    ''' designation and edition with a colon rather than a space. Searching the fields for one form
    ''' of the edition text will not find the other.
    ''' </summary>
    Public P0002V03DeuTitel0 As String = "Zylinder {V03}"
    Public P0002V03DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm , DIN EN 12516-2:2014"
    Public P0002V03EngTitel0 As String = "Cylindrical Shell {V03}"
    Public P0002V03EngTitel1 As String = "Reference : Welvenor Calculation Standard , DIN EN 12516-2:2014"

    ''' <summary>
    ''' Titel1 is empty in both languages. P0084 starts its heading with the same word, so the rest
    ''' of Titel0 is what tells the two groups apart.
    ''' </summary>
    Public P0003V01DeuTitel0 As String = "Werkstoffdaten"
    Public P0003V01DeuTitel1 As String = ""
    Public P0003V01EngTitel0 As String = "Material Data"
    Public P0003V01EngTitel1 As String = ""

    ''' <summary>
    ''' This module has one version and no version tag in its heading. Where a module has several
    ''' versions, the "{Vnn}" in the heading matches the V number in the field name.
    ''' </summary>
    Public P0004V01DeuTitel0 As String = "Kugel"
    Public P0004V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0004V01EngTitel0 As String = "Spherical Shell"
    Public P0004V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    Public P0005V01DeuTitel0 As String = "Gehäuseausschnitt"
    Public P0005V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0005V01EngTitel0 As String = "Body Section"
    Public P0005V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' The two documents and chapters cited here are also cited in the reference line of P0052. The
    ''' fields are separate Strings, so changing one leaves the other as it is.
    ''' </summary>
    Public P0006V01DeuTitel0 As String = "Zylinder mit Druck,Kräften und Momenten"
    Public P0006V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 (Kapitel 8.3.5) / KTA 3211.2 6.92 (Kapitel 8.4.5)"
    Public P0006V01EngTitel0 As String = "Cylindrical Shell with Pressure,Forces and Moments"
    Public P0006V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 (Chapter 8.3.5) / KTA 3211.2 6.92 (Chapter 8.4.5)"

    ''' <summary>
    ''' V01 and V02 of P0007 hold identical text except for the tag in Titel0. The German Titel0
    ''' "Schrauben {V01}" is also the exact text of P0024V01 and P0025V01, so Titel0 alone cannot
    ''' separate these three modules.
    ''' </summary>
    Public P0007V01DeuTitel0 As String = "Schrauben {V01}"
    Public P0007V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0007V01EngTitel0 As String = "Bolts {V01}"
    Public P0007V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"
    Public P0007V02DeuTitel0 As String = "Schrauben {V02}"
    Public P0007V02DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0007V02EngTitel0 As String = "Bolts {V02}"
    Public P0007V02EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' "Konischer Flansch" / "Conical Flange" is also the Titel0 of P0030 and P0058. Each of the
    ''' three cites a different code in Titel1.
    ''' </summary>
    Public P0008V01DeuTitel0 As String = "Konischer Flansch"
    Public P0008V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0008V01EngTitel0 As String = "Conical Flange"
    Public P0008V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' The single quotes inside this literal need no escaping in Visual Basic. A double quote
    ''' inside the text would have to be written twice.
    ''' </summary>
    Public P0009V01DeuTitel0 As String = "Platte nach 'ROARK 1a-1l'"
    ''' <summary>
    ''' P0009 to P0013 all carry this exact reference text after the label, and it is the same in
    ''' both languages. Changing the cited edition means editing ten fields: five modules times two
    ''' languages.
    ''' </summary>
    Public P0009V01DeuTitel1 As String = "Regelwerk : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"
    Public P0009V01EngTitel0 As String = "Plate acc. 'ROARK 1a-1l'"
    Public P0009V01EngTitel1 As String = "Reference : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"

    ''' <summary>
    ''' P0010 differs from P0009 only in the case label inside the single quotes. The German "nach"
    ''' becomes "acc." in English, and the label inside the quotes is copied unchanged.
    ''' </summary>
    Public P0010V01DeuTitel0 As String = "Platte nach 'ROARK 2a-2l'"
    Public P0010V01DeuTitel1 As String = "Regelwerk : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"
    Public P0010V01EngTitel0 As String = "Plate acc. 'ROARK 2a-2l'"
    Public P0010V01EngTitel1 As String = "Reference : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"

    Public P0011V01DeuTitel0 As String = "Platte nach 'ROARK 9a'"
    Public P0011V01DeuTitel1 As String = "Regelwerk : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"
    Public P0011V01EngTitel0 As String = "Plate acc. 'ROARK 9a'"
    Public P0011V01EngTitel1 As String = "Reference : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"

    ''' <summary>
    ''' The "+" inside the quoted label is literal text. Within a String literal it neither adds nor
    ''' concatenates anything.
    ''' </summary>
    Public P0012V01DeuTitel0 As String = "Platte nach 'ROARK 10a+10b'"
    Public P0012V01DeuTitel1 As String = "Regelwerk : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"
    Public P0012V01EngTitel0 As String = "Plate acc. 'ROARK 10a+10b'"
    Public P0012V01EngTitel1 As String = "Reference : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"

    Public P0013V01DeuTitel0 As String = "Platte nach 'ROARK 16+17'"
    Public P0013V01DeuTitel1 As String = "Regelwerk : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"
    Public P0013V01EngTitel0 As String = "Plate acc. 'ROARK 16+17'"
    Public P0013V01EngTitel1 As String = "Reference : Roark's Formulas for Stress and Strain, Sixth Edition, Chapter 10"

    ''' <summary>
    ''' Both versions of P0014 cite the same standard and differ only in the tag. An edit to the
    ''' reference text has to be made in V01 and in V02.
    ''' </summary>
    Public P0014V01DeuTitel0 As String = "Ovaler Losflansch {V01}"
    Public P0014V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0014V01EngTitel0 As String = "Oval Loose Type Flange {V01}"
    Public P0014V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"
    Public P0014V02DeuTitel0 As String = "Ovaler Losflansch {V02}"
    Public P0014V02DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0014V02EngTitel0 As String = "Oval Loose Type Flange {V02}"
    Public P0014V02EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' P0015 has one version and no tag. Its German Titel0 shares the word "Losflansch" with P0014,
    ''' P0018, P0033 and P0061, but the shape word in front differs from that of P0014.
    ''' </summary>
    Public P0015V01DeuTitel0 As String = "Rechteckiger Losflansch"
    Public P0015V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0015V01EngTitel0 As String = "Rectangle Loose Type Flange"
    Public P0015V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' "Zylindrischer Flansch" / "Cylindric Flange" is the full Titel0 of P0016, P0031, P0059 and
    ''' P0093. The Titel1 lines of these four modules cite four different codes.
    ''' </summary>
    Public P0016V01DeuTitel0 As String = "Zylindrischer Flansch"
    Public P0016V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0016V01EngTitel0 As String = "Cylindric Flange"
    Public P0016V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' "Zylindrischer Bund" / "Cylindric Lap Joint Flange" is also the full Titel0 of P0032 and
    ''' P0060, in both languages.
    ''' </summary>
    Public P0017V01DeuTitel0 As String = "Zylindrischer Bund"
    Public P0017V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0017V01EngTitel0 As String = "Cylindric Lap Joint Flange"
    Public P0017V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' "Runder Losflansch" / "Round Loose Type Flange" repeats as the full Titel0 of P0033 and
    ''' P0061.
    ''' </summary>
    Public P0018V01DeuTitel0 As String = "Runder Losflansch"
    Public P0018V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0018V01EngTitel0 As String = "Round Loose Type Flange"
    Public P0018V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' The heading text "Platte" is also used by P0034, P0062 and P0068. Only the reference line
    ''' tells these modules apart on screen, so keep Titel1 distinct when editing any of them.
    ''' </summary>
    Public P0019V01DeuTitel0 As String = "Platte"
    Public P0019V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0019V01EngTitel0 As String = "Plate"
    Public P0019V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' P0020 has the first of many identical reference lines. The same line is used by P0053, P0055
    ''' to P0057, P0071 to P0073, P0080, P0088 and P0094: fifteen versions and thirty fields in all.
    ''' A change to its wording has to be repeated in each.
    ''' </summary>
    Public P0020V01DeuTitel0 As String = "Zylinder mit gleicher Festigkeit"
    Public P0020V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0020V01EngTitel0 As String = "Cylinder with identical Strength"
    Public P0020V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    Public P0021V01DeuTitel0 As String = "Spannungsanalyse Gehäuse {V01}"
    ''' <summary>
    ''' V01 to V03 differ only in the version tag and the cited edition in Titel1. Check both
    ''' language fields of the same version together.
    ''' </summary>
    Public P0021V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 / 2007 (Chapter NB-3545.2)"
    Public P0021V01EngTitel0 As String = "Stress Analysis Body {V01}"
    Public P0021V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 / 2007 (Chapter NB-3545.2)"
    Public P0021V02DeuTitel0 As String = "Spannungsanalyse Gehäuse {V02}"
    Public P0021V02DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2010 (Chapter NB-3545.2)"
    Public P0021V02EngTitel0 As String = "Stress Analysis Body {V02}"
    Public P0021V02EngTitel1 As String = "Reference : ASME Section III Class 1 A2010 (Chapter NB-3545.2)"
    Public P0021V03DeuTitel0 As String = "Spannungsanalyse Gehäuse {V03}"
    Public P0021V03DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2013 (Chapter NB-3545.2)"
    Public P0021V03EngTitel0 As String = "Stress Analysis Body {V03}"
    Public P0021V03EngTitel1 As String = "Reference : ASME Section III Class 1 A2013 (Chapter NB-3545.2)"

    ''' <summary>
    ''' P0022 follows P0021 version for version. Each Vnn cites the same edition as the P0021
    ''' version with the same number, but has no chapter in parentheses. Adding an edition to one
    ''' module does not add it to the other.
    ''' </summary>
    Public P0022V01DeuTitel0 As String = "Ermüdungsanalyse Gehäuse {V01}"
    Public P0022V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 / 2007"
    Public P0022V01EngTitel0 As String = "Fatigue Analysis Body {V01}"
    Public P0022V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 / 2007"
    Public P0022V02DeuTitel0 As String = "Ermüdungsanalyse Gehäuse {V02}"
    Public P0022V02DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2010"
    Public P0022V02EngTitel0 As String = "Fatigue Analysis Body {V02}"
    Public P0022V02EngTitel1 As String = "Reference : ASME Section III Class 1 A2010"
    Public P0022V03DeuTitel0 As String = "Ermüdungsanalyse Gehäuse {V03}"
    Public P0022V03DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2013"
    Public P0022V03EngTitel0 As String = "Fatigue Analysis Body {V03}"
    Public P0022V03EngTitel1 As String = "Reference : ASME Section III Class 1 A2013"

    ''' <summary>
    ''' The exact Titel0 "Zylinder" / "Cylindrical Shell" is shared by P0023, P0067 and P0090. Every
    ''' P0002 version uses the same words but adds a version tag.
    ''' </summary>
    Public P0023V01DeuTitel0 As String = "Zylinder"
    Public P0023V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3324.1)"
    Public P0023V01EngTitel0 As String = "Cylindrical Shell"
    Public P0023V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3324.1)"

    Public P0024V01DeuTitel0 As String = "Schrauben {V01}"
    ''' <summary>
    ''' The ampersand here is inside the quotes, so it is literal text, not the Visual Basic
    ''' concatenation operator.
    ''' </summary>
    Public P0024V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 - 2010 (Chapter NB-3230 & Appendix E)"
    Public P0024V01EngTitel0 As String = "Bolts {V01}"
    Public P0024V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 - 2010 (Chapter NB-3230 & Appendix E)"
    ''' <summary>
    ''' V02 differs from V01 only in the tag and the upper end of the edition range in Titel1. The
    ''' chapter and appendix in parentheses are unchanged.
    ''' </summary>
    Public P0024V02DeuTitel0 As String = "Schrauben {V02}"
    Public P0024V02DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3230 & Appendix E)"
    Public P0024V02EngTitel0 As String = "Bolts {V02}"
    Public P0024V02EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3230 & Appendix E)"

    ''' <summary>
    ''' Unlike P0024, both versions of P0025 carry the same Titel1, so only the tag in Titel0
    ''' separates them.
    ''' </summary>
    Public P0025V01DeuTitel0 As String = "Schrauben {V01}"
    Public P0025V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0025V01EngTitel0 As String = "Bolts {V01}"
    Public P0025V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0025V02DeuTitel0 As String = "Schrauben {V02}"
    Public P0025V02DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0025V02EngTitel0 As String = "Bolts {V02}"
    Public P0025V02EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' The heading "Kugel" / "Spherical Shell" is repeated for P0004, P0026 and P0066. The
    ''' reference line is the only distinguishing text.
    ''' </summary>
    Public P0026V01DeuTitel0 As String = "Kugel"
    Public P0026V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 - 2013"
    Public P0026V01EngTitel0 As String = "Spherical Shell"
    Public P0026V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 - 2013"

    ''' <summary>
    ''' P0027 and P0028 use the same three editions in the same order, one per version. Titel1 of a
    ''' P0027 version matches, after the label, the Titel1 of the P0028 version with the same V
    ''' number.
    ''' </summary>
    Public P0027V01DeuTitel0 As String = "Mindestwandstärke {V01}"
    Public P0027V01DeuTitel1 As String = "Regelwerk : ASME B16.34-2004"
    Public P0027V01EngTitel0 As String = "Minimum Wall Thickness {V01}"
    Public P0027V01EngTitel1 As String = "Reference : ASME B16.34-2004"
    Public P0027V02DeuTitel0 As String = "Mindestwandstärke {V02}"
    Public P0027V02DeuTitel1 As String = "Regelwerk : ASME B16.34-2009"
    Public P0027V02EngTitel0 As String = "Minimum Wall Thickness {V02}"
    Public P0027V02EngTitel1 As String = "Reference : ASME B16.34-2009"
    Public P0027V03DeuTitel0 As String = "Mindestwandstärke {V03}"
    Public P0027V03DeuTitel1 As String = "Regelwerk : ASME B16.34-2013"
    Public P0027V03EngTitel0 As String = "Minimum Wall Thickness {V03}"
    Public P0027V03EngTitel1 As String = "Reference : ASME B16.34-2013"

    ''' <summary>
    ''' The parenthesis "(Class)" is the same word in both languages and is carried over
    ''' untranslated into each Titel0.
    ''' </summary>
    Public P0028V01DeuTitel0 As String = "ASME-Druckstufen (Class) {V01}"
    Public P0028V01DeuTitel1 As String = "Regelwerk : ASME B16.34-2004"
    Public P0028V01EngTitel0 As String = "Presure Rating (Class) {V01}"
    Public P0028V01EngTitel1 As String = "Reference : ASME B16.34-2004"
    Public P0028V02DeuTitel0 As String = "ASME-Druckstufen (Class) {V02}"
    Public P0028V02DeuTitel1 As String = "Regelwerk : ASME B16.34-2009"
    Public P0028V02EngTitel0 As String = "Presure Rating (Class) {V02}"
    Public P0028V02EngTitel1 As String = "Reference : ASME B16.34-2009"
    Public P0028V03DeuTitel0 As String = "ASME-Druckstufen (Class) {V03}"
    Public P0028V03DeuTitel1 As String = "Regelwerk : ASME B16.34-2013"
    Public P0028V03EngTitel0 As String = "Presure Rating (Class) {V03}"
    Public P0028V03EngTitel1 As String = "Reference : ASME B16.34-2013"

    ''' <summary>
    ''' "Gehäuseausschnitt" / "Body Section" recurs for P0005, P0029, P0078 and P0091. The heading
    ''' alone does not identify the module.
    ''' </summary>
    Public P0029V01DeuTitel0 As String = "Gehäuseausschnitt"
    Public P0029V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3545.1)"
    Public P0029V01EngTitel0 As String = "Body Section"
    Public P0029V01EngTitel1 As String = "Reference : ASME Section III Class 1 A2004 - 2013 (Chapter NB-3545.1)"

    ''' <summary>
    ''' P0030 to P0033 carry the same text after the label in both languages. Changing the cited
    ''' appendix or edition range means editing eight fields across these four modules.
    ''' </summary>
    Public P0030V01DeuTitel0 As String = "Konischer Flansch"
    Public P0030V01DeuTitel1 As String = "Regelwerk : ASME Section III Appendix XI A2004 - 2013"
    Public P0030V01EngTitel0 As String = "Conical Flange"
    Public P0030V01EngTitel1 As String = "Reference : ASME Section III Appendix XI A2004 - 2013"

    Public P0031V01DeuTitel0 As String = "Zylindrischer Flansch"
    Public P0031V01DeuTitel1 As String = "Regelwerk : ASME Section III Appendix XI A2004 - 2013"
    Public P0031V01EngTitel0 As String = "Cylindric Flange"
    Public P0031V01EngTitel1 As String = "Reference : ASME Section III Appendix XI A2004 - 2013"

    Public P0032V01DeuTitel0 As String = "Zylindrischer Bund"
    Public P0032V01DeuTitel1 As String = "Regelwerk : ASME Section III Appendix XI A2004 - 2013"
    Public P0032V01EngTitel0 As String = "Cylindric Lap Joint Flange"
    Public P0032V01EngTitel1 As String = "Reference : ASME Section III Appendix XI A2004 - 2013"

    Public P0033V01DeuTitel0 As String = "Runder Losflansch"
    Public P0033V01DeuTitel1 As String = "Regelwerk : ASME Section III Appendix XI A2004 - 2013"
    Public P0033V01EngTitel0 As String = "Round Loose Type Flange"
    Public P0033V01EngTitel1 As String = "Reference : ASME Section III Appendix XI A2004 - 2013"

    ''' <summary>
    ''' Among the four modules whose Titel0 is exactly "Platte" (P0019, P0034, P0062, P0068), P0034
    ''' is the one whose Titel1 names sections in parentheses.
    ''' </summary>
    Public P0034V01DeuTitel0 As String = "Platte"
    Public P0034V01DeuTitel1 As String = "Regelwerk : ASME Section III Class 2 A2004 - 2013 (NC-3325 & NC-3333)"
    Public P0034V01EngTitel0 As String = "Plate"
    Public P0034V01EngTitel1 As String = "Reference : ASME Section III Class 2 A2004 - 2013 (NC-3325 & NC-3333)"

    ''' <summary>
    ''' This module's headings carry "{01}" and "{02}" rather than the "{Vnn}" form used elsewhere.
    ''' Code that matches the tag text would see a different pattern here.
    ''' </summary>
    Public P0035V01DeuTitel0 As String = "Zylindrischer Flansch (nicht drucktragend) {01}"
    ''' <summary>
    ''' From P0035 to P0049 every reference line cites the same document and differs only in the
    ''' chapter number. Only the label and the word for chapter are translated; the document
    ''' designation is copied verbatim into the English line.
    ''' </summary>
    Public P0035V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.10)"
    Public P0035V01EngTitel0 As String = "Cylindric Flange (not pressure loaded) {01}"
    Public P0035V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.10)"
    Public P0035V02DeuTitel0 As String = "Zylindrischer Flansch (nicht drucktragend) {02}"
    Public P0035V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.10)"
    Public P0035V02EngTitel0 As String = "Cylindric Flange (not pressure loaded) {02}"
    Public P0035V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.10)"

    ''' <summary>
    ''' P0036 and P0037 cite neighbouring chapters of the same document and each has two versions.
    ''' Within each module the chapter is the same in both versions, so a chapter change has to be
    ''' made in both.
    ''' </summary>
    Public P0036V01DeuTitel0 As String = "Spindelmutter Gewinde {V01}"
    Public P0036V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.2.1)"
    Public P0036V01EngTitel0 As String = "Stem Nut Thread {V01}"
    Public P0036V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.2.1)"
    Public P0036V02DeuTitel0 As String = "Spindelmutter Gewinde {V02}"
    Public P0036V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.2.1)"
    Public P0036V02EngTitel0 As String = "Stem Nut Thread {V02}"
    Public P0036V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.2.1)"

    Public P0037V01DeuTitel0 As String = "Spindel Gewinde {V01}"
    Public P0037V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.2.4)"
    Public P0037V01EngTitel0 As String = "Stem Thread {V01}"
    Public P0037V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.2.4)"
    Public P0037V02DeuTitel0 As String = "Spindel Gewinde {V02}"
    Public P0037V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.2.4)"
    Public P0037V02EngTitel0 As String = "Stem Thread {V02}"
    Public P0037V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.2.4)"

    Public P0038V01DeuTitel0 As String = "Passfeder {V01}"
    Public P0038V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.3)"
    Public P0038V01EngTitel0 As String = "Key {V01}"
    Public P0038V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.3)"
    Public P0038V02DeuTitel0 As String = "Passfeder {V02}"
    Public P0038V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.3)"
    Public P0038V02EngTitel0 As String = "Key {V02}"
    Public P0038V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.3)"

    ''' <summary>
    ''' P0039 V01 and V02 differ only in the version tag. The labels, document and chapter are
    ''' identical between the versions.
    ''' </summary>
    Public P0039V01DeuTitel0 As String = "Spindelknickung {V01}"
    Public P0039V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.2)"
    Public P0039V01EngTitel0 As String = "Stem Buckling {V01}"
    Public P0039V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.2)"
    Public P0039V02DeuTitel0 As String = "Spindelknickung {V02}"
    Public P0039V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.2)"
    Public P0039V02EngTitel0 As String = "Stem Buckling {V02}"
    Public P0039V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.2)"

    ''' <summary>
    ''' Chapter 8.9 is cited by P0040, P0041, P0042, P0043 and P0045. A change to that chapter
    ''' reference has to be repeated in six versions, which is twelve fields.
    ''' </summary>
    Public P0040V01DeuTitel0 As String = "Sichelförmige Laterne {V01}"
    Public P0040V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0040V01EngTitel0 As String = "Sickle-Shaped Yoke {V01}"
    Public P0040V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"
    Public P0040V02DeuTitel0 As String = "Sichelförmige Laterne {V02}"
    Public P0040V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0040V02EngTitel0 As String = "Sickle-Shaped Yoke {V02}"
    Public P0040V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"

    ''' <summary>
    ''' P0041 to P0043 and P0045 each have a single version and, unlike P0040, no tag in Titel0.
    ''' </summary>
    Public P0041V01DeuTitel0 As String = "Rechteckige Laterne"
    Public P0041V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0041V01EngTitel0 As String = "Rectangular Yoke"
    Public P0041V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"

    Public P0042V01DeuTitel0 As String = "2-Stangen Laterne"
    Public P0042V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0042V01EngTitel0 As String = "2-Rod Yoke"
    Public P0042V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"

    Public P0043V01DeuTitel0 As String = "4-Stangen Laterne"
    Public P0043V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0043V01EngTitel0 As String = "4-Rod Yoke"
    Public P0043V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"

    ''' <summary>
    ''' P0044 and P0046 both cite chapter 8.1.3, and both have two versions that differ only in the
    ''' tag.
    ''' </summary>
    Public P0044V01DeuTitel0 As String = "Spitzgewinde {V01}"
    Public P0044V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.3)"
    Public P0044V01EngTitel0 As String = "Sharp Thread {V01}"
    Public P0044V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.3)"
    Public P0044V02DeuTitel0 As String = "Spitzgewinde {V02}"
    Public P0044V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.3)"
    Public P0044V02EngTitel0 As String = "Sharp Thread {V02}"
    Public P0044V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.3)"

    Public P0045V01DeuTitel0 As String = "Kreisförmige Laterne"
    Public P0045V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.9)"
    Public P0045V01EngTitel0 As String = "Zylindrical Yoke"
    Public P0045V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.9)"

    Public P0046V01DeuTitel0 As String = "Trapezgewinde {V01}"
    Public P0046V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.3)"
    Public P0046V01EngTitel0 As String = "Trapezoidal Yoke {V01}"
    Public P0046V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.3)"
    Public P0046V02DeuTitel0 As String = "Trapezgewinde {V02}"
    Public P0046V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.1.3)"
    Public P0046V02EngTitel0 As String = "Trapezoidal Yoke {V02}"
    Public P0046V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.1.3)"

    Public P0047V01DeuTitel0 As String = "Flächenpressung {V01}"
    Public P0047V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.5)"
    Public P0047V01EngTitel0 As String = "Bearing {V01}"
    Public P0047V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.5)"
    Public P0047V02DeuTitel0 As String = "Flächenpressung {V02}"
    Public P0047V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.5)"
    Public P0047V02EngTitel0 As String = "Bearing {V02}"
    Public P0047V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.5)"

    Public P0048V01DeuTitel0 As String = "Verdrehsicherung {V01}"
    Public P0048V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.4)"
    Public P0048V01EngTitel0 As String = "Anti Rotation Device {V01}"
    Public P0048V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.4)"
    Public P0048V02DeuTitel0 As String = "Verdrehsicherung {V02}"
    Public P0048V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.4)"
    Public P0048V02EngTitel0 As String = "Anti Rotation Device {V02}"
    Public P0048V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.4)"

    ''' <summary>
    ''' The parenthesis "(nicht drucktragend)" / "(not pressure loaded)" appears in Titel0 only here
    ''' and in P0035, the two modules of this document marked that way.
    ''' </summary>
    Public P0049V01DeuTitel0 As String = "Schrauben (nicht drucktragend) {V01}"
    Public P0049V01DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.11)"
    Public P0049V01EngTitel0 As String = "Bolts (not pressure loaded) {V01}"
    Public P0049V01EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.11)"
    Public P0049V02DeuTitel0 As String = "Schrauben (nicht drucktragend) {V02}"
    Public P0049V02DeuTitel1 As String = "Regelwerk : KS D 2021/50 Anhang C Rev.B (Kapitel 8.11)"
    Public P0049V02EngTitel0 As String = "Bolts (not pressure loaded) {V02}"
    Public P0049V02EngTitel1 As String = "Reference : KS D 2021/50 Anhang C Rev.B (Chapter 8.11)"

    ''' <summary>
    ''' "Bredtschneiderverschluss" is the German Titel0 of P0050, P0065 and P0077. P0050 is the one
    ''' with versions and tags, and the three modules cite different codes.
    ''' </summary>
    Public P0050V01DeuTitel0 As String = "Bredtschneiderverschluss {V01}"
    Public P0050V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0050V01EngTitel0 As String = "Self Sealing Cover {V01}"
    Public P0050V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"
    Public P0050V02DeuTitel0 As String = "Bredtschneiderverschluss {V02}"
    Public P0050V02DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0050V02EngTitel0 As String = "Self Sealing Cover {V02}"
    Public P0050V02EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' The two parts of the cited standard are joined by " / " and carry the same edition suffix.
    ''' The text after the label is identical in both languages.
    ''' </summary>
    Public P0051V01DeuTitel0 As String = "ISO-Passungen"
    Public P0051V01DeuTitel1 As String = "Regelwerk : DIN ISO 286-1 11.1990 / DIN ISO 286-2 11.1990"
    Public P0051V01EngTitel0 As String = "ISO-Tolerances"
    Public P0051V01EngTitel1 As String = "Reference : DIN ISO 286-1 11.1990 / DIN ISO 286-2 11.1990"

    Public P0052V01DeuTitel0 As String = "Zulässige Rohrlasten"
    ''' <summary>
    ''' The German and English reference lines differ only in "Kapitel" versus "Chapter". Section
    ''' numbers must be kept the same in both when either changes.
    ''' </summary>
    Public P0052V01DeuTitel1 As String = "Regelwerk :  KTA 3201.2 6.96 (Kapitel 8.3.5) / KTA 3211.2 6.92 (Kapitel 8.4.5)"
    Public P0052V01EngTitel0 As String = "Admissible Pipeloads"
    Public P0052V01EngTitel1 As String = "Reference :  KTA 3201.2 6.96 (Chapter 8.3.5) / KTA 3211.2 6.92 (Chapter 8.4.5)"

    Public P0053V01DeuTitel0 As String = "Tellerfeder"
    Public P0053V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0053V01EngTitel0 As String = "Belville Spring"
    Public P0053V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' Titel1 extends the shared line used by P0020 with " , " and a second standard. P0002 V01,
    ''' P0002 V02 and P0077 extend it the same way, but with a different standard.
    ''' </summary>
    Public P0054V01DeuTitel0 As String = "Schraubenfeder"
    Public P0054V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm , DIN EN 13906-1 2002"
    Public P0054V01EngTitel0 As String = "Spiral Spring"
    Public P0054V01EngTitel1 As String = "Reference : Welvenor Calculation Standard , DIN EN 13906-1 2002"

    ''' <summary>
    ''' P0055, P0056 and P0057 each have two versions that differ only in the tag. All six versions
    ''' use the same reference line.
    ''' </summary>
    Public P0055V01DeuTitel0 As String = "Klammer {V01}"
    Public P0055V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0055V01EngTitel0 As String = "Clamp {V01}"
    Public P0055V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"
    Public P0055V02DeuTitel0 As String = "Klammer {V02}"
    Public P0055V02DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0055V02EngTitel0 As String = "Clamp {V02}"
    Public P0055V02EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    Public P0056V01DeuTitel0 As String = "Bund mit Scherung und Biegung {V01}"
    Public P0056V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0056V01EngTitel0 As String = "Shoulder with Shearing and Bending {V01}"
    Public P0056V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"
    Public P0056V02DeuTitel0 As String = "Bund mit Scherung und Biegung {V02}"
    Public P0056V02DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0056V02EngTitel0 As String = "Shoulder with Shearing and Bending {V02}"
    Public P0056V02EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' The version tag is the only difference between V01 and V02 of P0057, in both Titel0 fields.
    ''' </summary>
    Public P0057V01DeuTitel0 As String = "Druckverlust von Armaturen {V01}"
    Public P0057V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0057V01EngTitel0 As String = "Pressure Loss of Valves {V01}"
    Public P0057V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"
    Public P0057V02DeuTitel0 As String = "Druckverlust von Armaturen {V02}"
    Public P0057V02DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0057V02EngTitel0 As String = "Pressure Loss of Valves {V02}"
    Public P0057V02EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' P0058 to P0061 reuse, in that order, the Titel0 text of P0008, P0016, P0017 and P0018 with a
    ''' different code in Titel1. Titel1 is what separates each pair.
    ''' </summary>
    Public P0058V01DeuTitel0 As String = "Konischer Flansch"
    Public P0058V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0058V01EngTitel0 As String = "Conical Flange"
    Public P0058V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    Public P0059V01DeuTitel0 As String = "Zylindrischer Flansch"
    Public P0059V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0059V01EngTitel0 As String = "Cylindric Flange"
    Public P0059V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    Public P0060V01DeuTitel0 As String = "Zylindrischer Bund"
    Public P0060V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0060V01EngTitel0 As String = "Cylindric Lap Joint Flange"
    Public P0060V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    Public P0061V01DeuTitel0 As String = "Runder Losflansch"
    Public P0061V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0061V01EngTitel0 As String = "Round Loose Type Flange"
    Public P0061V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    ''' <summary>
    ''' P0062 and P0068 both have the Titel0 "Platte". P0062 cites only the second document of the
    ''' two-document line used elsewhere, and P0068 cites only the first.
    ''' </summary>
    Public P0062V01DeuTitel0 As String = "Platte"
    Public P0062V01DeuTitel1 As String = "Regelwerk : KTA 3211.2 6.92"
    Public P0062V01EngTitel0 As String = "Plate"
    Public P0062V01EngTitel1 As String = "Reference : KTA 3211.2 6.92"

    ''' <summary>
    ''' P0063 and P0064 carry the Titel0 of P0021 and P0022 without a version tag. They cite the
    ''' same two-document line as P0008, P0016 to P0018, P0025, P0065 and P0078.
    ''' </summary>
    Public P0063V01DeuTitel0 As String = "Spannungsanalyse Gehäuse"
    Public P0063V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0063V01EngTitel0 As String = "Stress Analysis Body"
    Public P0063V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    Public P0064V01DeuTitel0 As String = "Ermüdungsanalyse Gehäuse"
    Public P0064V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0064V01EngTitel0 As String = "Fatigue Analysis Body"
    Public P0064V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    Public P0065V01DeuTitel0 As String = "Bredtschneiderverschluss"
    Public P0065V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0065V01EngTitel0 As String = "Self Sealing Cover"
    Public P0065V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' P0066 and P0067 append a section reference in parentheses to that two-document line. A
    ''' search for the plain line therefore matches them as a prefix, but not as an exact value.
    ''' </summary>
    Public P0066V01DeuTitel0 As String = "Kugel"
    Public P0066V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92 (A2.3.2)"
    Public P0066V01EngTitel0 As String = "Spherical Shell"
    Public P0066V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92 (A2.3.2)"

    Public P0067V01DeuTitel0 As String = "Zylinder"
    Public P0067V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92 (A2.2-2 & A2.2-3)"
    Public P0067V01EngTitel0 As String = "Cylindrical Shell"
    Public P0067V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92 (A2.2-2 & A2.2-3)"

    Public P0068V01DeuTitel0 As String = "Platte"
    Public P0068V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96"
    Public P0068V01EngTitel0 As String = "Plate"
    Public P0068V01EngTitel1 As String = "Reference : KTA 3201.2 6.96"

    ''' <summary>
    ''' V02 and V03 cite the same edition in Titel1. Only the version tag in Titel0 separates their
    ''' headings.
    ''' </summary>
    Public P0069V01DeuTitel0 As String = "Schraube {V01}"
    ''' <summary>
    ''' V01 cites the same edition as P0027V02 and P0028V02. The version numbers of these modules do
    ''' not line up by edition.
    ''' </summary>
    Public P0069V01DeuTitel1 As String = "Regelwerk : ASME B16.34-2009"
    Public P0069V01EngTitel0 As String = "Bolts {V01}"
    Public P0069V01EngTitel1 As String = "Reference : ASME B16.34-2009"
    Public P0069V02DeuTitel0 As String = "Schraube {V02}"
    Public P0069V02DeuTitel1 As String = "Regelwerk : ASME B16.34-2013"
    Public P0069V02EngTitel0 As String = "Bolts {V02}"
    Public P0069V02EngTitel1 As String = "Reference : ASME B16.34-2013"
    Public P0069V03DeuTitel0 As String = "Schraube {V03}"
    Public P0069V03DeuTitel1 As String = "Regelwerk : ASME B16.34-2013"
    Public P0069V03EngTitel0 As String = "Bolts {V03}"
    Public P0069V03EngTitel1 As String = "Reference : ASME B16.34-2013"

    Public P0070V01DeuTitel0 As String = "Zulässige Temperaturänderungsgeschwindigkeit {V01}"
    ''' <summary>
    ''' The qualifier after the edition is translated along with the prefix ("Entwurf" / "Draft").
    ''' The English line is not a copy of the German one.
    ''' </summary>
    Public P0070V01DeuTitel1 As String = "Regelwerk : DIN EN 12952-3 10.2008 (Entwurf)"
    Public P0070V01EngTitel0 As String = "Permitted Differences in Temperature velocity {V01}"
    Public P0070V01EngTitel1 As String = "Reference : DIN EN 12952-3 10.2008 (Draft)"
    Public P0070V02DeuTitel0 As String = "Zulässige Temperaturänderungsgeschwindigkeit {V02}"
    ''' <summary>
    ''' V02 has no qualifier in parentheses, so its German and English Titel1 differ only in the
    ''' label. The edition follows the designation after a colon.
    ''' </summary>
    Public P0070V02DeuTitel1 As String = "Regelwerk : DIN EN 12952-3:2012-03"
    Public P0070V02EngTitel0 As String = "Permitted Differences in Temperature velocity {V02}"
    Public P0070V02EngTitel1 As String = "Reference : DIN EN 12952-3:2012-03"

    ''' <summary>
    ''' P0071 to P0073 are single-version modules with no tag. They use the shared reference line
    ''' first seen at P0020.
    ''' </summary>
    Public P0071V01DeuTitel0 As String = "Bestimmung des Austrittsdruckes bei Sicherheitsventilen"
    Public P0071V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0071V01EngTitel0 As String = "Calculate Outlet Pressure at Safety Valves"
    Public P0071V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    Public P0072V01DeuTitel0 As String = "Hammerkopf Verbindung"
    Public P0072V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0072V01EngTitel0 As String = "Stem-Wedge Connection"
    Public P0072V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    Public P0073V01DeuTitel0 As String = "Anschlag / Blockierung"
    Public P0073V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0073V01EngTitel0 As String = "Blocking Device"
    Public P0073V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' Titel1 here names a source of measurements rather than a written code. It still starts with
    ''' the usual label, so it has the same shape as the other reference lines.
    ''' </summary>
    Public P0074V01DeuTitel0 As String = "Strömungskennwerten von Armaturen"
    Public P0074V01DeuTitel1 As String = "Regelwerk : Messung vom Welvenor Labor"
    Public P0074V01EngTitel0 As String = "Flow Coefficient of Valves"
    Public P0074V01EngTitel1 As String = "Reference : Measurement of Welvenor Laboratory"

    ''' <summary>
    ''' V01 of P0075 has an empty Titel1 while V02 has a reference line. Whether Titel1 is empty
    ''' depends on the version, not only on the module number.
    ''' </summary>
    Public P0075V01DeuTitel0 As String = "Schrauben, Muttern und Spitzgewindedaten {V01}"
    Public P0075V01DeuTitel1 As String = ""
    Public P0075V01EngTitel0 As String = "Bolts, Nuts and Sharp-Thread-Data {V01}"
    Public P0075V01EngTitel1 As String = ""
    Public P0075V02DeuTitel0 As String = "Schrauben, Muttern und Spitzgewindedaten {V02}"
    Public P0075V02DeuTitel1 As String = "Regelwerk : DIN / ASME"
    Public P0075V02EngTitel0 As String = "Bolts, Nuts and Sharp-Thread-Data {V02}"
    Public P0075V02EngTitel1 As String = "Reference : DIN / ASME"

    ''' <summary>
    ''' P0076 V01 and V02 are identical apart from the tag. They cite the same standard and edition
    ''' text as P0007 and P0014.
    ''' </summary>
    Public P0076V01DeuTitel0 As String = "Stopfbuchsschrauben {V01}"
    Public P0076V01DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0076V01EngTitel0 As String = "Gland Stud {V01}"
    Public P0076V01EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"
    Public P0076V02DeuTitel0 As String = "Stopfbuchsschrauben {V02}"
    Public P0076V02DeuTitel1 As String = "Regelwerk : DIN EN 12516-2 10.2004"
    Public P0076V02EngTitel0 As String = "Gland Stud {V02}"
    Public P0076V02EngTitel1 As String = "Reference : DIN EN 12516-2 10.2004"

    Public P0077V01DeuTitel0 As String = "Bredtschneiderverschluss"
    Public P0077V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm , DIN EN 12516-2 10.2004"
    Public P0077V01EngTitel0 As String = "Self Sealing Cover"
    Public P0077V01EngTitel1 As String = "Reference : Welvenor Calculation Standard , DIN EN 12516-2 10.2004"

    Public P0078V01DeuTitel0 As String = "Gehäuseausschnitt"
    Public P0078V01DeuTitel1 As String = "Regelwerk : KTA 3201.2 6.96 / KTA 3211.2 6.92"
    Public P0078V01EngTitel0 As String = "Body Section"
    Public P0078V01EngTitel1 As String = "Reference : KTA 3201.2 6.96 / KTA 3211.2 6.92"

    ''' <summary>
    ''' P0079 shares the German word of P0046's Titel0 without a tag. Its Titel1 cites a single
    ''' thread standard of its own.
    ''' </summary>
    Public P0079V01DeuTitel0 As String = "Trapezgewinde"
    Public P0079V01DeuTitel1 As String = "Regelwerk : DIN 103"
    Public P0079V01EngTitel0 As String = "Trapezoidal Thread"
    Public P0079V01EngTitel1 As String = "Reference : DIN 103"

    ''' <summary>
    ''' Titel0 starts with a name in capitals, followed by " , " and a description. Both parts sit
    ''' in one literal, and the comma is plain text.
    ''' </summary>
    Public P0080V01DeuTitel0 As String = "OCTOPUS , Einsatzgrenzen von Armaturen {V01}"
    Public P0080V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0080V01EngTitel0 As String = "OCTOPUS , Valve Limitation {V01}"
    Public P0080V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"
    Public P0080V02DeuTitel0 As String = "OCTOPUS , Einsatzgrenzen von Armaturen {V02}"
    Public P0080V02DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0080V02EngTitel0 As String = "OCTOPUS , Valve Limitation {V02}"
    Public P0080V02EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' P0081 has the Titel0 of P0070 without a tag but cites a different code. The two modules
    ''' differ in Titel1 and in the presence of the tag.
    ''' </summary>
    Public P0081V01DeuTitel0 As String = "Zulässige Temperaturänderungsgeschwindigkeit"
    Public P0081V01DeuTitel1 As String = "Regelwerk : TRD 301 Anlage 1 , 08.96"
    Public P0081V01EngTitel0 As String = "Permitted Differences in Temperature velocity"
    Public P0081V01EngTitel1 As String = "Reference : TRD 301 Anlage 1 , 08.96"

    Public P0082V01DeuTitel0 As String = "Prüfdruckermittlung {V01}"
    ''' <summary>
    ''' This module's reference lines use "Ref. : " instead of the usual prefix, and the Deu and Eng
    ''' Titel1 hold the same text.
    ''' </summary>
    Public P0082V01DeuTitel1 As String = "Ref. : DGRL 97/23/EG 02.98 Kap. 7.4"
    Public P0082V01EngTitel0 As String = "Calculate Test Pressure {V01}"
    Public P0082V01EngTitel1 As String = "Ref. : DGRL 97/23/EG 02.98 Kap. 7.4"
    Public P0082V02DeuTitel0 As String = "Prüfdruckermittlung {V02}"
    Public P0082V02DeuTitel1 As String = "Ref. : DGRL 97/23/EG 02.98 Kap. 7.4"
    Public P0082V02EngTitel0 As String = "Calculate Test Pressure {V02}"
    Public P0082V02EngTitel1 As String = "Ref. : DGRL 97/23/EG 02.98 Kap. 7.4"

    ''' <summary>
    ''' Titel1 lists two editions of the same standard, separated by " / ", and is identical in both
    ''' languages after the label.
    ''' </summary>
    Public P0083V01DeuTitel0 As String = "EN Druckstufen"
    Public P0083V01DeuTitel1 As String = "Regelwerk : DIN EN 1092-1:2013-04 / DIN EN 1092-1:2008-09"
    Public P0083V01EngTitel0 As String = "EN Pressure Rating"
    Public P0083V01EngTitel1 As String = "Reference : DIN EN 1092-1:2013-04 / DIN EN 1092-1:2008-09"

    ''' <summary>
    ''' Titel0 joins a topic and a qualifier with a comma, and Titel1 is empty in both languages. It
    ''' is the only other Titel0 besides P0003 that begins with "Werkstoffdaten".
    ''' </summary>
    Public P0084V01DeuTitel0 As String = "Werkstoffdaten, Interpolation Langzeitwerte"
    Public P0084V01DeuTitel1 As String = ""
    Public P0084V01EngTitel0 As String = "Material Data, Interpolation Long Time Value"
    Public P0084V01EngTitel1 As String = ""

    Public P0085V01DeuTitel0 As String = "Zetawert Schieber"
    Public P0085V01DeuTitel1 As String = ""
    Public P0085V01EngTitel0 As String = "Zeta Value Gate Valve"
    Public P0085V01EngTitel1 As String = ""

    ''' <summary>
    ''' The German text after the label says the work follows the standard in part. The English line
    ''' words that phrase differently rather than copying it, so the two Titel1 values do not match
    ''' word for word.
    ''' </summary>
    Public P0086V01DeuTitel0 As String = "Schlemenat-Verschluss"
    Public P0086V01DeuTitel1 As String = "Regelwerk : Anlehnung an DIN EN 12516-2 10.2004"
    Public P0086V01EngTitel0 As String = "Schlemenat-Cover"
    Public P0086V01EngTitel1 As String = "Reference : in dependence on DIN EN 12516-2 10.2004"

    Public P0087V01DeuTitel0 As String = "Zulässige Lastwechselzahlen {V01}"
    Public P0087V01DeuTitel1 As String = "Regelwerk : EN , TRD , ASME "
    Public P0087V01EngTitel0 As String = "Allowable load Cycles {V01}"
    Public P0087V01EngTitel1 As String = "Reference : EN , TRD , ASME"
    Public P0087V02DeuTitel0 As String = "Zulässige Lastwechselzahlen {V02}"
    ''' <summary>
    ''' V02 appends a year to the list of codes in Titel1, while V01 lists the codes alone.
    ''' </summary>
    Public P0087V02DeuTitel1 As String = "Regelwerk : EN , TRD , ASME 2010"
    Public P0087V02EngTitel0 As String = "Allowable load Cycles {V02}"
    Public P0087V02EngTitel1 As String = "Reference : EN , TRD , ASME 2010"

    Public P0088V01DeuTitel0 As String = "Zylinder mit Lastkollektiven"
    Public P0088V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0088V01EngTitel0 As String = "Cylindrical Shell with Certain Regime"
    Public P0088V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' P0090 to P0093 cite the same reference line. Its first part is translated and its second
    ''' part is copied unchanged, so a change to the line means editing eight fields.
    ''' </summary>
    Public P0089V01DeuTitel0 As String = "Rohrbogen"
    Public P0089V01DeuTitel1 As String = "Regelwerk : DIN EN 12952-3:2012-03"
    Public P0089V01EngTitel0 As String = "Pipe Bend"
    Public P0089V01EngTitel1 As String = "Reference : DIN EN 12952-3:2012-03"

    Public P0090V01DeuTitel0 As String = "Zylinder"
    Public P0090V01DeuTitel1 As String = "Regelwerk : Allgemeine Mechanik / PNAE G-7-002-86"
    Public P0090V01EngTitel0 As String = "Cylindrical Shell"
    Public P0090V01EngTitel1 As String = "Reference : General Mechanics / PNAE G-7-002-86"

    Public P0091V01DeuTitel0 As String = "Gehäuseausschnitt"
    Public P0091V01DeuTitel1 As String = "Regelwerk : Allgemeine Mechanik / PNAE G-7-002-86"
    Public P0091V01EngTitel0 As String = "Body Section"
    Public P0091V01EngTitel1 As String = "Reference : General Mechanics / PNAE G-7-002-86"

    Public P0092V01DeuTitel0 As String = "Schrauben"
    Public P0092V01DeuTitel1 As String = "Regelwerk : Allgemeine Mechanik / PNAE G-7-002-86"
    Public P0092V01EngTitel0 As String = "Bolts"
    Public P0092V01EngTitel1 As String = "Reference : General Mechanics / PNAE G-7-002-86"

    Public P0093V01DeuTitel0 As String = "Zylindrischer Flansch"
    Public P0093V01DeuTitel1 As String = "Regelwerk : Allgemeine Mechanik / PNAE G-7-002-86"
    Public P0093V01EngTitel0 As String = "Cylindric Flange"
    Public P0093V01EngTitel1 As String = "Reference : General Mechanics / PNAE G-7-002-86"

    ''' <summary>
    ''' P0094 carries a {V01} tag although only V01 is declared for it; P0105, P0106 and P0108 do
    ''' the same. A tag in Titel0 does not by itself mean that further versions exist.
    ''' </summary>
    Public P0094V01DeuTitel0 As String = "Anzugsmoment Kappe/Stopfen {V01}"
    Public P0094V01DeuTitel1 As String = "Regelwerk : Welvenor-Berechnungsnorm"
    Public P0094V01EngTitel0 As String = "Tightening Torque Cap/Plug {V01}"
    Public P0094V01EngTitel1 As String = "Reference : Welvenor Calculation Standard"

    ''' <summary>
    ''' In each of P0095 to P0099, all four fields are zero-length Strings. Filling in one of these
    ''' modules means setting its four fields, and none of them gets its text from anywhere else.
    ''' </summary>
    Public P0095V01DeuTitel0 As String = ""
    Public P0095V01DeuTitel1 As String = ""
    Public P0095V01EngTitel0 As String = ""
    Public P0095V01EngTitel1 As String = ""

    Public P0096V01DeuTitel0 As String = ""
    Public P0096V01DeuTitel1 As String = ""
    Public P0096V01EngTitel0 As String = ""
    Public P0096V01EngTitel1 As String = ""

    Public P0097V01DeuTitel0 As String = ""
    Public P0097V01DeuTitel1 As String = ""
    Public P0097V01EngTitel0 As String = ""
    Public P0097V01EngTitel1 As String = ""

    Public P0098V01DeuTitel0 As String = ""
    Public P0098V01DeuTitel1 As String = ""
    Public P0098V01EngTitel0 As String = ""
    Public P0098V01EngTitel1 As String = ""

    Public P0099V01DeuTitel0 As String = ""
    Public P0099V01DeuTitel1 As String = ""
    Public P0099V01EngTitel0 As String = ""
    Public P0099V01EngTitel1 As String = ""

    ''' <summary>
    ''' For the sizing modules from P0100 on, Titel1 holds a list of series or types instead of a
    ''' code reference. Titel1 is whatever second line the module shows, not always a standard.
    ''' </summary>
    Public P0100V01DeuTitel0 As String = "Auslegung Sicherheitsventile {V01}"
    ''' <summary>
    ''' The "..." at the end of the list is three literal dots inside the String.
    ''' </summary>
    Public P0100V01DeuTitel1 As String = "Alle Serien (S, SDIN, SM, VSE/VSR, ...)"
    Public P0100V01EngTitel0 As String = "Sizing of Safety Valves {V01}"
    Public P0100V01EngTitel1 As String = "All Series (S, SDIN, SM, VSE/VSR, ...)"

    ''' <summary>
    ''' All four P0100 versions repeat the same series list. A change to the list has to be made in
    ''' each version's Deu and Eng fields separately.
    ''' </summary>
    Public P0100V02DeuTitel0 As String = "Auslegung Sicherheitsventile {V02}"
    Public P0100V02DeuTitel1 As String = "Alle Serien (S, SDIN, SM, VSE/VSR, ...)"
    Public P0100V02EngTitel0 As String = "Sizing of Safety Valves {V02}"
    Public P0100V02EngTitel1 As String = "All Series (S, SDIN, SM, VSE/VSR, ...)"

    Public P0100V03DeuTitel0 As String = "Auslegung Sicherheitsventile {V03}"
    Public P0100V03DeuTitel1 As String = "Alle Serien (S, SDIN, SM, VSE/VSR, ...)"
    Public P0100V03EngTitel0 As String = "Sizing of Safety Valves {V03}"
    Public P0100V03EngTitel1 As String = "All Series (S, SDIN, SM, VSE/VSR, ...)"

    ''' <summary>
    ''' V04 is the highest version declared for P0100. Its four fields follow the V01 to V03
    ''' pattern, with the tag advanced to {V04}.
    ''' </summary>
    Public P0100V04DeuTitel0 As String = "Auslegung Sicherheitsventile {V04}"
    Public P0100V04DeuTitel1 As String = "Alle Serien (S, SDIN, SM, VSE/VSR, ...)"
    Public P0100V04EngTitel0 As String = "Sizing of Safety Valves {V04}"
    Public P0100V04EngTitel1 As String = "All Series (S, SDIN, SM, VSE/VSR , ...)"

    ''' <summary>
    ''' P0109 is declared between P0100 and P0101, and its only version is V04. Its position in the
    ''' file has no effect, because fields are looked up by name.
    ''' </summary>
    Public P0109V04DeuTitel0 As String = "Elektro Pneumatisches Abblaseventil {V04}"
    ''' <summary>
    ''' Titel1 names a product series with no label in front. Only the word "Serie" becomes "Series"
    ''' in English; the series name is unchanged.
    ''' </summary>
    Public P0109V04DeuTitel1 As String = "Serie EPRV"
    Public P0109V04EngTitel0 As String = "Electro Pneumatic Relief Valve {V04}"
    Public P0109V04EngTitel1 As String = "Series EPRV"

    ''' <summary>
    ''' The type list grows from V01 to V03 (V03 adds 802). Each version keeps its own list, so
    ''' editing V03 does not alter what V01 and V02 hold.
    ''' </summary>
    Public P0101V01DeuTitel0 As String = "Auslegung Rückschlagklappe / Stellklappe {V01}"
    ''' <summary>
    ''' The type lists join items with "und" in German and "and" in English, and V03 also uses " ,
    ''' ". The type numbers are identical in both languages.
    ''' </summary>
    Public P0101V01DeuTitel1 As String = "Typ 801 und 803"
    Public P0101V01EngTitel0 As String = "Sizing Non-Return Valve {V01}"
    Public P0101V01EngTitel1 As String = "Type 801 and 803"
    Public P0101V02DeuTitel0 As String = "Auslegung Rückschlagklappe / Stellklappe {V02}"
    Public P0101V02DeuTitel1 As String = "Typ 801 und 803"
    Public P0101V02EngTitel0 As String = "Sizing Non-Return Valve {V02}"
    Public P0101V02EngTitel1 As String = "Type 801 and 803"
    Public P0101V03DeuTitel0 As String = "Auslegung Rückschlagklappe / Stellklappe {V03}"
    Public P0101V03DeuTitel1 As String = "Typ 801 , 802 und 803"
    Public P0101V03EngTitel0 As String = "Sizing Non-Return Valve {V03}"
    Public P0101V03EngTitel1 As String = "Type 801 , 802 and 803"

    ''' <summary>
    ''' Both P0102 versions list the same two types. As with P0101 V01 and V02, only the tag
    ''' separates the versions.
    ''' </summary>
    Public P0102V01DeuTitel0 As String = "Auslegung Absperrventil {V01}"
    Public P0102V01DeuTitel1 As String = "Typ VA500 und VA510"
    Public P0102V01EngTitel0 As String = "Sizing High-Pressure Stop Valve {V01}"
    Public P0102V01EngTitel1 As String = "Type VA500 and VA510"
    Public P0102V02DeuTitel0 As String = "Auslegung Absperrventil {V02}"
    Public P0102V02DeuTitel1 As String = "Typ VA500 und VA510"
    Public P0102V02EngTitel0 As String = "Sizing High-Pressure Stop Valve {V02}"
    Public P0102V02EngTitel1 As String = "Type VA500 and VA510"

    ''' <summary>
    ''' P0103, P0105 and P0108 carry a version tag in Titel0 but keep Titel1 zero-length in both
    ''' languages.
    ''' </summary>
    Public P0103V01DeuTitel0 As String = "Antriebsauslegung für Ventile {V01}"
    Public P0103V01DeuTitel1 As String = ""
    Public P0103V01EngTitel0 As String = "Actuator sizing for Valves {V01}"
    Public P0103V01EngTitel1 As String = ""
    ''' <summary>
    ''' V02 widens the heading text compared with V01. Both Titel1 fields stay empty for either
    ''' version.
    ''' </summary>
    Public P0103V02DeuTitel0 As String = "Antriebsauslegung für Absperr- und Regelventile {V02}"
    Public P0103V02DeuTitel1 As String = ""
    Public P0103V02EngTitel0 As String = "Actuator sizing for Stop- and Controlvalves {V02}"
    Public P0103V02EngTitel1 As String = ""

    ''' <summary>
    ''' The "xx" in each type name is literal text. Nothing in this module replaces it with digits.
    ''' </summary>
    Public P0104V01DeuTitel0 As String = "Auslegung Absperrschieber {V01}"
    Public P0104V01DeuTitel1 As String = "Typ GA1xx , GA2xx und GA3xx"
    Public P0104V01EngTitel0 As String = "Sizing Wedge Gate Valve {V01}"
    Public P0104V01EngTitel1 As String = "Type GA1xx , GA2xx and GA3xx"
    Public P0104V02DeuTitel0 As String = "Auslegung Absperrschieber {V02}"
    Public P0104V02DeuTitel1 As String = "Typ GA1xx , GA2xx und GA3xx"
    Public P0104V02EngTitel0 As String = "Sizing Wedge Gate Valve {V02}"
    Public P0104V02EngTitel1 As String = "Type GA1xx , GA2xx and GA3xx"

    Public P0105V01DeuTitel0 As String = "Antriebsauslegung für Schieber {V01}"
    Public P0105V01DeuTitel1 As String = ""
    Public P0105V01EngTitel0 As String = "Actuator sizing for Gate Valves {V01}"
    Public P0105V01EngTitel1 As String = ""

    Public P0106V01DeuTitel0 As String = "Datenblätter/Kataloge für Antriebe {V01}"
    ''' <summary>
    ''' Titel1 is the same text in both languages. Like the P0100 series lists, it ends with three
    ''' literal dots.
    ''' </summary>
    Public P0106V01DeuTitel1 As String = "Siemens , AUMA , ..."
    Public P0106V01EngTitel0 As String = "Data Sheets/Cataloges for Acctuators {V01}"
    Public P0106V01EngTitel1 As String = "Siemens , AUMA , ..."

    ''' <summary>
    ''' The heading is the same word in both languages. Only Titel1 changes between Deu ("Typ") and
    ''' Eng ("Type").
    ''' </summary>
    Public P0107V01DeuTitel0 As String = "BABSY4CV {V01}"
    Public P0107V01DeuTitel1 As String = "Typ 115,155,142"
    Public P0107V01EngTitel0 As String = "BABSY4CV {V01}"
    Public P0107V01EngTitel1 As String = "Type 115,155,142"
    ''' <summary>
    ''' V02 and V03 extend the type list of V01; V03 adds 140 and 141. The order of numbers inside
    ''' each list is kept as written.
    ''' </summary>
    Public P0107V02DeuTitel0 As String = "BABSY4CV {V02}"
    Public P0107V02DeuTitel1 As String = "Typ 115,155,142,171"
    Public P0107V02EngTitel0 As String = "BABSY4CV {V02}"
    Public P0107V02EngTitel1 As String = "Type 115,155,142,171"
    Public P0107V03DeuTitel0 As String = "BABSY4CV {V03}"
    Public P0107V03DeuTitel1 As String = "Typ 115,155,140,141,142,171"
    Public P0107V03EngTitel0 As String = "BABSY4CV {V03}"
    Public P0107V03EngTitel1 As String = "Type 115,155,140,141,142,171"

    ''' <summary>
    ''' The German and English Titel0 hold the same text, so switching the language field leaves
    ''' this Titel0 unchanged.
    ''' </summary>
    Public P0108V01DeuTitel0 As String = "Drosselstrecke (Dr.Mertens) {V01}"
    Public P0108V01DeuTitel1 As String = ""
    Public P0108V01EngTitel0 As String = "Drosselstrecke (Dr.Mertens) {V01}"
    Public P0108V01EngTitel1 As String = ""

#Region "P0110 -> Platte EN12516-2 2014urgh"

    ''' <summary>
    ''' The surrounding #Region only folds this block in the editor. It does not scope, group or
    ''' rename the fields at compile time.
    ''' </summary>
    Public P0110V01DeuTitel0 As String = "Platte 'Lastfall 1', Frei aufliegender Rand"
    ''' <summary>
    ''' P0110 to P0116 share this reference line: seven modules and fourteen fields. Unlike the
    ''' older lines that cite the same standard number, it has no DIN prefix and puts the edition
    ''' after a colon.
    ''' </summary>
    Public P0110V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    ''' <summary>
    ''' Here and in P0111 to P0116, the English Titel0 holds the same German text as the German
    ''' Titel0. For these modules only Titel1 changes with the language.
    ''' </summary>
    Public P0110V01EngTitel0 As String = "Platte 'Lastfall 1', Frei aufliegender Rand"
    Public P0110V01EngTitel1 As String = "Reference : EN 12516-2:2014"

#End Region

    ''' <summary>
    ''' The load case number is the text inside the single quotes. Cases 1 to 3, 7, 8 and 15
    ''' describe a freely supported edge, while case 4 describes a rigidly clamped one.
    ''' </summary>
    Public P0111V01DeuTitel0 As String = "Platte 'Lastfall 2',Frei aufliegender Außenrand"
    Public P0111V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0111V01EngTitel0 As String = "Platte 'Lastfall 2',Frei aufliegender Außenrand"
    Public P0111V01EngTitel1 As String = "Reference : EN 12516-2:2014"

    Public P0112V01DeuTitel0 As String = "Platte 'Lastfall 3',Frei aufliegender Außenrand"
    Public P0112V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0112V01EngTitel0 As String = "Platte 'Lastfall 3',Frei aufliegender Außenrand"
    Public P0112V01EngTitel1 As String = "Reference : EN 12516-2:2014"


    Public P0113V01DeuTitel0 As String = "Platte 'Lastfall 4',Starr eingespanter Außenrand"
    Public P0113V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0113V01EngTitel0 As String = "Platte 'Lastfall 4',Starr eingespanter Außenrand"
    Public P0113V01EngTitel1 As String = "Reference : EN 12516-2:2014"

    ''' <summary>
    ''' Module numbers and load case numbers do not run in step: P0114 is load case 7, P0115 is 15
    ''' and P0116 is 8. The mapping from module to load case exists only in this heading text.
    ''' </summary>
    Public P0114V01DeuTitel0 As String = "Platte 'Lastfall 7', Frei aufliegender Außenrand , max. Moment am Innenrand"
    Public P0114V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0114V01EngTitel0 As String = "Platte 'Lastfall 7', Frei aufliegender Außenrand , max. Moment am Innenrand"
    Public P0114V01EngTitel1 As String = "Reference : EN 12516-2:2014"

    ''' <summary>
    ''' The quotes around the load case label are single quotes, so the literal needs no doubled
    ''' quote characters.
    ''' </summary>
    Public P0115V01DeuTitel0 As String = "Platte 'Lastfall 15', Frei aufliegender Außenrand, Innenplatte starr"
    Public P0115V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0115V01EngTitel0 As String = "Platte 'Lastfall 15', Frei aufliegender Außenrand, Innenplatte starr"
    Public P0115V01EngTitel1 As String = "Reference : EN 12516-2:2014"

    ''' <summary>
    ''' P0116 is the last block with text. Its Titel0 describes the support as lying near the outer
    ''' edge rather than at it.
    ''' </summary>
    Public P0116V01DeuTitel0 As String = "Platte 'Lastfall 8', Frei aufliegend in der Nähe des Außenrandes"
    Public P0116V01DeuTitel1 As String = "Regelwerk : EN 12516-2:2014"
    Public P0116V01EngTitel0 As String = "Platte 'Lastfall 8', Frei aufliegend in der Nähe des Außenrandes"
    Public P0116V01EngTitel1 As String = "Reference : EN 12516-2:2014"

    ''' <summary>
    ''' P0117 to P0120 are empty blocks after the last filled one. As with P0095 to P0099, all four
    ''' of their fields are zero-length.
    ''' </summary>
    Public P0117V01DeuTitel0 As String = ""
    Public P0117V01DeuTitel1 As String = ""
    Public P0117V01EngTitel0 As String = ""
    Public P0117V01EngTitel1 As String = ""

    Public P0118V01DeuTitel0 As String = ""
    Public P0118V01DeuTitel1 As String = ""
    Public P0118V01EngTitel0 As String = ""
    Public P0118V01EngTitel1 As String = ""

    Public P0119V01DeuTitel0 As String = ""
    Public P0119V01DeuTitel1 As String = ""
    Public P0119V01EngTitel0 As String = ""
    Public P0119V01EngTitel1 As String = ""

    ''' <summary>
    ''' P0120 is the highest module number declared. A module above it needs four new fields named
    ''' in the same pattern, because nothing in this module creates them.
    ''' </summary>
    Public P0120V01DeuTitel0 As String = ""
    Public P0120V01DeuTitel1 As String = ""
    Public P0120V01EngTitel0 As String = ""
    Public P0120V01EngTitel1 As String = ""

End Module
