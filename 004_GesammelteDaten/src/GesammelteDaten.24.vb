' Writes fixed valve data text files. Each sub fills a local string array with the lines of one
' data set, opens the path it is given for output, writes a four-line header and then the array
' lines in index order, and closes the file. The data sets share one layout: brace-tagged
' sections, each ended by {EOB}, with semicolon-prefixed note and separator lines in between. The
' subs share no state with each other or with the rest of the class. Each reports its outcome only
' through its ByRef error argument, which is 0 on success and otherwise holds the Err.Number
' caught by its handler.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports System

Partial Public Class GesammelteDaten

    ''' <summary>
    ''' Writes the data set for type 312-632 with three bracketed construction blocks: DN 25, DN 50
    ''' and DN 50 pneumatic. The file at VentilDatenbank is replaced rather than appended to,
    ''' because it is opened in Output mode. ModulVersionIntern only goes into the header, trimmed
    ''' of surrounding blanks. Now is joined into the same header line and converted with the
    ''' current culture's date and time format. On return VendatErrorA1001 is 0 or an error number,
    ''' and the caller has to check it because handled errors do not surface as exceptions.
    ''' </summary>
    Sub OriVendat_A1001(ByVal VentilDatenbank As String, _
                    ByVal ModulVersionIntern As String, _
                    ByRef VendatErrorA1001 As Integer)


        ' A runtime error from here on jumps to L1 instead of being thrown to the caller. This
        ' covers a failing FileOpen (bad path, file locked, no write access) and a failing
        ' PrintLine.
        On Error GoTo L1

        ' Reset first, so a value left over from an earlier call cannot be mistaken for a failure
        ' of this one. The handler at L1 is the only other place that writes it.
        VendatErrorA1001 = 0

        ' Bounds 0 to 61 give 62 lines, and the write loop runs to UBound, so adding a line means
        ' raising this bound as well as assigning the new index. In ZUORDNUNG each entry maps the
        ' label left of '=' to a shorter one on the right; the left side repeats a bracketed
        ' header in KONSTRUKTION, e.g. "312-632 , DN 50 , d0~35 (Pneumatik)". In KONSTRUKTION,
        ' indices 40 to 44 name the columns of the K1, B1 and B2 rows, and index 45 is a column
        ' ruler that the space-padded data rows line up under.
        Dim STemp(61) As String
        '|Zeile(68)|
        STemp(0) = "{ZUORDNUNG}"
        '|Zeile(68)|
        STemp(1) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(2) = ";Zuordnung der Bezeichnungen"
        '|Zeile(68)|
        STemp(3) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(4) = "312-632 , DN 25 , d0~20=312-432 , DN~25"
        '|Zeile(68)|
        STemp(5) = "312-632 , DN 50 , d0~35=312-432 , DN~50"
        '|Zeile(68)|
        STemp(6) = "312-632 , DN 50 , d0~35 (Pneumatik)=312-432 , DN~50"
        '|Zeile(68)|
        STemp(7) = "{EOB}"
        '|Zeile(68)|
        STemp(8) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(9) = "{BAUTEILE}"
        '|Zeile(68)|
        STemp(10) = "AD=312-632"
        '|Zeile(68)|
        STemp(11) = "AE=312-632"
        '|Zeile(68)|
        STemp(12) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(13) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        '|Zeile(68)|
        STemp(14) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(15) = "{EOB}"
        '|Zeile(68)|
        STemp(16) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(17) = "{PSM}"
        '|Zeile(68)|
        STemp(18) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(19) = ";pSm Verhältnis (Konstruktionsfaktor)"
        '|Zeile(68)|
        STemp(20) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(21) = "{EOB}"
        '|Zeile(68)|
        STemp(22) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(23) = "{DIN-PN}"
        '|Zeile(68)|
        STemp(24) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(25) = ";DIN-Druckstufe Armatur"
        '|Zeile(68)|
        STemp(26) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(27) = "{EOB}"
        '|Zeile(68)|
        STemp(28) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(29) = "{ANSCHLUSS}"
        '|Zeile(68)|
        STemp(30) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(31) = ";Mögliche Anschlüsse"
        '|Zeile(68)|
        STemp(32) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(33) = ";"
        '|Zeile(68)|
        STemp(34) = "{EOB}"
        '|Zeile(68)|
        STemp(35) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(36) = "{KONSTRUKTION}"
        '|Zeile(68)|
        STemp(37) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(38) = ";Konstruktionsdaten"
        '|Zeile(68)|
        STemp(39) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(40) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        '|Zeile(68)|
        STemp(41) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        '|Zeile(68)|
        STemp(42) = ";B2: WSTNRS       lKo       lKu"
        '|Zeile(68)|
        STemp(43) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        '|Zeile(68)|
        STemp(44) = ";A1:Antriebsanschluß (   ) DIN 3358"
        '|Zeile(68)|
        STemp(45) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        '|Zeile(68)|
        STemp(46) = ";-----------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(47) = "[312-632 , DN 25 , d0~20]"
        '|Zeile(68)|
        STemp(48) = "K1=  20.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(49) = "B1=  TR18x2      18.00     32.00     30.00     22.00     3E+33     15.00"
        '|Zeile(68)|
        STemp(50) = "B2=  1.4922     115.00    115.00"
        '|Zeile(68)|
        STemp(51) = ";"
        '|Zeile(68)|
        STemp(52) = "[312-632 , DN 50 , d0~35]"
        '|Zeile(68)|
        STemp(53) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(54) = "B1=  TR28x5      32.00     50.00     41.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(55) = "B2=  1.4922     160.00    160.00"
        '|Zeile(68)|
        STemp(56) = ";"
        '|Zeile(68)|
        STemp(57) = "[312-632 , DN 50 , d0~35 (Pneumatik)]"
        '|Zeile(68)|
        STemp(58) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(59) = "B1=  -/-         22.00     34.00     20.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(60) = "B2=  1.4922     160.00    160.00"
        '|Zeile(68)|
        STemp(61) = "{EOB}"

        ' Oeffnen der Datei und Schreiben als sequentielle Datei
        '|Zeile(514)|
        Dim Filenummer As Integer
        '|Zeile(514)|
        Filenummer = FreeFile()
        '|Zeile(514)|
        FileOpen(Filenummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite, -1)

        '|Zeile(536)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")
        '|Zeile(537)|
        PrintLine(Filenummer, ";Letzte Anpassung : 14.08.2012 , Daten von Max Mustermann erhalten")
        '|Zeile(538)|
        PrintLine(Filenummer, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        '|Zeile(539)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")

        '|Zeile(545)|
        Dim Zaehler As Integer
        '|Zeile(549)|
        For Zaehler = 0 To UBound(STemp, 1)
            '|Zeile(553)|
            PrintLine(Filenummer, STemp(Zaehler))
        Next Zaehler
' Reached both after the loop finishes and, via Resume L0, after the handler has stored an error.
' A file opened above is therefore closed on both paths.
L0:
        ' Beenden vom Durchlaufen und Schliessen der Datei
        '|Zeile(575)|
        FileClose(Filenummer)

        ' Switches the handler off once the file is closed, so nothing after this point jumps back
        ' to L1. From here the sub only clears the array and leaves.
        On Error GoTo 0

        'UPGRADE_NOTE: Die Objektvariable STemp wurde auf NOTHING festgelegt. Weitere Informationen erhalten Sie im Unterpunkt "Objekte löschen" unter 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        STemp = Nothing

        ' Keeps the success path from running into L1, where the handler would overwrite the 0
        ' with Err.Number.
        Exit Sub
' Entered only through On Error GoTo L1. A failure at FileOpen stops before any line is written.
' Because Output mode empties the file first, a failure inside the loop leaves only the header and
' the array lines written before it.
L1:
        '|Zeile(581)|
        VendatErrorA1001 = Err.Number
        ' Resume clears the error state and continues at L0, so the close and cleanup still run.
        ' The sub then returns normally, with the code in VendatErrorA1001 instead of a raised
        ' error.
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes a skeleton data set. All six sections are present and each is closed by {EOB}, but
    ''' ZUORDNUNG has no mapping lines and KONSTRUKTION has only its column headings and ruler, with
    ''' no bracketed variant blocks. The header adjustment note differs from the one written by the
    ''' full 312-632 set. The error contract is the same as in the other writers: VendatErrorA1002
    ''' is 0 on success and otherwise the trapped Err.Number.
    ''' </summary>
    Sub OriVendat_A1002(ByVal VentilDatenbank As String, _
                    ByVal ModulVersionIntern As String, _
                    ByRef VendatErrorA1002 As Integer)


        ' Errors from the array setup, FileOpen, the header lines or the loop all divert to L1.
        On Error GoTo L1

        ' Cleared before anything can fail, so a caller that reuses one variable across several
        ' writer calls sees only this call's result.
        VendatErrorA1002 = 0

        ' 45 lines, indices 0 to 44. Compared with the full 312-632 set, ZUORDNUNG closes directly
        ' at index 4, while the BAUTEILE lines still name 312-632. The final {EOB} at index 44
        ' directly follows the ruler and dashed line, so the file ends with an empty KONSTRUKTION
        ' section: 4 header lines plus 45 array lines give 49 lines.
        Dim STemp(44) As String
        '|Zeile(68)|
        STemp(0) = "{ZUORDNUNG}"
        '|Zeile(68)|
        STemp(1) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(2) = ";Zuordnung der Bezeichnungen"
        '|Zeile(68)|
        STemp(3) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(4) = "{EOB}"
        '|Zeile(68)|
        STemp(5) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(6) = "{BAUTEILE}"
        '|Zeile(68)|
        STemp(7) = "AD=312-632"
        '|Zeile(68)|
        STemp(8) = "AE=312-632"
        '|Zeile(68)|
        STemp(9) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(10) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        '|Zeile(68)|
        STemp(11) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(12) = "{EOB}"
        '|Zeile(68)|
        STemp(13) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(14) = "{PSM}"
        '|Zeile(68)|
        STemp(15) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(16) = ";pSm Verhältnis (Konstruktionsfaktor)"
        '|Zeile(68)|
        STemp(17) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(18) = "{EOB}"
        '|Zeile(68)|
        STemp(19) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(20) = "{DIN-PN}"
        '|Zeile(68)|
        STemp(21) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(22) = ";DIN-Druckstufe Armatur"
        '|Zeile(68)|
        STemp(23) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(24) = "{EOB}"
        '|Zeile(68)|
        STemp(25) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(26) = "{ANSCHLUSS}"
        '|Zeile(68)|
        STemp(27) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(28) = ";Mögliche Anschlüsse"
        '|Zeile(68)|
        STemp(29) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(30) = ";"
        '|Zeile(68)|
        STemp(31) = "{EOB}"
        '|Zeile(68)|
        STemp(32) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(33) = "{KONSTRUKTION}"
        '|Zeile(68)|
        STemp(34) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(35) = ";Konstruktionsdaten"
        '|Zeile(68)|
        STemp(36) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(37) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        '|Zeile(68)|
        STemp(38) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        '|Zeile(68)|
        STemp(39) = ";B2: WSTNRS       lKo       lKu"
        '|Zeile(68)|
        STemp(40) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        '|Zeile(68)|
        STemp(41) = ";A1:Antriebsanschluß (   ) DIN 3358"
        '|Zeile(68)|
        STemp(42) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        '|Zeile(68)|
        STemp(43) = ";-----------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(44) = "{EOB}"

        ' Oeffnen der Datei und Schreiben als sequentielle Datei
        '|Zeile(514)|
        Dim Filenummer As Integer
        '|Zeile(514)|
        Filenummer = FreeFile()
        '|Zeile(514)|
        FileOpen(Filenummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite, -1)

        '|Zeile(536)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")
        '|Zeile(537)|
        PrintLine(Filenummer, ";Letzte Anpassung : 09.08.2012")
        '|Zeile(538)|
        PrintLine(Filenummer, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        '|Zeile(539)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")

        '|Zeile(545)|
        Dim Zaehler As Integer
        '|Zeile(549)|
        For Zaehler = 0 To UBound(STemp, 1)
            '|Zeile(553)|
            PrintLine(Filenummer, STemp(Zaehler))
        Next Zaehler
' Shared exit point for the success and error paths. FileClose here releases the LockWrite share
' taken by FileOpen, after which other processes can write the file again.
L0:
        ' Beenden vom Durchlaufen und Schliessen der Datei
        '|Zeile(575)|
        FileClose(Filenummer)

        ' Turns error trapping off before the cleanup, so the code after the close runs without
        ' the handler.
        On Error GoTo 0

        'UPGRADE_NOTE: Die Objektvariable STemp wurde auf NOTHING festgelegt. Weitere Informationen erhalten Sie im Unterpunkt "Objekte löschen" unter 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        STemp = Nothing

        ' Leaves before L1, so a successful write keeps VendatErrorA1002 at 0.
        Exit Sub
' Records which runtime error stopped the write. If it came from FileOpen, nothing was written. If
' it came inside the loop, the file holds the header and the array lines up to the failing one.
L1:
        '|Zeile(581)|
        VendatErrorA1002 = Err.Number
        ' Continues at L0, so the close also runs on the error path. The sub then ends normally,
        ' and the caller learns of the failure only from VendatErrorA1002.
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the full data set for type 172A. It is laid out like the 312-632 set but uses the
    ''' 172A labels, descriptive texts in the AD= and AE= lines, and its own dimension values; for
    ''' example, the B2 values are 125.00 for DN 25 and 200.00 for both DN 50 blocks.
    ''' VendatErrorA1101 returns 0 or the trapped error number.
    ''' </summary>
    Sub OriVendat_A1101(ByVal VentilDatenbank As String, _
                    ByVal ModulVersionIntern As String, _
                    ByRef VendatErrorA1101 As Integer)


        ' Traps errors, so a locked or unreachable target file is reported through
        ' VendatErrorA1101 instead of as an exception.
        On Error GoTo L1

        ' Starts at 0; only the handler sets a different value.
        VendatErrorA1101 = 0

        ' 63 lines, indices 0 to 62, one more than the 312-632 set because index 4 is a second
        ' dashed separator before the mapping lines. Everything after it shifts by one, so the
        ' KONSTRUKTION blocks start at index 48 and {EOB} is at 62. The three bracketed blocks
        ' each carry K1, B1 and B2 rows and are separated by lone ";" lines. The pneumatic block
        ' has "-/-" in the column the B1 heading calls Gewinde, where the other blocks have TR18x2
        ' or TR28x5.
        Dim STemp(62) As String
        '|Zeile(68)|
        STemp(0) = "{ZUORDNUNG}"
        '|Zeile(68)|
        STemp(1) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(2) = ";Zuordnung der Bezeichnungen"
        '|Zeile(68)|
        STemp(3) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(4) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(5) = "172A , DN 25 , d0~20=172A , DN~25"
        '|Zeile(68)|
        STemp(6) = "172A , DN 50 , d0~35=172A , DN~50"
        '|Zeile(68)|
        STemp(7) = "172A , DN 50 , d0~35 (Pneumatik)=172A , DN~50"
        '|Zeile(68)|
        STemp(8) = "{EOB}"
        '|Zeile(68)|
        STemp(9) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(10) = "{BAUTEILE}"
        '|Zeile(68)|
        STemp(11) = "AD=172A Turbinen-Entwässerungsventil"
        '|Zeile(68)|
        STemp(12) = "AE=172A Turbine Drain Valve"
        '|Zeile(68)|
        STemp(13) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(14) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        '|Zeile(68)|
        STemp(15) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(16) = "{EOB}"
        '|Zeile(68)|
        STemp(17) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(18) = "{PSM}"
        '|Zeile(68)|
        STemp(19) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(20) = ";pSm Verhältnis (Konstruktionsfaktor)"
        '|Zeile(68)|
        STemp(21) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(22) = "{EOB}"
        '|Zeile(68)|
        STemp(23) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(24) = "{DIN-PN}"
        '|Zeile(68)|
        STemp(25) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(26) = ";DIN-Druckstufe Armatur"
        '|Zeile(68)|
        STemp(27) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(28) = "{EOB}"
        '|Zeile(68)|
        STemp(29) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(30) = "{ANSCHLUSS}"
        '|Zeile(68)|
        STemp(31) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(32) = ";Mögliche Anschlüsse"
        '|Zeile(68)|
        STemp(33) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(34) = ";"
        '|Zeile(68)|
        STemp(35) = "{EOB}"
        '|Zeile(68)|
        STemp(36) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(37) = "{KONSTRUKTION}"
        '|Zeile(68)|
        STemp(38) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(39) = ";Konstruktionsdaten"
        '|Zeile(68)|
        STemp(40) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(41) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        '|Zeile(68)|
        STemp(42) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        '|Zeile(68)|
        STemp(43) = ";B2: WSTNRS       lKo       lKu"
        '|Zeile(68)|
        STemp(44) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        '|Zeile(68)|
        STemp(45) = ";A1:Antriebsanschluß (   ) DIN 3358"
        '|Zeile(68)|
        STemp(46) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        '|Zeile(68)|
        STemp(47) = ";-----------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(48) = "[172A , DN 25 , d0~20]"
        '|Zeile(68)|
        STemp(49) = "K1=  20.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(50) = "B1=  TR18x2      20.00     32.00     24.00     22.00     3E+33     15.00"
        '|Zeile(68)|
        STemp(51) = "B2=  1.4922     125.00    125.00"
        '|Zeile(68)|
        STemp(52) = ";"
        '|Zeile(68)|
        STemp(53) = "[172A , DN 50 , d0~35]"
        '|Zeile(68)|
        STemp(54) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(55) = "B1=  TR28x5      32.00     50.00     34.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(56) = "B2=  1.4922     200.00    200.00"
        '|Zeile(68)|
        STemp(57) = ";"
        '|Zeile(68)|
        STemp(58) = "[172A , DN 50 , d0~35 (Pneumatik)]"
        '|Zeile(68)|
        STemp(59) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(60) = "B1=  -/-         22.00     34.00     20.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(61) = "B2=  1.4922     200.00    200.00"
        '|Zeile(68)|
        STemp(62) = "{EOB}"

        ' Oeffnen der Datei und Schreiben als sequentielle Datei
        '|Zeile(514)|
        Dim Filenummer As Integer
        '|Zeile(514)|
        Filenummer = FreeFile()
        '|Zeile(514)|
        FileOpen(Filenummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite, -1)

        '|Zeile(536)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")
        '|Zeile(537)|
        PrintLine(Filenummer, ";Letzte Anpassung : 09.08.2012")
        '|Zeile(538)|
        PrintLine(Filenummer, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        '|Zeile(539)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")

        '|Zeile(545)|
        Dim Zaehler As Integer
        '|Zeile(549)|
        For Zaehler = 0 To UBound(STemp, 1)
            '|Zeile(553)|
            PrintLine(Filenummer, STemp(Zaehler))
        Next Zaehler
' The normal end of the loop and Resume L0 both arrive here, so FileClose runs on the success path
' and on the error path.
L0:
        ' Beenden vom Durchlaufen und Schliessen der Datei
        '|Zeile(575)|
        FileClose(Filenummer)

        ' After this, an error would no longer be trapped and would propagate to the caller. Only
        ' the array release follows.
        On Error GoTo 0

        'UPGRADE_NOTE: Die Objektvariable STemp wurde auf NOTHING festgelegt. Weitere Informationen erhalten Sie im Unterpunkt "Objekte löschen" unter 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        STemp = Nothing

        ' Keeps the success path out of the handler.
        Exit Sub
' Handles any error raised between On Error GoTo L1 and L0. It captures Err.Number before Resume
' clears it, which is why the assignment comes first.
L1:
        '|Zeile(581)|
        VendatErrorA1101 = Err.Number
        ' Jumps back to the shared close, so the error path also ends with FileClose, On Error
        ' GoTo 0 and Exit Sub.
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the skeleton counterpart for 172A. It has the same 45 lines and section order as the
    ''' 312-632 skeleton and differs only in the BAUTEILE lines, which name 172A without the
    ''' descriptive text of the full 172A set. No construction blocks are written, so the file has
    ''' the headings and ruler but no bracketed variant. VendatErrorA1102 carries the result.
    ''' </summary>
    Sub OriVendat_A1102(ByVal VentilDatenbank As String, _
                    ByVal ModulVersionIntern As String, _
                    ByRef VendatErrorA1102 As Integer)


        ' The handler is armed before the first statement that can fail.
        On Error GoTo L1

        ' Zeroed on entry, so a nonzero value after the call comes from this call's handler.
        VendatErrorA1102 = 0

        ' Bounds 0 to 44. The empty ZUORDNUNG section (indices 0 to 4) and the KONSTRUKTION
        ' section ending at 44, right after the ruler, match the 312-632 skeleton line for line.
        ' The written file therefore has 4 + 45 = 49 lines.
        Dim STemp(44) As String
        '|Zeile(68)|
        STemp(0) = "{ZUORDNUNG}"
        '|Zeile(68)|
        STemp(1) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(2) = ";Zuordnung der Bezeichnungen"
        '|Zeile(68)|
        STemp(3) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(4) = "{EOB}"
        '|Zeile(68)|
        STemp(5) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(6) = "{BAUTEILE}"
        '|Zeile(68)|
        STemp(7) = "AD=172A"
        '|Zeile(68)|
        STemp(8) = "AE=172A"
        '|Zeile(68)|
        STemp(9) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(10) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        '|Zeile(68)|
        STemp(11) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(12) = "{EOB}"
        '|Zeile(68)|
        STemp(13) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(14) = "{PSM}"
        '|Zeile(68)|
        STemp(15) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(16) = ";pSm Verhältnis (Konstruktionsfaktor)"
        '|Zeile(68)|
        STemp(17) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(18) = "{EOB}"
        '|Zeile(68)|
        STemp(19) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(20) = "{DIN-PN}"
        '|Zeile(68)|
        STemp(21) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(22) = ";DIN-Druckstufe Armatur"
        '|Zeile(68)|
        STemp(23) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(24) = "{EOB}"
        '|Zeile(68)|
        STemp(25) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(26) = "{ANSCHLUSS}"
        '|Zeile(68)|
        STemp(27) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(28) = ";Mögliche Anschlüsse"
        '|Zeile(68)|
        STemp(29) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(30) = ";"
        '|Zeile(68)|
        STemp(31) = "{EOB}"
        '|Zeile(68)|
        STemp(32) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(33) = "{KONSTRUKTION}"
        '|Zeile(68)|
        STemp(34) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(35) = ";Konstruktionsdaten"
        '|Zeile(68)|
        STemp(36) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(37) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        '|Zeile(68)|
        STemp(38) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        '|Zeile(68)|
        STemp(39) = ";B2: WSTNRS       lKo       lKu"
        '|Zeile(68)|
        STemp(40) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        '|Zeile(68)|
        STemp(41) = ";A1:Antriebsanschluß (   ) DIN 3358"
        '|Zeile(68)|
        STemp(42) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        '|Zeile(68)|
        STemp(43) = ";-----------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(44) = "{EOB}"

        ' Oeffnen der Datei und Schreiben als sequentielle Datei
        '|Zeile(514)|
        Dim Filenummer As Integer
        '|Zeile(514)|
        Filenummer = FreeFile()
        '|Zeile(514)|
        FileOpen(Filenummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite, -1)

        '|Zeile(536)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")
        '|Zeile(537)|
        PrintLine(Filenummer, ";Letzte Anpassung : 09.08.2012")
        '|Zeile(538)|
        PrintLine(Filenummer, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        '|Zeile(539)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")

        '|Zeile(545)|
        Dim Zaehler As Integer
        '|Zeile(549)|
        For Zaehler = 0 To UBound(STemp, 1)
            '|Zeile(553)|
            PrintLine(Filenummer, STemp(Zaehler))
        Next Zaehler
' Common landing point. The close writes out the lines printed so far and frees the file number,
' so FreeFile can hand it out again.
L0:
        ' Beenden vom Durchlaufen und Schliessen der Datei
        '|Zeile(575)|
        FileClose(Filenummer)

        ' Disables the handler; the remaining statements only release the array.
        On Error GoTo 0

        'UPGRADE_NOTE: Die Objektvariable STemp wurde auf NOTHING festgelegt. Weitere Informationen erhalten Sie im Unterpunkt "Objekte löschen" unter 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        STemp = Nothing

        ' Without this, execution would fall into L1 and reach Resume L0 with no error pending,
        ' and with trapping already off that raises a runtime error to the caller.
        Exit Sub
' Stores the raw Err.Number, so the caller has to interpret the code itself.
L1:
        '|Zeile(581)|
        VendatErrorA1102 = Err.Number
        ' Returns to L0 for the close; the error stays reported only in VendatErrorA1102.
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes the full data set for type 172J. Its array is the 172A set with 172A replaced by 172J
    ''' in the mapping lines, the BAUTEILE texts and the bracketed headers, and it keeps the same
    ''' dimension values. Its header adjustment note matches the one of the 312-632 writer rather
    ''' than the 172A writer. VendatErrorA1201 is 0 on success or the trapped error number.
    ''' </summary>
    Sub OriVendat_A1201(ByVal VentilDatenbank As String, _
                    ByVal ModulVersionIntern As String, _
                    ByRef VendatErrorA1201 As Integer)


        ' Errors in any later step branch to L1, so write failures come back as a code rather than
        ' an exception.
        On Error GoTo L1

        ' Start value for the success case.
        VendatErrorA1201 = 0

        ' 63 lines, indices 0 to 62, with the extra dashed separator at index 4 as in the 172A
        ' set; 4 header lines plus 63 array lines give a 67-line file. In the DN 25 block, the B1
        ' row carries 20.00, 32.00, 24.00 and 22.00 under the dpi, dpa, lp and dm columns named by
        ' the heading at index 42, and 15.00 under Hub.
        Dim STemp(62) As String
        '|Zeile(68)|
        STemp(0) = "{ZUORDNUNG}"
        '|Zeile(68)|
        STemp(1) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(2) = ";Zuordnung der Bezeichnungen"
        '|Zeile(68)|
        STemp(3) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(4) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(5) = "172J , DN 25 , d0~20=172J , DN~25"
        '|Zeile(68)|
        STemp(6) = "172J , DN 50 , d0~35=172J , DN~50"
        '|Zeile(68)|
        STemp(7) = "172J , DN 50 , d0~35 (Pneumatik)=172J , DN~50"
        '|Zeile(68)|
        STemp(8) = "{EOB}"
        '|Zeile(68)|
        STemp(9) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(10) = "{BAUTEILE}"
        '|Zeile(68)|
        STemp(11) = "AD=172J Turbinen-Entwässerungsventil"
        '|Zeile(68)|
        STemp(12) = "AE=172J Turbine Drain Valve"
        '|Zeile(68)|
        STemp(13) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(14) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        '|Zeile(68)|
        STemp(15) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(16) = "{EOB}"
        '|Zeile(68)|
        STemp(17) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(18) = "{PSM}"
        '|Zeile(68)|
        STemp(19) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(20) = ";pSm Verhältnis (Konstruktionsfaktor)"
        '|Zeile(68)|
        STemp(21) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(22) = "{EOB}"
        '|Zeile(68)|
        STemp(23) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(24) = "{DIN-PN}"
        '|Zeile(68)|
        STemp(25) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(26) = ";DIN-Druckstufe Armatur"
        '|Zeile(68)|
        STemp(27) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(28) = "{EOB}"
        '|Zeile(68)|
        STemp(29) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(30) = "{ANSCHLUSS}"
        '|Zeile(68)|
        STemp(31) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(32) = ";Mögliche Anschlüsse"
        '|Zeile(68)|
        STemp(33) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(34) = ";"
        '|Zeile(68)|
        STemp(35) = "{EOB}"
        '|Zeile(68)|
        STemp(36) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(37) = "{KONSTRUKTION}"
        '|Zeile(68)|
        STemp(38) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(39) = ";Konstruktionsdaten"
        '|Zeile(68)|
        STemp(40) = ";--------------------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(41) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        '|Zeile(68)|
        STemp(42) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        '|Zeile(68)|
        STemp(43) = ";B2: WSTNRS       lKo       lKu"
        '|Zeile(68)|
        STemp(44) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        '|Zeile(68)|
        STemp(45) = ";A1:Antriebsanschluß (   ) DIN 3358"
        '|Zeile(68)|
        STemp(46) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        '|Zeile(68)|
        STemp(47) = ";-----------------------------------------------------------------------"
        '|Zeile(68)|
        STemp(48) = "[172J , DN 25 , d0~20]"
        '|Zeile(68)|
        STemp(49) = "K1=  20.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(50) = "B1=  TR18x2      20.00     32.00     24.00     22.00     3E+33     15.00"
        '|Zeile(68)|
        STemp(51) = "B2=  1.4922     125.00    125.00"
        '|Zeile(68)|
        STemp(52) = ";"
        '|Zeile(68)|
        STemp(53) = "[172J , DN 50 , d0~35]"
        '|Zeile(68)|
        STemp(54) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(55) = "B1=  TR28x5      32.00     50.00     34.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(56) = "B2=  1.4922     200.00    200.00"
        '|Zeile(68)|
        STemp(57) = ";"
        '|Zeile(68)|
        STemp(58) = "[172J , DN 50 , d0~35 (Pneumatik)]"
        '|Zeile(68)|
        STemp(59) = "K1=  35.00       3E+33     3E+33"
        '|Zeile(68)|
        STemp(60) = "B1=  -/-         22.00     34.00     20.00     37.00     3E+33     30.00"
        '|Zeile(68)|
        STemp(61) = "B2=  1.4922     200.00    200.00"
        '|Zeile(68)|
        STemp(62) = "{EOB}"

        ' Oeffnen der Datei und Schreiben als sequentielle Datei
        '|Zeile(514)|
        Dim Filenummer As Integer
        '|Zeile(514)|
        Filenummer = FreeFile()
        '|Zeile(514)|
        FileOpen(Filenummer, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite, -1)

        '|Zeile(536)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")
        '|Zeile(537)|
        PrintLine(Filenummer, ";Letzte Anpassung : 14.08.2012 , Daten von Max Mustermann erhalten")
        '|Zeile(538)|
        PrintLine(Filenummer, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        '|Zeile(539)|
        PrintLine(Filenummer, ";--------------------------------------------------------------------------------")

        '|Zeile(545)|
        Dim Zaehler As Integer
        '|Zeile(549)|
        For Zaehler = 0 To UBound(STemp, 1)
            '|Zeile(553)|
            PrintLine(Filenummer, STemp(Zaehler))
        Next Zaehler
' Reached at the end of the loop or from the handler. Closing here ends the write lock on
' VentilDatenbank.
L0:
        ' Beenden vom Durchlaufen und Schliessen der Datei
        '|Zeile(575)|
        FileClose(Filenummer)

        ' From here on, errors are no longer redirected to L1.
        On Error GoTo 0

        'UPGRADE_NOTE: Die Objektvariable STemp wurde auf NOTHING festgelegt. Weitere Informationen erhalten Sie im Unterpunkt "Objekte löschen" unter 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        STemp = Nothing

        ' Separates the success path from the handler below it.
        Exit Sub
' Captures the error code before Resume resets the Err object.
L1:
        '|Zeile(581)|
        VendatErrorA1201 = Err.Number
        ' Resumes at L0, so the file is closed and the sub returns with VendatErrorA1201 set.
        Resume L0
    End Sub

End Class
