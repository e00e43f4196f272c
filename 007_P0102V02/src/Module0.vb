' Reads a sectioned text data file into module-level arrays, then builds or reloads a table of
' fixed-width, pipe-separated records from those arrays. It also has helpers that split a
' space-separated selection string and that move semicolon data through a ListView into ListBoxes.
' ArmaturenBlockDaten gets the data file from ArmaturenDateien and copies the lines of each
' brace-tagged section, up to {EOB}, into its own array. ArmaturenDaten then loads the record file
' named by ArmaturenDateienTmp into VDATEN. If that file is absent, it builds one record per
' armazuordnung key from the matching blocks in armaanschluss and armakonstruktion and writes them
' back, so ArmaturenBlockDaten must run first for the same norm and series.
' DatenpoolArmaturAntriebGetriebeDATEN fills a ListView, which the three AusDatenpool procedures
' later filter by row tag.
Imports System.Windows.Forms
Module Module0
    ''' <summary>
    ''' Index of the last record in VDATEN, not a count: 0 means one record, and -1 means the loaded
    ''' file was empty or no key was found.
    ''' </summary>
    Public VDATENanz As Integer
    ''' <summary>
    ''' Filled by ArmaturenBlockDaten from the trimmed AD= line (index 0) and AE= line (index 1) of
    ''' the {BAUTEILE} section.
    ''' </summary>
    Public armaturenbez() As String
    ''' <summary>
    ''' Index 0 comes from the BD= line and index 1 from BE=. Each holds three spaces plus the
    ''' value, padded or cut to 261 characters.
    ''' </summary>
    Public bauteilbez() As String
    ''' <summary>
    ''' The remaining {BAUTEILE} lines in file order. This array and the next four hold one section
    ''' line per element, each exactly 261 characters; elements past the last line read stay Nothing
    ''' after the ReDim.
    ''' </summary>
    Public vendatbauteile() As String
    Public vendatpsm() As String
    ''' <summary>
    ''' {ANSI-CLASS} lines, read only when norm is exactly ASTM.
    ''' </summary>
    Public vendatasmeclass() As String
    ''' <summary>
    ''' {DIN-PN} lines, read only when norm is exactly DIN.
    ''' </summary>
    Public vendatdinpn() As String
    ''' <summary>
    ''' {ANSI-CLASSA} lines, read only when norm is exactly ASTM.
    ''' </summary>
    Public vendatasmeclassA() As String
    ''' <summary>
    ''' {ANSCHLUSS} lines, right-trimmed but not padded. ArmaturenDaten finds a key's block by the
    ''' line equal to the bracketed key and reads the keyed lines that follow it.
    ''' </summary>
    Public armaanschluss() As String
    ''' <summary>
    ''' {KONSTRUKTION} lines, stored like armaanschluss. ArmaturenDaten reads the K1=, AA=, A1= and
    ''' B1= entries of each key's block from here.
    ''' </summary>
    Public armakonstruktion() As String
    Public Const PNAb As Integer = 9
    Public Const PNLaenge As Integer = 3
    Public Const PNLaenge2 As Integer = 4
    Public Const PNAb1 As Integer = 12
    Public Const PNLaenge1 As Integer = 3
    ''' <summary>
    ''' CLAb (10) is also the width of the label column in the three AusDatenpool procedures.
    ''' </summary>
    Public Const CLAb As Integer = 10
    Public Const CLLaenge As Integer = 4
    Public Const DNAb As Integer = 3
    Public Const DNLaenge As Integer = 3
    Public Const NPSAb As Integer = 4
    Public Const NPSLaenge As Integer = 3
    Public Const ENKennung As String = "EN"
    Public Const DNKennung As String = "DN"
    Public Const NPSKennung As String = "NPS"
    Public Const PNKennung As String = "PN"
    ''' <summary>
    ''' {ZUORDNUNG} lines. Each line that contains "=" yields one record in ArmaturenDaten, keyed by
    ''' the uppercased text before the first "=".
    ''' </summary>
    Public armazuordnung() As String
    ''' <summary>
    ''' Room for 101 records (indices 0 to 100), each kept at 2500 characters. ArmaturenDaten fills
    ''' it, and VDATENanz marks the last used index.
    ''' </summary>
    Public VDATEN(100) As String

    ''' <summary>
    ''' Clears and refills the section arrays from the data file chosen by norm and armaturenserie.
    ''' fehler is 0 on success, or the runtime error number after the error dialog. Each section
    ''' gets its own pass that reopens the file from the start, so sections may appear in any order,
    ''' and only the first header of each name starts a section.
    ''' </summary>
    Public Sub ArmaturenBlockDaten(ByRef fehler As Integer, ByVal norm As String, ByVal armaturenserie As String)

        Dim datei As String, datei1 As String
        Dim zeile As String

        Dim anzahl As Integer, i As Integer, flag As Integer, pos As Integer
        Dim c1 As Integer, c2 As Integer, c3 As Integer, c4 As Integer, c5 As Integer
        Dim c6 As Integer, c7 As Integer, c8 As Integer

        ' Any runtime error jumps to ERRORHANDLING. Utility_ErrPos is set before each step, so the
        ' dialog title names the step that failed.
        On Error GoTo ERRORHANDLING

        Utility_ErrPos = "01:ArmaturenBlockDaten"
        ' ReDim discards the previous contents, so no data from an earlier series survives.
        ' Capacities are 501 lines for each 261-character section, 1001 for anschluss and
        ' konstruktion and 101 for zuordnung. A longer section raises an index error, which ends
        ' the load through the handler.
        ReDim armaturenbez(1)
        ReDim bauteilbez(1)
        ReDim vendatbauteile(500)
        ReDim vendatpsm(500)
        ReDim vendatasmeclass(500)
        ReDim vendatdinpn(500)
        ReDim vendatasmeclassA(500)
        ReDim armaanschluss(1000)
        ReDim armakonstruktion(1000)
        ReDim armazuordnung(100)
        fehler = 0
        c1 = 0 : c2 = 0 : c3 = 0 : c4 = 0 : c5 = 0 : c6 = 0 : c7 = 0 : c8 = 0
        Utility_ErrPos = "02:ArmaturenBlockDaten"
        ' Only datei is used here. For a norm or series that ArmaturenDateien does not recognise,
        ' datei stays unassigned.
        ArmaturenDateien(norm, armaturenserie, datei, datei1)
        Utility_ErrPos = "03:ArmaturenBlockDaten"
        ' flag 0 means the section header has not been seen yet; -1 means lines are being
        ' collected.
        flag = 0 : anzahl = FreeFile()
        ' Opened read-only and shared, so other readers of the same file are not blocked while the
        ' passes run.
        FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Utility_ErrPos = "04:ArmaturenBlockDaten"
        Do While Not EOF(anzahl)
            zeile = LineInput(anzahl)
            zeile = LTrim(zeile)
            ' Headers match case-insensitively after trimming. The {EOB} terminator below is
            ' compared without UCase, so it must be written in capitals.
            If flag = 0 And RTrim(UCase(zeile)) = "{BAUTEILE}" Then
                flag = -1
                Continue Do
            End If
            If flag = -1 Then
                If RTrim(zeile) = "{EOB}" Then Exit Do
                ' Lines that start with ; are comments. These and empty lines are skipped without
                ' advancing the counter.
                If Mid(zeile, 1, 1) = ";" Then Continue Do
                If Mid(zeile, 1, 1) = " " Then Continue Do
                If zeile = "" Then Continue Do
                ' The AD=, AE=, BD= and BE= prefixes match case-insensitively and are kept out of
                ' the general list. Every other line goes to vendatbauteile in file order.
                If UCase(Mid(zeile, 1, 3)) = "AD=" Then
                    armaturenbez(0) = Trim(Mid(zeile, 4))
                Else
                    If UCase(Mid(zeile, 1, 3)) = "AE=" Then
                        armaturenbez(1) = Trim(Mid(zeile, 4))
                    Else
                        If UCase(Mid(zeile, 1, 3)) = "BD=" Then
                            ' Example: "BD=Valve" gives three spaces, then "Valve", then spaces up
                            ' to 261 characters. Appending Space(261) guarantees the Mid cut
                            ' always has enough characters.
                            bauteilbez(0) = Space(3) + RTrim(Mid(zeile, 4)) + Space(261)
                            bauteilbez(0) = Mid(bauteilbez(0), 1, 261)
                        Else
                            If UCase(Mid(zeile, 1, 3)) = "BE=" Then
                                bauteilbez(1) = Space(3) + RTrim(Mid(zeile, 4)) + Space(261)
                                bauteilbez(1) = Mid(bauteilbez(1), 1, 261)
                            Else
                                ' Padding first and cutting second gives every line exactly 261
                                ' characters: a 300-character line loses its last 39, and a short
                                ' one is filled with spaces.
                                vendatbauteile(c1) = RTrim(zeile) + Space(261)

                                vendatbauteile(c1) = Mid(vendatbauteile(c1), 1, 261)
                                c1 = c1 + 1
                            End If
                        End If
                    End If
                End If
            End If
        Loop
        ' c1 is now the index of the last stored line, or -1 when the section is missing or empty.
        c1 = c1 - 1
        Utility_ErrPos = "05:ArmaturenBlockDaten"
        ' The file is closed before the next pass opens it again under a fresh FreeFile number.
        FileClose(anzahl)
        Utility_ErrPos = "06:ArmaturenBlockDaten"
        flag = 0 : anzahl = FreeFile()
        ' {PSM} pass. The file is reopened rather than continued, because the previous pass may
        ' have stopped anywhere, either at its {EOB} or at end of file.
        FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Utility_ErrPos = "07:ArmaturenBlockDaten"
        Do While Not EOF(anzahl)
            zeile = LineInput(anzahl)
            zeile = LTrim(zeile)
            If flag = 0 And RTrim(UCase(zeile)) = "{PSM}" Then
                flag = -1
                Continue Do
            End If
            If flag = -1 Then
                If RTrim(zeile) = "{EOB}" Then Exit Do
                If Mid(zeile, 1, 1) = ";" Then Continue Do
                If Mid(zeile, 1, 1) = " " Then Continue Do
                If zeile = "" Then Continue Do
                vendatpsm(c2) = RTrim(zeile) + Space(261)
                vendatpsm(c2) = Mid(vendatpsm(c2), 1, 261)
                c2 = c2 + 1
            End If
        Loop
        c2 = c2 - 1
        Utility_ErrPos = "08:ArmaturenBlockDaten"
        FileClose(anzahl)

        ' norm is compared case-sensitively here, while ArmaturenDateien uppercases it. So "astm"
        ' would open the ASTM file but skip both ANSI sections.
        If norm = "ASTM" Then
            Utility_ErrPos = "09:ArmaturenBlockDaten"
            flag = 0 : anzahl = FreeFile()
            FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Utility_ErrPos = "10:ArmaturenBlockDaten"
            Do While Not EOF(anzahl)
                zeile = LineInput(anzahl)
                zeile = LTrim(zeile)
                If flag = 0 And RTrim(UCase(zeile)) = "{ANSI-CLASS}" Then
                    flag = -1
                    Continue Do
                End If
                If flag = -1 Then
                    If RTrim(zeile) = "{EOB}" Then Exit Do
                    If Mid(zeile, 1, 1) = ";" Then Continue Do
                    If Mid(zeile, 1, 1) = " " Then Continue Do
                    If zeile = "" Then Continue Do
                    vendatasmeclass(c3) = RTrim(zeile) + Space(261)
                    vendatasmeclass(c3) = Mid(vendatasmeclass(c3), 1, 261)
                    c3 = c3 + 1
                End If
            Loop
            c3 = c3 - 1
            Utility_ErrPos = "11:ArmaturenBlockDaten"
            FileClose(anzahl)
        End If
        ' The DIN-only {DIN-PN} section uses the same pattern, with its own counter c4.
        If norm = "DIN" Then
            Utility_ErrPos = "12:ArmaturenBlockDaten"
            flag = 0 : anzahl = FreeFile()
            FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Utility_ErrPos = "13:ArmaturenBlockDaten"
            Do While Not EOF(anzahl)
                zeile = LineInput(anzahl)
                zeile = LTrim(zeile)
                If flag = 0 And RTrim(UCase(zeile)) = "{DIN-PN}" Then
                    flag = -1
                    Continue Do
                End If
                If flag = -1 Then
                    If RTrim(zeile) = "{EOB}" Then Exit Do
                    If Mid(zeile, 1, 1) = ";" Then Continue Do
                    If Mid(zeile, 1, 1) = " " Then Continue Do
                    If zeile = "" Then Continue Do
                    vendatdinpn(c4) = RTrim(zeile) + Space(261)
                    vendatdinpn(c4) = Mid(vendatdinpn(c4), 1, 261)
                    c4 = c4 + 1
                End If
            Loop
            c4 = c4 - 1
            Utility_ErrPos = "14:ArmaturenBlockDaten"
            FileClose(anzahl)
        End If
        If norm = "ASTM" Then
            Utility_ErrPos = "15:ArmaturenBlockDaten"
            flag = 0 : anzahl = FreeFile()
            FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Utility_ErrPos = "16:ArmaturenBlockDaten"
            Do While Not EOF(anzahl)
                zeile = LineInput(anzahl)
                zeile = LTrim(zeile)
                If flag = 0 And RTrim(UCase(zeile)) = "{ANSI-CLASSA}" Then
                    flag = -1
                    Continue Do
                End If
                If flag = -1 Then
                    If RTrim(zeile) = "{EOB}" Then Exit Do
                    If Mid(zeile, 1, 1) = ";" Then Continue Do
                    If Mid(zeile, 1, 1) = " " Then Continue Do
                    If zeile = "" Then Continue Do
                    vendatasmeclassA(c5) = RTrim(zeile) + Space(261)
                    vendatasmeclassA(c5) = Mid(vendatasmeclassA(c5), 1, 261)
                    c5 = c5 + 1

                End If
            Loop
            c5 = c5 - 1
            Utility_ErrPos = "17:ArmaturenBlockDaten"
            FileClose(anzahl)
        End If

        Utility_ErrPos = "18:ArmaturenBlockDaten"
        flag = 0 : anzahl = FreeFile()
        FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Utility_ErrPos = "19:ArmaturenBlockDaten"
        Do While Not EOF(anzahl)
            zeile = LineInput(anzahl)
            zeile = LTrim(zeile)
            If flag = 0 And RTrim(UCase(zeile)) = "{ANSCHLUSS}" Then
                flag = -1
                Continue Do
            End If
            If flag = -1 Then
                If RTrim(zeile) = "{EOB}" Then Exit Do
                If Mid(zeile, 1, 1) = ";" Then Continue Do
                If Mid(zeile, 1, 1) = " " Then Continue Do
                If zeile = "" Then Continue Do
                ' These lines get no 261-character padding and keep their own length after RTrim,
                ' because ArmaturenDaten compares whole lines against bracketed keys.
                armaanschluss(c6) = RTrim(zeile)
                c6 = c6 + 1

            End If
        Loop
        c6 = c6 - 1
        Utility_ErrPos = "20:ArmaturenBlockDaten"
        FileClose(anzahl)
        Utility_ErrPos = "21:ArmaturenBlockDaten"
        flag = 0 : anzahl = FreeFile()
        FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Utility_ErrPos = "22:ArmaturenBlockDaten"
        Do While Not EOF(anzahl)
            zeile = LineInput(anzahl)
            zeile = LTrim(zeile)
            If flag = 0 And RTrim(UCase(zeile)) = "{ZUORDNUNG}" Then
                flag = -1
                Continue Do
            End If
            If flag = -1 Then
                If RTrim(zeile) = "{EOB}" Then Exit Do
                If Mid(zeile, 1, 1) = ";" Then Continue Do
                If Mid(zeile, 1, 1) = " " Then Continue Do
                If zeile = "" Then Continue Do
                ' Each zuordnung line is stored whole. ArmaturenDaten later splits it at the first
                ' "=".
                armazuordnung(c7) = RTrim(zeile)
                c7 = c7 + 1

            End If
        Loop
        c7 = c7 - 1
        Utility_ErrPos = "23:ArmaturenBlockDaten"
        FileClose(anzahl)

        Utility_ErrPos = "24:ArmaturenBlockDaten"
        flag = 0 : anzahl = FreeFile()
        FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Utility_ErrPos = "25:ArmaturenBlockDaten"
        Do While Not EOF(anzahl)
            zeile = LineInput(anzahl)
            zeile = LTrim(zeile)
            If flag = 0 And RTrim(UCase(zeile)) = "{KONSTRUKTION}" Then
                flag = -1
                Continue Do
            End If
            If flag = -1 Then
                If RTrim(zeile) = "{EOB}" Then Exit Do
                If Mid(zeile, 1, 1) = ";" Then Continue Do
                If Mid(zeile, 1, 1) = " " Then Continue Do
                If zeile = "" Then Continue Do
                armakonstruktion(c8) = RTrim(zeile)
                c8 = c8 + 1

            End If
        Loop
        c8 = c8 - 1
        Utility_ErrPos = "26:ArmaturenBlockDaten"
        FileClose(anzahl)

' Reached after the last pass and through Resume from the handler. This FileClose closes a file
' left open when an error interrupted a pass. On Error GoTo 0 comes first, so an error while
' closing goes to the caller instead of back into ERRORHANDLING.
FEHLER:
        On Error GoTo 0
        FileClose(anzahl)
        Exit Sub

ERRORHANDLING:
        ' Shows the failing step from Utility_ErrPos in the title and the error number and text in
        ' the body, then returns the number through fehler. Sections read before the error stay in
        ' their arrays.
        Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
        Utility_Meldung = UDIALOG(0, 9) + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
        Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        fehler = Err.Number
        ' Resume clears the error state and continues at the cleanup label.
        Resume FEHLER
    End Sub

    ''' <summary>
    ''' Chooses the data file (datei) and a second file (datei1) in the local temp directory for
    ''' series VA500 or VA510 under DIN or ASTM, comparing both inputs case-insensitively. Names are
    ''' appended to the directory without a separator, unlike in ArmaturenDateienTmp. Any other pair
    ''' leaves both ByRef arguments as they were.
    ''' </summary>
    Public Sub ArmaturenDateien(ByVal norm As String, ByVal armaturenserie As String, ByRef datei As String, ByRef datei1 As String)
        Utility_ErrPos = "01:ArmaturenDateien"
        If UCase(armaturenserie) = "VA500" Then
            If UCase(norm) = "DIN" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA500DINDaten)
                datei1 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA500DINGeo)
            ElseIf UCase(norm) = "ASTM" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA500ASTMDaten)
                datei1 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA500ASTMGeo)
            End If
        ElseIf UCase(armaturenserie) = "VA510" Then
            If UCase(norm) = "DIN" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA510DINDaten)
                datei1 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA510DINGeo)
            ElseIf UCase(norm) = "ASTM" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA510ASTMDaten)
                datei1 = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + VA510ASTMGeo)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Chooses the record file that ArmaturenDaten loads or writes, with a backslash between
    ''' directory and name, and always clears datei1. The series is compared case-insensitively, but
    ''' norm must be exactly DIN or ASTM. For any other pair, datei is left unchanged.
    ''' </summary>
    Public Sub ArmaturenDateienTmp(ByVal norm As String, ByVal armaturenserie As String, ByRef datei As String, ByRef datei1 As String)
        Utility_ErrPos = "01:ArmaturenDateienTmp"
        datei1 = ""
        If UCase(armaturenserie) = "VA500" Then
            If norm = "DIN" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + "\" + VA500DINDatenTmp)
            ElseIf norm = "ASTM" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + "\" + VA500ASTMDatenTmp)
            End If
        ElseIf UCase(armaturenserie) = "VA510" Then
            If norm = "DIN" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + "\" + VA510DINDatenTmp)
            ElseIf norm = "ASTM" Then
                datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir + "\" + VA510ASTMDatenTmp)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills VDATEN with one fixed-width record per key. If the record file from
    ''' ArmaturenDateienTmp exists, its lines are copied in unchanged. Otherwise the records are
    ''' built from the arrays filled by ArmaturenBlockDaten and saved to that file, so later calls
    ''' take the load path for as long as the file exists. fehler is 0 or the runtime error number.
    ''' </summary>
    Public Sub ArmaturenDaten(ByRef fehler As Integer, ByVal norm As String, ByVal armaturenserie As String)

        Dim datei As String, datei1 As String
        Dim z As String

        Dim anzahl As Integer, i As Integer, k As Integer, j As Integer
        Dim pos As Integer, pos1 As Integer, pos2 As Integer
        Dim zaehler As Integer, z2 As Integer
        Dim spos_anschluss As Integer, spos_nennweite As Integer
        Dim schluessel As String, satz As String
        Dim wert_ffmin As String, wert_ffmed As String, wert_ffmax As String
        Dim wert_cv As String, wert_cp As String, wert_b1 As String
        Dim wert_d0 As String, wert_nennweite As String, wert_inch As String, wert_sg As String, wert_3 As String
        Dim spos_AA As Integer, laenge_AA As Integer
        Dim feld_FD As String, spos_FD As Integer, laenge_FD As Integer
        Dim feld_UD As String, spos_UD As Integer, laenge_UD As Integer
        Dim feld_SD As String, spos_SD As Integer, laenge_SD As Integer
        Dim feld_Serie As String, spos_Serie As Integer, laenge_Serie As Integer
        Dim feld_A1 As String, spos_A1 As Integer, laenge_A1 As Integer
        Dim feld_MD As String, spos_MD As Integer, laenge_MD As Integer
        Dim feld_Kennung As String, spos_Kennung As Integer, laenge_Kennung As Integer
        Dim feld_B1 As String, spos_B1 As Integer, laenge_B1 As Integer
        Dim feld_R1 As String, spos_R1 As Integer, laenge_R1 As Integer
        Dim feld_R2 As String, spos_R2 As Integer, laenge_R2 As Integer
        Dim feld_R3 As String, spos_R3 As Integer, laenge_R3 As Integer
        Dim gr152 As Integer
        Dim mfabrikat(100) As String

        On Error GoTo ERRORHANDLING

        Utility_ErrPos = "01:ArmaturenDaten"

        ' gr152 is the 1-based start, within a B1= value, of the 10 characters copied into the B1
        ' field.
        gr152 = 51

        fehler = 0
        ' Every slot starts as 2500 spaces, so the fixed-position Mid writes below always land
        ' inside the string.
        For i = 0 To UBound(VDATEN)
            VDATEN(i) = Space(2500)
        Next i
        ' Each repeated field is a run of slots, each `width` characters wide and followed by "|".
        ' Slot n therefore starts at spos + (n-1)*(width+1). Example: FD slots start at 104, 135,
        ' 166 and so on, and the 20 slots end at 723, just before the UD area at 724.
        spos_AA = 56
        laenge_AA = 3
        feld_FD = ""
        spos_FD = 104
        laenge_FD = 30
        For i = 1 To 20 Step 1
            feld_FD = feld_FD + Space(30) + "|"
        Next i
        feld_UD = ""
        spos_UD = 724
        laenge_UD = 10
        For i = 1 To 20 Step 1
            feld_UD = feld_UD + Space(10) + "|"
        Next i
        feld_SD = ""
        spos_SD = 944
        laenge_SD = 30
        For i = 1 To 30 Step 1
            feld_SD = feld_SD + Space(30) + "|"
        Next i
        feld_Serie = ""
        spos_Serie = 1874
        laenge_Serie = 10
        For i = 1 To 1 Step 1
            feld_Serie = feld_Serie + Space(10) + "|"
        Next i
        feld_A1 = ""
        spos_A1 = 1885
        laenge_A1 = 3
        ' A1 slots default to ###. Only as many are overwritten as A1= lines are found.
        For i = 1 To 10 Step 1
            feld_A1 = feld_A1 + "###|"
        Next i
        feld_MD = ""
        spos_MD = 1925
        laenge_MD = 30
        For i = 1 To 10 Step 1
            feld_MD = feld_MD + Space(30) + "|"
        Next i
        feld_Kennung = ""
        spos_Kennung = 2235
        laenge_Kennung = 20
        feld_Kennung = Space(20) + "|"
        feld_B1 = ""
        spos_B1 = 2256
        laenge_B1 = 10
        feld_B1 = "0.00      |"
        feld_R1 = ""
        spos_R1 = 2267
        laenge_R1 = 7
        ' The trailing single fields carry default text. The full template ends at position 2341
        ' and is padded to 2500 only when written out.
        feld_R1 = "3E+33  |3E+33  |3E+33  |"
        feld_R2 = ""
        spos_R2 = 2291
        laenge_R2 = 3
        feld_R2 = "###|###|###|###|###|###|###|###|###|###|"
        feld_R3 = ""
        spos_R3 = 2331
        laenge_R3 = 10
        feld_R3 = "0.00      |"

        ' datei1 comes back empty and is not used here.
        ArmaturenDateienTmp(norm, armaturenserie, datei, datei1)

        ' Load path: each line of the existing file becomes one VDATEN slot unchanged, whatever
        ' its length. The DIN and ASTM branches do the same thing, and any other norm leaves the
        ' slot blank but still counts it. A file with more than 101 lines raises an index error
        ' into the handler.
        If UTILITYFindeDatei(datei, "") Then
            zaehler = 0
            Utility_ErrPos = "02:ArmaturenDaten"
            anzahl = FreeFile()
            FileOpen(anzahl, datei, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Utility_ErrPos = "03:ArmaturenDaten"
            Do While Not EOF(anzahl)
                z = LineInput(anzahl)
                If norm = "DIN" Then
                    VDATEN(zaehler) = z
                ElseIf norm = "ASTM" Then
                    VDATEN(zaehler) = z
                End If
                zaehler = zaehler + 1
            Loop
            zaehler = zaehler - 1
            VDATENanz = zaehler
            Utility_ErrPos = "04:ArmaturenDaten"
            FileClose(anzahl)
        Else
            Utility_ErrPos = "05:ArmaturenDaten"
            z2 = 0
            ' Build path: z2 counts only zuordnung lines that contain "=". Record i therefore
            ' belongs to the i-th such line, and mfabrikat(i) holds its bracketed key for the
            ' block searches below.
            For i = 0 To UBound(armazuordnung)
                pos = InStr(UCase(armazuordnung(i)), "=", CompareMethod.Binary)
                If pos > 0 Then
                    schluessel = Mid(UCase(armazuordnung(i)), 1, pos - 1)
                    mfabrikat(z2) = UCase("[" + schluessel + "]")
                    ' Only series VA500 and VA510 get the template. For any other series the slot
                    ' stays as 2500 spaces, but z2 still advances, so the later passes write into
                    ' that blank slot.
                    If armaturenserie = "VA500" Or armaturenserie = "VA510" Then
                        ' The template opens with single fields: three 7-wide slots at 2, 10 and
                        ' 18; 5-wide values at 26, 32, 38, 44 and 50, all 3E+33; ten ### slots
                        ' from 56; and a 7-wide field at 96. The repeated areas follow from
                        ' position 104.
                        satz = "|       |       |       |3E+33|3E+33|3E+33|3E+33|3E+33|###|###|###|###|###|###|###|###|###|###|3E+33  |" + feld_FD + feld_UD + feld_SD + feld_Serie + feld_A1 + feld_MD + feld_Kennung + feld_B1 + feld_R1 + feld_R2 + feld_R3
                        ' A Mid statement replaces at most the given length and never changes the
                        ' string's length. Here key characters 8 to 11 go to positions 2 to 5,
                        ' leaving 6 to 8 blank. Example: key "ABCDEFG1234X5678" puts "1234" at 2
                        ' and "5678" at 10.
                        Mid(satz, 2, 7) = Mid(schluessel, 8, 4)
                        Mid(satz, 10, 7) = Mid(schluessel, 13, 4)
                        Mid(satz, 18, 7) = ""
                        ' The series name goes into the 10-wide Serie field at 1874.
                        Mid(satz, spos_Serie, laenge_Serie) = armaturenserie
                        ' The key plus "=" goes into the 20-wide Kennung field at 2235. Longer
                        ' keys are cut to 20 characters.
                        Mid(satz, spos_Kennung, laenge_Kennung) = schluessel + "="
                        VDATEN(z2) = satz
                    End If
                    z2 = z2 + 1
                End If
            Next i
            z2 = z2 - 1
            VDATENanz = z2

            Utility_ErrPos = "06:ArmaturenDaten"
            ' SM= pass. For each record, find the line equal to its bracketed key, then scan the
            ' lines after it. The first SM= line is used, and any line containing "[" (the next
            ' block header) ends the search. The GoTo to the Next i label moves straight on to the
            ' next record.
            For i = 0 To z2
                ' spos_anschluss is the 1-based record number shown by the error dialog; only this
                ' pass sets it.
                spos_anschluss = i + 1
                For k = 0 To UBound(armaanschluss)
                    z = RTrim(UCase(armaanschluss(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armaanschluss)
                            pos = InStr(UCase(armaanschluss(j)), "SM=", CompareMethod.Binary)
                            pos1 = InStr(UCase(armaanschluss(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                Utility_ErrPos = "06.1:ArmaturenDaten"
                                wert_ffmin = "3E+33"
                                ' The value is split at spaces. Example: "SM=10 20 30" gives min
                                ' 10, med 20 and max 30, while "SM=10 20" leaves max blank, which
                                ' becomes 3E+33. The ten appended spaces make sure each InStr
                                ' finds a space.
                                z = RTrim(Mid(armaanschluss(j), pos + 3))
                                z = z + Space(10)
                                pos2 = InStr(z, " ", CompareMethod.Binary)
                                wert_ffmin = Trim(Mid(z, 1, pos2 - 1))
                                Utility_ErrPos = "06.2:ArmaturenDaten"
                                wert_ffmed = "3E+33"
                                z = Mid(z, pos2 + 1)
                                pos2 = InStr(z, " ", CompareMethod.Binary)
                                wert_ffmed = Trim(Mid(z, 1, pos2 - 1))
                                Utility_ErrPos = "06.3:ArmaturenDaten"
                                wert_ffmax = "3E+33"
                                z = Mid(z, pos2 + 1)
                                wert_ffmax = Trim(z)
                                If Trim(wert_ffmax) = "" Then
                                    wert_ffmax = "3E+33"
                                End If
                                ' Each value fills at most 5 characters. An empty value replaces
                                ' nothing, so the template's 3E+33 stays. The max value goes to 50
                                ' because positions 38 and 44 take K1= values.
                                Mid(VDATEN(i), 26, 5) = wert_ffmin
                                Mid(VDATEN(i), 32, 5) = wert_ffmed
                                Mid(VDATEN(i), 50, 5) = wert_ffmax
                                GoTo 10
                            End If
                            If pos1 > 0 Then
                                GoTo 10
                            End If
                        Next j
                    End If
                Next k
10:         Next i

            Utility_ErrPos = "07:ArmaturenDaten"
            ' FD= pass (FA= for ASTM). Unlike SM=, every matching line up to the next "[" line
            ' fills the next 30-wide slot, so values keep their file order. Twenty lines fill 104
            ' to 723, and a 21st would be written from 724, the first UD slot.
            For i = 0 To z2
                spos_nennweite = spos_FD
                For k = 0 To UBound(armaanschluss)
                    z = RTrim(UCase(armaanschluss(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armaanschluss)
                            If norm = "DIN" Then
                                pos = InStr(UCase(armaanschluss(j)), "FD=", CompareMethod.Binary)
                            End If
                            If norm = "ASTM" Then
                                pos = InStr(UCase(armaanschluss(j)), "FA=", CompareMethod.Binary)
                            End If
                            pos1 = InStr(UCase(armaanschluss(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armaanschluss(j), pos + 3))
                                wert_nennweite = RTrim(z)
                                Mid(VDATEN(i), spos_nennweite, laenge_FD) = wert_nennweite
                                spos_nennweite = spos_nennweite + laenge_FD + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 11
                            End If
                        Next j
                    End If
                Next k
11:         Next i

            Utility_ErrPos = "08:ArmaturenDaten"
            ' UD= (UA= for ASTM) values fill the 10-wide slots from 724 in order, twenty slots in
            ' all.
            For i = 0 To z2
                spos_nennweite = spos_UD
                For k = 0 To UBound(armaanschluss)
                    z = RTrim(UCase(armaanschluss(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armaanschluss)
                            If norm = "DIN" Then
                                pos = InStr(UCase(armaanschluss(j)), "UD=", CompareMethod.Binary)
                            End If
                            If norm = "ASTM" Then
                                pos = InStr(UCase(armaanschluss(j)), "UA=", CompareMethod.Binary)
                            End If
                            pos1 = InStr(UCase(armaanschluss(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armaanschluss(j), pos + 3))
                                wert_inch = RTrim(z)
                                Mid(VDATEN(i), spos_nennweite, laenge_UD) = wert_inch
                                spos_nennweite = spos_nennweite + laenge_UD + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 12
                            End If
                        Next j
                    End If
                Next k
12:         Next i

            Utility_ErrPos = "09:ArmaturenDaten"
            ' SD= (SA= for ASTM) values fill the 30-wide slots from 944 in order; this area has
            ' thirty slots.
            For i = 0 To z2
                spos_nennweite = spos_SD
                For k = 0 To UBound(armaanschluss)
                    z = RTrim(UCase(armaanschluss(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armaanschluss)
                            If norm = "DIN" Then
                                pos = InStr(UCase(armaanschluss(j)), "SD=", CompareMethod.Binary)
                            End If
                            If norm = "ASTM" Then
                                pos = InStr(UCase(armaanschluss(j)), "SA=", CompareMethod.Binary)
                            End If
                            pos1 = InStr(UCase(armaanschluss(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armaanschluss(j), pos + 3))
                                wert_sg = RTrim(z)
                                Mid(VDATEN(i), spos_nennweite, laenge_SD) = wert_sg
                                spos_nennweite = spos_nennweite + laenge_SD + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 13
                            End If
                        Next j
                    End If
                Next k
13:         Next i

            Utility_ErrPos = "10:ArmaturenDaten"
            ' K1= is read by fixed columns of the value, not by spaces. Characters 1-10, 11-20 and
            ' 21-30 go to positions 38 (5 wide), 96 (7 wide) and 44 (5 wide). A blank third column
            ' becomes 3E+33, and only the first K1= line in the block counts.
            For i = 0 To z2
                For k = 0 To UBound(armakonstruktion)
                    z = RTrim(UCase(armakonstruktion(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armakonstruktion)
                            pos = InStr(UCase(armakonstruktion(j)), "K1=", CompareMethod.Binary)
                            pos1 = InStr(UCase(armakonstruktion(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armakonstruktion(j), pos + 3))
                                pos2 = InStr(z, " ", CompareMethod.Binary)
                                wert_cv = Trim(Mid(z, 1, 10))
                                wert_cp = Trim(Mid(z, 11, 10))
                                wert_b1 = Trim(Mid(z, 21, 10))
                                Mid(VDATEN(i), 38, 5) = wert_cv
                                Mid(VDATEN(i), 96, 7) = wert_cp
                                If wert_b1 = "" Then
                                    wert_b1 = "3E+33"
                                End If
                                Mid(VDATEN(i), 44, 5) = wert_b1
                                GoTo 14
                            End If
                            If pos1 > 0 Then
                                GoTo 14
                            End If
                        Next j
                    End If
                Next k
14:         Next i

            Utility_ErrPos = "11:ArmaturenDaten"
            ' Each AA= line contributes characters 21 to 30 of its value, of which the first three
            ' fit the next ### slot. Slots start at 56 and step by 4, ten in all.
            For i = 0 To z2
                spos_nennweite = spos_AA
                For k = 0 To UBound(armakonstruktion)
                    z = RTrim(UCase(armakonstruktion(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armakonstruktion)
                            pos = InStr(UCase(armakonstruktion(j)), "AA=", CompareMethod.Binary)
                            pos1 = InStr(UCase(armakonstruktion(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armakonstruktion(j), pos + 3))
                                wert_d0 = Trim(Mid(z, 21, 10))
                                Mid(VDATEN(i), spos_nennweite, laenge_AA) = wert_d0
                                spos_nennweite = spos_nennweite + laenge_AA + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 15
                            End If
                        Next j
                    End If
                Next k
15:         Next i

            Utility_ErrPos = "12:ArmaturenDaten"
            ' Same slot logic as AA=, writing into the ten 3-wide A1 slots from 1885.
            For i = 0 To z2
                spos_nennweite = spos_A1
                For k = 0 To UBound(armakonstruktion)
                    z = RTrim(UCase(armakonstruktion(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armakonstruktion)
                            pos = InStr(UCase(armakonstruktion(j)), "A1=", CompareMethod.Binary)
                            pos1 = InStr(UCase(armakonstruktion(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armakonstruktion(j), pos + 3))
                                wert_d0 = Trim(Mid(z, 21, 10))
                                Mid(VDATEN(i), spos_nennweite, laenge_A1) = wert_d0
                                spos_nennweite = spos_nennweite + laenge_A1 + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 16
                            End If
                        Next j
                    End If
                Next k
16:         Next i

            Utility_ErrPos = "13:ArmaturenDaten"
            ' MD= (MA= for ASTM) values fill the 30-wide slots from 1925 in order, ten slots in
            ' all.
            For i = 0 To z2
                spos_nennweite = spos_MD
                For k = 0 To UBound(armaanschluss)
                    z = RTrim(UCase(armaanschluss(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armaanschluss)
                            If norm = "DIN" Then
                                pos = InStr(UCase(armaanschluss(j)), "MD=", CompareMethod.Binary)
                            End If
                            If norm = "ASTM" Then
                                pos = InStr(UCase(armaanschluss(j)), "MA=", CompareMethod.Binary)
                            End If
                            pos1 = InStr(UCase(armaanschluss(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armaanschluss(j), pos + 3))
                                wert_sg = RTrim(z)
                                Mid(VDATEN(i), spos_nennweite, laenge_MD) = wert_sg
                                spos_nennweite = spos_nennweite + laenge_MD + 1
                            End If
                            If pos1 > 0 Then
                                GoTo 17
                            End If
                        Next j
                    End If
                Next k
17:         Next i

            Utility_ErrPos = "14:ArmaturenDaten"
            ' Only the first B1= line counts. Characters 51 to 60 of its value, starting at gr152,
            ' are written into the 10-wide B1 field at 2256.
            For i = 0 To z2
                For k = 0 To UBound(armakonstruktion)
                    z = RTrim(UCase(armakonstruktion(k)))
                    If mfabrikat(i) = z Then
                        For j = k + 1 To UBound(armakonstruktion)
                            pos = InStr(UCase(armakonstruktion(j)), "B1=", CompareMethod.Binary)
                            pos1 = InStr(UCase(armakonstruktion(j)), "[", CompareMethod.Binary)
                            If pos > 0 Then
                                z = RTrim(Mid(armakonstruktion(j), pos + 3))
                                pos2 = InStr(z, " ", CompareMethod.Binary)
                                wert_3 = Trim(Mid(z, gr152, 10))
                                Mid(VDATEN(i), spos_B1, laenge_B1) = wert_3
                                GoTo 18
                            End If
                            If pos1 > 0 Then
                                GoTo 18
                            End If
                        Next j
                    End If
                Next k
18:         Next i

            ' The record file is written only when z2 > 0, that is, with at least two records.
            ' Each line is padded and cut to exactly 2500 characters, and Output mode replaces any
            ' earlier file. DIN and ASTM write the same way to the file from ArmaturenDateienTmp.
            If norm = "DIN" Then
                If z2 > 0 Then
                    Utility_ErrPos = "94:ArmaturenDaten"
                    anzahl = FreeFile()
                    FileOpen(anzahl, datei, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
                    Utility_ErrPos = "95:ArmaturenDaten"
                    For i = 0 To z2
                        PrintLine(anzahl, Mid(VDATEN(i) + Space(2500), 1, 2500))
                    Next i
                    Utility_ErrPos = "96:ArmaturenDaten"
                    FileClose(anzahl)
                End If
            End If
            If norm = "ASTM" Then
                If z2 > 0 Then
                    Utility_ErrPos = "97:ArmaturenDaten"
                    anzahl = FreeFile()
                    FileOpen(anzahl, datei, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
                    Utility_ErrPos = "98:ArmaturenDaten"
                    For i = 0 To z2
                        PrintLine(anzahl, Mid(VDATEN(i) + Space(2500), 1, 2500))
                    Next i
                    Utility_ErrPos = "99:ArmaturenDaten"
                    FileClose(anzahl)
                End If
            End If


        End If


' Reached on normal completion and through Resume. Error handling is switched off before closing,
' so a failure here goes to the caller; the local mfabrikat list is then released.
FEHLER:
        On Error GoTo 0
        FileClose(anzahl)
        Erase mfabrikat
        Exit Sub

' Shows the message, passes the error number to fehler and resumes at FEHLER, which closes the
' file.
ERRORHANDLING:
        fehler = Err.Number
        Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
        Utility_Meldung = MDIALOG(2, 61) + Utility_NL
        ' Only the SM= pass sets spos_anschluss, so an error in a later pass reports z2 + 1, the
        ' record count, rather than the failing record.
        Utility_Meldung = Utility_Meldung + Utility_NL + MDIALOG(2, 62) + Format(spos_anschluss, "###") + Utility_NL
        Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)

        Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        Resume FEHLER

    End Sub

    ''' <summary>
    ''' Fills output arguments according to was, compared case-insensitively. NORM sets a0 to DIN or
    ''' ASTM from bau.form2_Norm and leaves a0 unchanged for anything else. ZERLEGEN splits
    ''' bau.form2_armaturintern and ZERLEGEN_1 splits bau.form2_armaturgewaehlt into space-separated
    ''' tokens a0, a1, a2, a3 and a5, and clears a4. Any other value of was changes nothing.
    ''' </summary>
    Public Sub ZerlegenArmatur(ByVal was As String, ByRef a0 As String, ByRef a1 As String, ByRef a2 As String, ByRef a3 As String, ByRef a4 As String, ByRef a5 As String)

        Dim farmatur As String, iarmatur As String, ikonstruktion As Integer
        Dim rest As String, pos As Integer

        was = UCase(was)
        farmatur = LTrim(bau.form2_armaturgewaehlt)
        iarmatur = LTrim(bau.form2_armaturintern)
        ikonstruktion = bau.form2_ikonstruktion


        If was = "NORM" Then
            If UCase(Trim(bau.form2_Norm)) = "DIN" Then
                a0 = "DIN"
            ElseIf UCase(Trim(bau.form2_Norm)) = "ASTM" Then
                a0 = "ASTM"
            End If
        ElseIf was = "ZERLEGEN" Or was = "ZERLEGEN_1" Then
            ' Each token must be followed by a space, including the fifth; extra spaces between
            ' tokens are dropped by the LTrim after each cut. Example: "ab 1 2 3 4 " gives a0
            ' "AB", a1 "1", a2 "2", a3 "3" and a5 "4".
            rest = iarmatur
            If was = "ZERLEGEN_1" Then
                rest = farmatur
            End If
            a4 = ""
            'A0
            pos = InStr(rest, " ", CompareMethod.Binary)
            ' Only a0 is uppercased, and only a0 and a3 are trimmed. a1, a2 and a5 are taken
            ' exactly as cut.
            a0 = UCase(Trim(Mid(rest, 1, pos - 1)))
            rest = LTrim(Mid(rest, pos + 1))

            'A1
            pos = InStr(rest, " ", CompareMethod.Binary)
            a1 = Mid(rest, 1, pos - 1)
            rest = LTrim(Mid(rest, pos + 1))

            'A2
            pos = InStr(rest, " ", CompareMethod.Binary)
            a2 = Mid(rest, 1, pos - 1)
            rest = LTrim(Mid(rest, pos + 1))

            'A3
            pos = InStr(rest, " ", CompareMethod.Binary)
            a3 = Trim(Mid(rest, 1, pos - 1))
            rest = LTrim(Mid(rest, pos + 1))

            'A5
            pos = InStr(rest, " ", CompareMethod.Binary)
            a5 = Mid(rest, 1, pos - 1)
            rest = LTrim(Mid(rest, pos + 1))
        End If
    End Sub
    ''' <summary>
    ''' Loads a semicolon-separated file into ListView C, one item per line, and reports failure
    ''' through fehler. aktion 0 also shows an error dialog; any other value only adds an error row.
    ''' Each item's text is a section tag and its subitems are the line's fields, which the
    ''' AusDatenpool procedures then read.
    ''' </summary>
    Public Sub DatenpoolArmaturAntriebGetriebeDATEN(ByVal aktion As Integer, ByRef fehler As Integer, ByVal datei1 As String, ByVal C As ListView)
        Dim limit As Integer, anzahl As Integer, k As Integer, sZeile As String
        Dim pos As Integer, txt As String
        Dim s(99) As String


        Utility_ErrPos = "01:DatenpoolArmaturAntriebGetriebeDATEN"
        fehler = 0
        ' The list is cleared first, so rows from an earlier file never mix with this one. On an
        ' error, the rows added so far stay.
        C.Items.Clear()

        Try
            anzahl = FreeFile()
            FileOpen(anzahl, datei1, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Do While Not EOF(anzahl)
                sZeile = LineInput(anzahl)
                Dim q() As String
                q = Split(sZeile, ";")
                ' A line starting with ten asterisks sets the tag: after UTILITYStringReplace is
                ' called with the marker and the line, the trimmed line becomes txt. That text is
                ' the item text for this line and every following line until the next marker line.
                ' q was split before this step, so the marker line's fields come from its original
                ' text.
                If Mid(sZeile, 1, 10) = "**********" Then
                    UTILITYStringReplace("**********", "", sZeile)
                    txt = Trim(sZeile)
                End If
                ' s is cleared for each line, so a line with fewer fields shows empty trailing
                ' fields. Fields past index 99 are dropped; only s(0) to s(58) are shown.
                Array.Clear(s, 0, s.Length)
                limit = UBound(q)
                If limit > 99 Then limit = 99
                For k = 0 To limit
                    s(k) = q(k)
                Next k
                ' Subitem 0 is the item text, so field k of a line is SubItems(k + 1). The
                ' AusDatenpool procedures read field 0 as SubItems(1) and fields 1 to 3 as
                ' SubItems(2) to SubItems(4).
                Dim eintrag As New ListViewItem(txt, 0)
                eintrag.SubItems.Add(s(0))
                eintrag.SubItems.Add(s(1))
                eintrag.SubItems.Add(s(2))
                eintrag.SubItems.Add(s(3))
                eintrag.SubItems.Add(s(4))
                eintrag.SubItems.Add(s(5))
                eintrag.SubItems.Add(s(6))
                eintrag.SubItems.Add(s(7))
                eintrag.SubItems.Add(s(8))
                eintrag.SubItems.Add(s(9))
                eintrag.SubItems.Add(s(10))
                eintrag.SubItems.Add(s(11))
                eintrag.SubItems.Add(s(12))
                eintrag.SubItems.Add(s(13))
                eintrag.SubItems.Add(s(14))
                eintrag.SubItems.Add(s(15))
                eintrag.SubItems.Add(s(16))
                eintrag.SubItems.Add(s(17))
                eintrag.SubItems.Add(s(18))
                eintrag.SubItems.Add(s(19))
                eintrag.SubItems.Add(s(20))
                eintrag.SubItems.Add(s(21))
                eintrag.SubItems.Add(s(22))
                eintrag.SubItems.Add(s(23))
                eintrag.SubItems.Add(s(24))
                eintrag.SubItems.Add(s(25))
                eintrag.SubItems.Add(s(26))
                eintrag.SubItems.Add(s(27))
                eintrag.SubItems.Add(s(28))
                eintrag.SubItems.Add(s(29))
                eintrag.SubItems.Add(s(30))
                eintrag.SubItems.Add(s(31))
                eintrag.SubItems.Add(s(32))
                eintrag.SubItems.Add(s(33))
                eintrag.SubItems.Add(s(34))
                eintrag.SubItems.Add(s(35))
                eintrag.SubItems.Add(s(36))
                eintrag.SubItems.Add(s(37))
                eintrag.SubItems.Add(s(38))
                eintrag.SubItems.Add(s(39))
                eintrag.SubItems.Add(s(40))
                eintrag.SubItems.Add(s(41))
                eintrag.SubItems.Add(s(42))
                eintrag.SubItems.Add(s(43))
                eintrag.SubItems.Add(s(44))
                eintrag.SubItems.Add(s(45))
                eintrag.SubItems.Add(s(46))
                eintrag.SubItems.Add(s(47))
                eintrag.SubItems.Add(s(48))
                eintrag.SubItems.Add(s(49))
                eintrag.SubItems.Add(s(50))
                eintrag.SubItems.Add(s(51))
                eintrag.SubItems.Add(s(52))
                eintrag.SubItems.Add(s(53))
                eintrag.SubItems.Add(s(54))
                eintrag.SubItems.Add(s(55))
                eintrag.SubItems.Add(s(56))
                eintrag.SubItems.Add(s(57))
                eintrag.SubItems.Add(s(58))
                C.Items.AddRange(New ListViewItem() {eintrag})
            Loop
        Catch ex As Exception
            ' Inside Catch, Err reflects the caught exception, so fehler gets its number.
            fehler = Err.Number
            Utility_Titel = UDIALOG(0, 0) + " [" + Utility_ErrPos + "]"
            Utility_Meldung = MDIALOG(1, 9) + datei1 + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
            If aktion = 0 Then Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            Utility_Meldung = "ERROR : " + datei1 + " , " + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
            ' The error text is added as a row, and column 0 is widened to fit it; Width -1 sizes
            ' the column to its longest item.
            C.Items.Add(Utility_Meldung)
            C.Columns(0).Width = -1
        End Try
        ' Closing happens in a separate Try with errors ignored, so it also runs when FileOpen
        ' itself failed.
        Try
            FileClose(anzahl)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Refills LB with the rows of C tagged SF whose field 0 is OK. Each entry is field 1, padded
    ''' or cut to CLAb (10) characters, followed by field 2 when sprache is D or field 3 when it is
    ''' E. Tags are compared trimmed and uppercased, and scanning stops at the first row tagged EOB.
    ''' </summary>
    Public Sub AusDatenpoolAntriebSF(ByVal fabrikat As String, ByVal sprache As String, ByVal LB As ListBox, ByVal C As ListView)
        Dim i As Integer, limit As Integer, k As Integer
        Dim kennz As String, bez As String
        Dim kurzbez As String, spalte As String
        Dim d3 As String, d4 As String, daten As String

        ' With On Error Resume Next a failing statement is skipped. A row with fewer subitems
        ' therefore keeps the previous row's values in the variables it could not read.
        On Error Resume Next
        Utility_ErrPos = "01:AusDatenpoolAntriebSF"
        k = 0
        LB.Items.Clear()

        Dim lk As Integer = CLAb
        limit = C.Items.Count - 1
        For i = 0 To limit
            kennz = UCase(Trim(C.Items(i).Text))
            fabrikat = UCase(Trim(C.Items(i).SubItems(1).Text))
            kurzbez = Trim(C.Items(i).SubItems(2).Text)
            d3 = Trim(C.Items(i).SubItems(3).Text)
            d4 = Trim(C.Items(i).SubItems(4).Text)
            If kennz = "SF" And fabrikat = "OK" Then
                ' Example: short name "AB" becomes "AB" plus eight spaces, so the texts line up
                ' after a 10-character column. Longer names are cut to 10. For a sprache other
                ' than D or E, daten is never assigned and only the label is added.
                spalte = Mid(kurzbez + Space(lk), 1, lk)
                If sprache = "D" Then
                    daten = d3
                End If
                If sprache = "E" Then
                    daten = d4
                End If
                LB.Items.Add(spalte + daten)
            End If
            ' The EOB test comes after the tag test, so no row after the EOB-tagged one is read.
            If kennz = "EOB" Then
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Works like AusDatenpoolAntriebSF but selects rows tagged AN, and sets the same
    ''' Utility_ErrPos tag as that procedure.
    ''' </summary>
    Public Sub AusDatenpoolAntriebAnschluss(ByVal fabrikat As String, ByVal sprache As String, ByVal LB As ListBox, ByVal C As ListView)
        Dim i As Integer, limit As Integer, k As Integer
        Dim kennz As String, bez As String
        Dim kurzbez As String, spalte As String
        Dim d3 As String, d4 As String, daten As String

        On Error Resume Next
        Utility_ErrPos = "01:AusDatenpoolAntriebSF"
        k = 0
        LB.Items.Clear()

        Dim lk As Integer = CLAb
        limit = C.Items.Count - 1
        For i = 0 To limit
            kennz = UCase(Trim(C.Items(i).Text))
            fabrikat = UCase(Trim(C.Items(i).SubItems(1).Text))
            kurzbez = Trim(C.Items(i).SubItems(2).Text)
            d3 = Trim(C.Items(i).SubItems(3).Text)
            d4 = Trim(C.Items(i).SubItems(4).Text)
            If kennz = "AN" And fabrikat = "OK" Then
                spalte = Mid(kurzbez + Space(lk), 1, lk)
                If sprache = "D" Then
                    daten = d3
                End If
                If sprache = "E" Then
                    daten = d4
                End If
                LB.Items.Add(spalte + daten)
            End If
            If kennz = "EOB" Then
                Exit For
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Works like AusDatenpoolAntriebSF but selects rows tagged SN, with the same padding, language
    ''' choice and EOB stop.
    ''' </summary>
    Public Sub AusDatenpoolAntriebGetriebeSN(ByVal fabrikat As String, ByVal sprache As String, ByVal LB As ListBox, ByVal C As ListView)
        Dim i As Integer, limit As Integer, k As Integer
        Dim kennz As String, bez As String
        Dim kurzbez As String, spalte As String
        Dim d3 As String, d4 As String, daten As String

        On Error Resume Next
        Utility_ErrPos = "01:AusDatenpoolAntriebGetriebeSN"
        k = 0
        LB.Items.Clear()

        Dim lk As Integer = CLAb
        limit = C.Items.Count - 1
        For i = 0 To limit
            kennz = UCase(Trim(C.Items(i).Text))
            fabrikat = UCase(Trim(C.Items(i).SubItems(1).Text))
            kurzbez = Trim(C.Items(i).SubItems(2).Text)
            d3 = Trim(C.Items(i).SubItems(3).Text)
            d4 = Trim(C.Items(i).SubItems(4).Text)
            If kennz = "SN" And fabrikat = "OK" Then
                spalte = Mid(kurzbez + Space(lk), 1, lk)
                If sprache = "D" Then
                    daten = d3
                End If
                If sprache = "E" Then
                    daten = d4
                End If
                LB.Items.Add(spalte + daten)
            End If
            If kennz = "EOB" Then
                Exit For
            End If
        Next i
    End Sub
End Module
