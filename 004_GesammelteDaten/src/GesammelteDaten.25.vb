' Writes five fixed valve-data text files, one per method, each overwriting the file at the given
' path with a four-line comment header and then a hard-coded block of brace-tagged sections, each
' closed by {EOB}. The methods share no state and can be called in any order. Each one takes the
' target path and a module version string that is trimmed into the header. It reports through a
' ByRef error code that it resets to zero and sets to Err.Number when a runtime error occurs. Both
' the success path and the error path pass through the same close label, so the file number is
' released either way.
Partial Public Class GesammelteDaten

    '++++++++++++++++++++   Abschnitt zum Speichern der Original-Vendat-Files   +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

#Region "Original-Vendat-Dateien"

    ''' <summary>
    ''' Rebuilds this file from scratch: OpenMode.Output truncates whatever already exists at
    ''' VentilDatenbank, so the result is exactly the header plus the buffered lines. No error is
    ''' thrown to the caller, who must check VendatErrorA1202 afterwards; 0 means every line was
    ''' written.
    ''' </summary>
    Public Sub OriVendat_A1202(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String,
                               ByRef VendatErrorA1202 As Int32)

        ' Any runtime error in the body jumps to Fehler1. That block records the number and
        ' resumes at Ende, so the open channel still gets closed.
        On Error GoTo Fehler1

        ' Cleared first so a stale nonzero code left in the caller's variable by an earlier run
        ' cannot survive a successful write.
        VendatErrorA1202 = 0

        ' Indices 0 to 44 give 45 entries. The loop below writes UBound+1 lines, so a new line
        ' needs both a higher bound and its own assignment, with {EOB} kept as the last entry.
        Dim ReadBuffer(44) As String
        ' Each section opens with a brace tag and ends with {EOB}. Lines starting with a semicolon
        ' hold separator or explanatory text rather than values.
        ReadBuffer(0) = "{ZUORDNUNG}"
        ReadBuffer(1) = ";--------------------------------------------------------------------------------"
        ReadBuffer(2) = ";Zuordnung der Bezeichnungen"
        ReadBuffer(3) = ";--------------------------------------------------------------------------------"
        ' ZUORDNUNG stays empty here: its heading goes straight to {EOB}, whereas the A1301 and
        ' A1401 variants list mapping lines at this point.
        ReadBuffer(4) = "{EOB}"
        ReadBuffer(5) = ";--------------------------------------------------------------------------------"
        ReadBuffer(6) = "{BAUTEILE}"
        ' AD and AE are key=value lines; in this variant both carry only the bare type string,
        ' with no descriptive text.
        ReadBuffer(7) = "AD=172J"
        ReadBuffer(8) = "AE=172J"
        ReadBuffer(9) = ";--------------------------------------------------------------------------------"
        ReadBuffer(10) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        ReadBuffer(11) = ";--------------------------------------------------------------------------------"
        ReadBuffer(12) = "{EOB}"
        ReadBuffer(13) = ";--------------------------------------------------------------------------------"
        ReadBuffer(14) = "{PSM}"
        ReadBuffer(15) = ";--------------------------------------------------------------------------------"
        ReadBuffer(16) = ";pSm Verhältnis (Konstruktionsfaktor)"
        ReadBuffer(17) = ";--------------------------------------------------------------------------------"
        ReadBuffer(18) = "{EOB}"
        ReadBuffer(19) = ";--------------------------------------------------------------------------------"
        ReadBuffer(20) = "{DIN-PN}"
        ' Column legend for KONSTRUKTION rows. This variant writes no data rows, so the section
        ' closes right after the ruler.
        ReadBuffer(21) = ";--------------------------------------------------------------------------------"
        ReadBuffer(22) = ";DIN-Druckstufe Armatur"
        ReadBuffer(23) = ";--------------------------------------------------------------------------------"
        ReadBuffer(24) = "{EOB}"
        ReadBuffer(25) = ";--------------------------------------------------------------------------------"
        ' Ruler comment marking ten-character column steps, used to line up the fields of data
        ' rows under the legend above.
        ReadBuffer(26) = "{ANSCHLUSS}"
        ReadBuffer(27) = ";--------------------------------------------------------------------------------"
        ReadBuffer(28) = ";Mögliche Anschlüsse"
        ReadBuffer(29) = ";--------------------------------------------------------------------------------"
        ReadBuffer(30) = ";"
        ReadBuffer(31) = "{EOB}"
        ReadBuffer(32) = ";--------------------------------------------------------------------------------"
        ReadBuffer(33) = "{KONSTRUKTION}"
        ReadBuffer(34) = ";--------------------------------------------------------------------------------"
        ReadBuffer(35) = ";Konstruktionsdaten"
        ReadBuffer(36) = ";--------------------------------------------------------------------------------"
        ReadBuffer(37) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        ReadBuffer(38) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        ReadBuffer(39) = ";B2: WSTNRS       lKo       lKu"
        ReadBuffer(40) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        ReadBuffer(41) = ";A1:Antriebsanschluß (   ) DIN 3358"
        ReadBuffer(42) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        ReadBuffer(43) = ";-----------------------------------------------------------------------"
        ReadBuffer(44) = "{EOB}"

        Dim HZaehler As Integer
        ' FreeFile hands out the next unused file number, so this channel does not collide with
        ' other files opened through the legacy file functions.
        Dim iFileno = FreeFile()
        ' Output mode creates the file or empties an existing one. LockWrite stops other processes
        ' from writing to it while it is open.
        FileOpen(iFileno, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")
        ' The revision note is literal text. The next line adds the module version and the current
        ' time, so every regeneration gets a fresh stamp.
        PrintLine(iFileno, ";Letzte Anpassung : 09.08.2012")
        ' Trim strips surrounding spaces from the version. For example, " V3 " gives "Modul V3 : "
        ' followed by Now in the current culture's date format.
        PrintLine(iFileno, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")

        ' Writes entries 0 through 44 in order. Together with the four header lines, a complete
        ' run produces 49 lines.
        For HZaehler = 0 To UBound(ReadBuffer)
            PrintLine(iFileno, ReadBuffer(HZaehler))
        Next

' Reached by falling through after the loop and by Resume after an error, so FileClose runs on
' both paths.
Ende:

        FileClose(iFileno)

        ' Switches off the Fehler1 handler before leaving the routine.
        On Error GoTo 0

        ' Sets the local array to Nothing before the routine exits.
        Erase ReadBuffer

        ' Stops the success path from running into Fehler1, which would overwrite the zero error
        ' code with Err.Number.
        Exit Sub

Fehler1:

        ' Hands the runtime error number to the caller; for example, a path whose directory does
        ' not exist makes FileOpen fail and lands here.
        VendatErrorA1202 = Err.Number

        ' Resume clears the error and continues at Ende. The file can then hold only the header
        ' and part of the buffer, so a nonzero code marks an incomplete file.
        Resume Ende

    End Sub

    ''' <summary>
    ''' Same flow as OriVendat_A1202, but the buffer has 57 entries (0 to 56) and carries data: two
    ''' mapping lines, named AD/AE designations and construction rows for two sizes. The result is
    ''' reported through VendatErrorA1301.
    ''' </summary>
    Public Sub OriVendat_A1301(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String,
                               ByRef VendatErrorA1301 As Int32)

        On Error GoTo Fehler1

        ' Reset before any file work so that only an error from this run is reported.
        VendatErrorA1301 = 0

        Dim ReadBuffer(56) As String
        ReadBuffer(0) = "{ZUORDNUNG}"
        ReadBuffer(1) = ";--------------------------------------------------------------------------------"
        ReadBuffer(2) = ";Zuordnung der Bezeichnungen"
        ReadBuffer(3) = ";--------------------------------------------------------------------------------"
        ReadBuffer(4) = ";--------------------------------------------------------------------------------"
        ' Each mapping line is key=value. The left side is exactly the name of a bracketed block
        ' further down: "179A , DN 25 , d0~20" reappears as "[179A , DN 25 , d0~20]" at
        ' ReadBuffer(47).
        ReadBuffer(5) = "179A , DN 25 , d0~20=179A , DN~25"
        ReadBuffer(6) = "179A , DN 50 , d0~35=179A , DN~50"
        ReadBuffer(7) = "{EOB}"
        ReadBuffer(8) = ";--------------------------------------------------------------------------------"
        ReadBuffer(9) = "{BAUTEILE}"
        ' AD carries the German designation and AE the English one, each after the type string.
        ReadBuffer(10) = "AD=179A Turbinen-Entwässerungsventil"
        ReadBuffer(11) = "AE=179A Turbine Drain Valve"
        ReadBuffer(12) = ";--------------------------------------------------------------------------------"
        ReadBuffer(13) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        ReadBuffer(14) = ";--------------------------------------------------------------------------------"
        ReadBuffer(15) = "{EOB}"
        ReadBuffer(16) = ";--------------------------------------------------------------------------------"
        ReadBuffer(17) = "{PSM}"
        ReadBuffer(18) = ";--------------------------------------------------------------------------------"
        ReadBuffer(19) = ";pSm Verhältnis (Konstruktionsfaktor)"
        ReadBuffer(20) = ";--------------------------------------------------------------------------------"
        ReadBuffer(21) = "{EOB}"
        ReadBuffer(22) = ";--------------------------------------------------------------------------------"
        ReadBuffer(23) = "{DIN-PN}"
        ReadBuffer(24) = ";--------------------------------------------------------------------------------"
        ReadBuffer(25) = ";DIN-Druckstufe Armatur"
        ReadBuffer(26) = ";--------------------------------------------------------------------------------"
        ReadBuffer(27) = "{EOB}"
        ReadBuffer(28) = ";--------------------------------------------------------------------------------"
        ReadBuffer(29) = "{ANSCHLUSS}"
        ReadBuffer(30) = ";--------------------------------------------------------------------------------"
        ReadBuffer(31) = ";Mögliche Anschlüsse"
        ReadBuffer(32) = ";--------------------------------------------------------------------------------"
        ReadBuffer(33) = ";"
        ReadBuffer(34) = "{EOB}"
        ReadBuffer(35) = ";--------------------------------------------------------------------------------"
        ReadBuffer(36) = "{KONSTRUKTION}"
        ReadBuffer(37) = ";--------------------------------------------------------------------------------"
        ReadBuffer(38) = ";Konstruktionsdaten"
        ReadBuffer(39) = ";--------------------------------------------------------------------------------"
        ReadBuffer(40) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        ReadBuffer(41) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        ReadBuffer(42) = ";B2: WSTNRS       lKo       lKu"
        ReadBuffer(43) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        ReadBuffer(44) = ";A1:Antriebsanschluß (   ) DIN 3358"
        ReadBuffer(45) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        ReadBuffer(46) = ";-----------------------------------------------------------------------"
        ' One bracketed block per size, with rows in the order of the legend at ReadBuffer(40) to
        ' (42). Example for DN 25: K1 starts with d0 20.00, matching "d0~20" in the name; B1 gives
        ' Gewinde TR18x2, dpi 20.00, dpa 32.00, lp 24.00, dm 22.00, then AHandrad and Hub 15.00;
        ' B2 gives WSTNRS 1.4922 with lKo and lKu both 125.00.
        ReadBuffer(47) = "[179A , DN 25 , d0~20]"
        ReadBuffer(48) = "K1=  20.00       3E+33     3E+33"
        ReadBuffer(49) = "B1=  TR18x2      20.00     32.00     24.00     22.00     3E+33     15.00"
        ReadBuffer(50) = "B2=  1.4922     125.00    125.00"
        ' A lone semicolon line separates the two size blocks inside KONSTRUKTION.
        ReadBuffer(51) = ";"
        ' Second size block, in the same row layout. K1 starts with 35.00 to match "d0~35", B1
        ' uses TR28x5 with Hub 30.00, and B2 lengths are 200.00.
        ReadBuffer(52) = "[179A , DN 50 , d0~35]"
        ReadBuffer(53) = "K1=  35.00       3E+33     3E+33"
        ReadBuffer(54) = "B1=  TR28x5      32.00     50.00     34.00     37.00     3E+33     30.00"
        ReadBuffer(55) = "B2=  1.4922     200.00    200.00"
        ' Closes KONSTRUKTION after the last size block. Each existing block has a matching
        ' mapping line in ZUORDNUNG, so a new size keeps both in step and sits before this entry.
        ReadBuffer(56) = "{EOB}"


        Dim HZaehler As Integer
        Dim iFileno = FreeFile()
        ' Opening for output discards the previous contents of the file before the new header is
        ' written.
        FileOpen(iFileno, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")
        ' Same four-line header layout as the other methods; only the revision text differs.
        PrintLine(iFileno, ";Letzte Anpassung : 14.08.2012 , Daten von Max Mustermann erhalten")
        PrintLine(iFileno, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")

        ' 57 buffer lines after the four header lines give 61 lines in a complete file.
        For HZaehler = 0 To UBound(ReadBuffer)
            PrintLine(iFileno, ReadBuffer(HZaehler))
        Next

' Close label shared by normal completion and the error path.
Ende:

        FileClose(iFileno)

        On Error GoTo 0

        Erase ReadBuffer

        Exit Sub

Fehler1:

        ' Sets the caller's code; lines written before the failure remain in the file.
        VendatErrorA1301 = Err.Number

        ' Continues at Ende so the file number opened above is closed.
        Resume Ende

    End Sub

    ''' <summary>
    ''' Same 45-entry skeleton as OriVendat_A1202, here with 179A in AD and AE. A1301 writes named
    ''' designations and size data for 179A; this method writes no mapping lines and no construction
    ''' rows. Its result is reported through VendatErrorA1302.
    ''' </summary>
    Public Sub OriVendat_A1302(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String,
                               ByRef VendatErrorA1302 As Int32)

        On Error GoTo Fehler1

        ' Zero means success; it changes only when Fehler1 runs.
        VendatErrorA1302 = 0

        ' Line-for-line the same layout as the A1202 buffer; only entries 7 and 8 differ.
        Dim ReadBuffer(44) As String
        ReadBuffer(0) = "{ZUORDNUNG}"
        ReadBuffer(1) = ";--------------------------------------------------------------------------------"
        ReadBuffer(2) = ";Zuordnung der Bezeichnungen"
        ReadBuffer(3) = ";--------------------------------------------------------------------------------"
        ReadBuffer(4) = "{EOB}"
        ReadBuffer(5) = ";--------------------------------------------------------------------------------"
        ReadBuffer(6) = "{BAUTEILE}"
        ' Bare type string only; unlike A1301 there is no designation text after it.
        ReadBuffer(7) = "AD=179A"
        ReadBuffer(8) = "AE=179A"
        ReadBuffer(9) = ";--------------------------------------------------------------------------------"
        ReadBuffer(10) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        ReadBuffer(11) = ";--------------------------------------------------------------------------------"
        ReadBuffer(12) = "{EOB}"
        ReadBuffer(13) = ";--------------------------------------------------------------------------------"
        ReadBuffer(14) = "{PSM}"
        ReadBuffer(15) = ";--------------------------------------------------------------------------------"
        ReadBuffer(16) = ";pSm Verhältnis (Konstruktionsfaktor)"
        ReadBuffer(17) = ";--------------------------------------------------------------------------------"
        ReadBuffer(18) = "{EOB}"
        ReadBuffer(19) = ";--------------------------------------------------------------------------------"
        ReadBuffer(20) = "{DIN-PN}"
        ReadBuffer(21) = ";--------------------------------------------------------------------------------"
        ReadBuffer(22) = ";DIN-Druckstufe Armatur"
        ReadBuffer(23) = ";--------------------------------------------------------------------------------"
        ReadBuffer(24) = "{EOB}"
        ReadBuffer(25) = ";--------------------------------------------------------------------------------"
        ReadBuffer(26) = "{ANSCHLUSS}"
        ReadBuffer(27) = ";--------------------------------------------------------------------------------"
        ReadBuffer(28) = ";Mögliche Anschlüsse"
        ReadBuffer(29) = ";--------------------------------------------------------------------------------"
        ReadBuffer(30) = ";"
        ReadBuffer(31) = "{EOB}"
        ReadBuffer(32) = ";--------------------------------------------------------------------------------"
        ReadBuffer(33) = "{KONSTRUKTION}"
        ReadBuffer(34) = ";--------------------------------------------------------------------------------"
        ReadBuffer(35) = ";Konstruktionsdaten"
        ReadBuffer(36) = ";--------------------------------------------------------------------------------"
        ReadBuffer(37) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        ReadBuffer(38) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        ReadBuffer(39) = ";B2: WSTNRS       lKo       lKu"
        ReadBuffer(40) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        ReadBuffer(41) = ";A1:Antriebsanschluß (   ) DIN 3358"
        ReadBuffer(42) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        ReadBuffer(43) = ";-----------------------------------------------------------------------"
        ReadBuffer(44) = "{EOB}"

        Dim HZaehler As Integer
        Dim iFileno = FreeFile()
        ' Truncates and rewrites the target, with writes from other processes locked out while the
        ' file is open.
        FileOpen(iFileno, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")
        PrintLine(iFileno, ";Letzte Anpassung : 09.08.2012")
        PrintLine(iFileno, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")

        ' Four header lines plus entries 0 to 44 give 49 lines.
        For HZaehler = 0 To UBound(ReadBuffer)
            PrintLine(iFileno, ReadBuffer(HZaehler))
        Next

' Both the finished loop and the error resume land here before FileClose.
Ende:

        FileClose(iFileno)

        On Error GoTo 0

        Erase ReadBuffer

        Exit Sub

Fehler1:

        ' Passes the runtime error number out to the caller.
        VendatErrorA1302 = Err.Number

        ' Resume clears the error state and jumps to the close step.
        Resume Ende

    End Sub

    ''' <summary>
    ''' Matches OriVendat_A1301 entry for entry except that the type string is 179J instead of 179A.
    ''' The K1, B1 and B2 values for both sizes are identical. The result is reported through
    ''' VendatErrorA1401.
    ''' </summary>
    Public Sub OriVendat_A1401(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String,
                               ByRef VendatErrorA1401 As Int32)

        On Error GoTo Fehler1

        ' Cleared so the caller sees zero unless this run fails.
        VendatErrorA1401 = 0

        Dim ReadBuffer(56) As String
        ReadBuffer(0) = "{ZUORDNUNG}"
        ReadBuffer(1) = ";--------------------------------------------------------------------------------"
        ReadBuffer(2) = ";Zuordnung der Bezeichnungen"
        ReadBuffer(3) = ";--------------------------------------------------------------------------------"
        ReadBuffer(4) = ";--------------------------------------------------------------------------------"
        ' Mapping keys again equal the bracketed block names below: "179J , DN 25 , d0~20" pairs
        ' with ReadBuffer(47) and the DN 50 line with ReadBuffer(52).
        ReadBuffer(5) = "179J , DN 25 , d0~20=179J , DN~25"
        ReadBuffer(6) = "179J , DN 50 , d0~35=179J , DN~50"
        ReadBuffer(7) = "{EOB}"
        ReadBuffer(8) = ";--------------------------------------------------------------------------------"
        ReadBuffer(9) = "{BAUTEILE}"
        ' German and English designations on the AD and AE keys.
        ReadBuffer(10) = "AD=179J Turbinen-Entwässerungsventil"
        ReadBuffer(11) = "AE=179J Turbine Drain Valve"
        ReadBuffer(12) = ";--------------------------------------------------------------------------------"
        ReadBuffer(13) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        ReadBuffer(14) = ";--------------------------------------------------------------------------------"
        ReadBuffer(15) = "{EOB}"
        ReadBuffer(16) = ";--------------------------------------------------------------------------------"
        ReadBuffer(17) = "{PSM}"
        ReadBuffer(18) = ";--------------------------------------------------------------------------------"
        ReadBuffer(19) = ";pSm Verhältnis (Konstruktionsfaktor)"
        ReadBuffer(20) = ";--------------------------------------------------------------------------------"
        ReadBuffer(21) = "{EOB}"
        ReadBuffer(22) = ";--------------------------------------------------------------------------------"
        ReadBuffer(23) = "{DIN-PN}"
        ReadBuffer(24) = ";--------------------------------------------------------------------------------"
        ReadBuffer(25) = ";DIN-Druckstufe Armatur"
        ReadBuffer(26) = ";--------------------------------------------------------------------------------"
        ReadBuffer(27) = "{EOB}"
        ReadBuffer(28) = ";--------------------------------------------------------------------------------"
        ReadBuffer(29) = "{ANSCHLUSS}"
        ReadBuffer(30) = ";--------------------------------------------------------------------------------"
        ReadBuffer(31) = ";Mögliche Anschlüsse"
        ReadBuffer(32) = ";--------------------------------------------------------------------------------"
        ReadBuffer(33) = ";"
        ReadBuffer(34) = "{EOB}"
        ReadBuffer(35) = ";--------------------------------------------------------------------------------"
        ReadBuffer(36) = "{KONSTRUKTION}"
        ReadBuffer(37) = ";--------------------------------------------------------------------------------"
        ReadBuffer(38) = ";Konstruktionsdaten"
        ReadBuffer(39) = ";--------------------------------------------------------------------------------"
        ReadBuffer(40) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        ReadBuffer(41) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        ReadBuffer(42) = ";B2: WSTNRS       lKo       lKu"
        ReadBuffer(43) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        ReadBuffer(44) = ";A1:Antriebsanschluß (   ) DIN 3358"
        ReadBuffer(45) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        ReadBuffer(46) = ";-----------------------------------------------------------------------"
        ' DN 25 block: d0 20.00 in K1, thread TR18x2 with Hub 15.00 in B1, material 1.4922 with
        ' lengths 125.00 in B2, the same as the 179A data.
        ReadBuffer(47) = "[179J , DN 25 , d0~20]"
        ReadBuffer(48) = "K1=  20.00       3E+33     3E+33"
        ReadBuffer(49) = "B1=  TR18x2      20.00     32.00     24.00     22.00     3E+33     15.00"
        ReadBuffer(50) = "B2=  1.4922     125.00    125.00"
        ReadBuffer(51) = ";"
        ' DN 50 block: d0 35.00, thread TR28x5, Hub 30.00, lengths 200.00.
        ReadBuffer(52) = "[179J , DN 50 , d0~35]"
        ReadBuffer(53) = "K1=  35.00       3E+33     3E+33"
        ReadBuffer(54) = "B1=  TR28x5      32.00     50.00     34.00     37.00     3E+33     30.00"
        ReadBuffer(55) = "B2=  1.4922     200.00    200.00"
        ' Last entry; the loop runs to UBound, so a new entry must come before it and the array
        ' bound must rise to match.
        ReadBuffer(56) = "{EOB}"

        Dim HZaehler As Integer
        Dim iFileno = FreeFile()
        ' Output mode replaces the existing file instead of appending to it.
        FileOpen(iFileno, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")
        PrintLine(iFileno, ";Letzte Anpassung : 14.08.2012 , Daten von Max Mustermann erhalten")
        PrintLine(iFileno, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")

        ' 57 lines after the four header lines, 61 in total.
        For HZaehler = 0 To UBound(ReadBuffer)
            PrintLine(iFileno, ReadBuffer(HZaehler))
        Next

' Shared close point for the success and error paths.
Ende:

        FileClose(iFileno)

        On Error GoTo 0

        Erase ReadBuffer

        Exit Sub

Fehler1:

        ' Reports the runtime error number; the written file may be partial.
        VendatErrorA1401 = Err.Number

        ' Jumps back to Ende so the file channel is released.
        Resume Ende

    End Sub

    ''' <summary>
    ''' Same skeleton as OriVendat_A1302 with 179J as the type string, reported through
    ''' VendatErrorA1402. The KONSTRUKTION section holds only the legend and the ruler.
    ''' </summary>
    Public Sub OriVendat_A1402(ByVal VentilDatenbank As String, ByVal ModulVersionIntern As String,
                               ByRef VendatErrorA1402 As Int32)

        On Error GoTo Fehler1

        ' Reset before the file is opened, so the code stays zero on success.
        VendatErrorA1402 = 0

        ' 45 entries, indices identical to the A1202 and A1302 buffers.
        Dim ReadBuffer(44) As String
        ReadBuffer(0) = "{ZUORDNUNG}"
        ReadBuffer(1) = ";--------------------------------------------------------------------------------"
        ReadBuffer(2) = ";Zuordnung der Bezeichnungen"
        ReadBuffer(3) = ";--------------------------------------------------------------------------------"
        ReadBuffer(4) = "{EOB}"
        ReadBuffer(5) = ";--------------------------------------------------------------------------------"
        ReadBuffer(6) = "{BAUTEILE}"
        ' AD and AE hold only the bare 179J string.
        ReadBuffer(7) = "AD=179J"
        ReadBuffer(8) = "AE=179J"
        ReadBuffer(9) = ";--------------------------------------------------------------------------------"
        ReadBuffer(10) = ";Zur Zeit stehen keine Bauteildaten zur Verfügung"
        ReadBuffer(11) = ";--------------------------------------------------------------------------------"
        ReadBuffer(12) = "{EOB}"
        ReadBuffer(13) = ";--------------------------------------------------------------------------------"
        ReadBuffer(14) = "{PSM}"
        ReadBuffer(15) = ";--------------------------------------------------------------------------------"
        ReadBuffer(16) = ";pSm Verhältnis (Konstruktionsfaktor)"
        ReadBuffer(17) = ";--------------------------------------------------------------------------------"
        ReadBuffer(18) = "{EOB}"
        ReadBuffer(19) = ";--------------------------------------------------------------------------------"
        ReadBuffer(20) = "{DIN-PN}"
        ReadBuffer(21) = ";--------------------------------------------------------------------------------"
        ReadBuffer(22) = ";DIN-Druckstufe Armatur"
        ReadBuffer(23) = ";--------------------------------------------------------------------------------"
        ReadBuffer(24) = "{EOB}"
        ReadBuffer(25) = ";--------------------------------------------------------------------------------"
        ReadBuffer(26) = "{ANSCHLUSS}"
        ReadBuffer(27) = ";--------------------------------------------------------------------------------"
        ReadBuffer(28) = ";Mögliche Anschlüsse"
        ReadBuffer(29) = ";--------------------------------------------------------------------------------"
        ReadBuffer(30) = ";"
        ReadBuffer(31) = "{EOB}"
        ReadBuffer(32) = ";--------------------------------------------------------------------------------"
        ReadBuffer(33) = "{KONSTRUKTION}"
        ReadBuffer(34) = ";--------------------------------------------------------------------------------"
        ReadBuffer(35) = ";Konstruktionsdaten"
        ReadBuffer(36) = ";--------------------------------------------------------------------------------"
        ReadBuffer(37) = ";K1:d0,dLi,dSitz ZetaSitz     ts"
        ReadBuffer(38) = ";B1: Gewinde      dpi       dpa       lp        dm     AHandrad     Hub"
        ReadBuffer(39) = ";B2: WSTNRS       lKo       lKu"
        ReadBuffer(40) = ";AA:Antriebsanschluß (-:Standard,+:Sonder) ISO 5210"
        ReadBuffer(41) = ";A1:Antriebsanschluß (   ) DIN 3358"
        ReadBuffer(42) = ";  1234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890|234567890"
        ReadBuffer(43) = ";-----------------------------------------------------------------------"
        ' Final {EOB} closes KONSTRUKTION, which has no size blocks in this variant.
        ReadBuffer(44) = "{EOB}"

        Dim HZaehler As Integer
        Dim iFileno = FreeFile()
        ' Creates or empties the target file for writing, with writes from other processes locked
        ' out.
        FileOpen(iFileno, VentilDatenbank, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")
        PrintLine(iFileno, ";Letzte Anpassung : 09.08.2012")
        PrintLine(iFileno, ";Letzte Neuerstellung durch Modul " & Trim(ModulVersionIntern) & " : " & Now)
        PrintLine(iFileno, ";--------------------------------------------------------------------------------")

        ' Writes the 45 buffered lines after the header, giving 49 lines in a complete file.
        For HZaehler = 0 To UBound(ReadBuffer)
            PrintLine(iFileno, ReadBuffer(HZaehler))
        Next

Ende:

        FileClose(iFileno)

        On Error GoTo 0

        Erase ReadBuffer

        Exit Sub

Fehler1:

        ' Copies the runtime error number into the caller's variable.
        VendatErrorA1402 = Err.Number

        ' Continues at Ende so FileClose still runs after a failure.
        Resume Ende

    End Sub

#End Region


End Class
