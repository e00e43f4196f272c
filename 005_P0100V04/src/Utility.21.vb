Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices

Partial Module Utility

#Region "Deklarationen"


    ' POPUP'S

    ' UDIALOG

    ' FEHLERBEHANDLUNG

#End Region

#Region "Max und Min Werte ermitteln"

    ' /// <summary>
    ' /// Max Wert eines Feldes ermitteln
    ' /// </summary>
    ' /// <param name="feld"></param>
    ' /// <param name="groesse"></param>
    ' /// <param name="max"> der MAXIMALWERT</param>
    ' /// <param name="pos"> die POSITION, an der der Maximal-Wert steht</param>
    ' /// <returns></returns>
    ' /// <remarks></remarks>
    Public Function UTILITYMaxWert(ByVal feld() As Single, ByVal groesse As Integer, ByRef max As Single, ByRef pos As Integer) As Single

        '/////// INPUT PARAMETER //////////////////
        ' ULONG * feld          Zeiger auf das Eingabefeld
        ' USHORT groesse       Elemente des Eingabefeldes

        '//////// OUTPUT PARAMETER /////////////////
        ' USHORT * pos         Position / Index des Maximalen Wertes
        ' FLOAT * max          maximaler Wert

        '//////// RÜCKGABEWERT /////////////////
        '                         immer 0.00

        Dim ret As Single
        Dim i, j As Integer
        Dim eval As Single

        ' The loop bound is inclusive, so feld must hold at least groesse + 1 elements. Index
        ' groesse is read as well.
        ret = 0.0

        ' Max und Position auf den ersten Feldwert setzen (aber keine 3e+33 - Werte)
        For i = 0 To groesse
            eval = feld(i)
            If eval <> 3.0E+33F Then
                max = eval
                pos = i
                Exit For
            End If
        Next i

        ' The scan resumes at the first usable index and compares it with itself once. If every
        ' entry is 3.0E+33, i ends at groesse + 1, this loop does not run, and max and pos keep
        ' whatever the caller passed in.
        For j = i To groesse
            eval = feld(j)
            If eval <> 3.0E+33F Then
                ' The strict comparison keeps the first position on ties. Example: feld = {2, 5,
                ' 5}, groesse = 2 gives max = 5, pos = 1.
                If eval > max Then
                    max = eval
                    pos = j
                End If
            End If
        Next j

        ' The return value is always 0. The results are only in max and pos.
        Return ret

    End Function


    ' /// <summary>
    ' /// Wert aus feld[0] -> feld[n] suchen, der der Kleinste ist
    ' /// </summary>
    ' /// <param name="feld">  z.B. char-zeiger oder float-zeiger</param>
    ' /// <param name="groesse"> Eintraege in Feld</param>
    ' /// <param name="min"> Output: Wert in Feld mit dem kleinsten Wert</param>
    ' /// <param name="pos"> Output: Index im Feld an der das kleinste steht</param>
    ' /// <returns></returns>
    ' /// <remarks></remarks>
    Public Function UTILITYMinWert(ByVal feld() As Single, ByVal groesse As Integer, ByRef min As Single, ByRef pos As Integer) As Single

        '/////// INPUT PARAMETER //////////////////
        ' ULONG * feld          Zeiger auf das Eingabefeld
        ' USHORT groesse       Elemente des Eingabefeldes

        '//////// OUTPUT PARAMETER /////////////////
        ' USHORT * pos         Position / Index des Minimalen Wertes
        ' FLOAT * min          minimaler Wert

        '//////// RÜCKGABEWERT /////////////////
        '                         immer 0.00

        Dim ret As Single
        Dim i, j As Integer
        Dim eval As Single


        ret = 0.0

        For i = 0 To groesse
            eval = feld(i)
            If eval <> 3.0E+33F Then
                min = eval
                pos = i
                Exit For
            End If
        Next i

        For j = i To groesse
            eval = feld(j)

            If eval <> 3.0E+33F Then
                If eval < min Then
                    min = eval
                    pos = j
                End If
            End If

        Next j

        ' The return value is always 0. The results are only in min and pos.
        Return ret

    End Function

#End Region


#Region "Starte Pdf"

    ' File *.pdf als e-book automatisch öffnen (als *.pdf-Extension auf Win-System registiert)
    ' eBook erfordert Extension *.pdf > wird auf dem Win-System unter den Dateierweiterungen automatisch bei Adobereader-Installation registriert.

    Public Sub UTILITYPDFStarten(ByVal Datei As String)

        Dim p As Process

        Try

            Utility_ErrPos = "01:UTILITYPDFStarten"

            p = New Process()
            p.StartInfo.FileName = Datei
            ' The "Open" verb relies on the shell association for the file type, so no viewer
            ' executable is named here.
            p.StartInfo.Verb = "Open"
            p.StartInfo.CreateNoWindow = False
            p.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            p.Start()

            Utility_ErrPos = "02:UTILITYPDFStarten"

        Catch ex As Exception

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        ' This is set on both the success and the error path.
        Utility_ErrPos = "99:UTILITYPDFStarten"

    End Sub


#End Region

#Region "DEBUGGER-Ausgabe mit Einzug oder Rückzug"

    Public Sub UTILITYDebugAusgabe(ByVal TW As TextWriterTraceListener, ByVal Ausgabe As String, Optional ByVal EinzugVorAusgabe As Integer = 0, Optional ByVal RueckzugNachAusgabe As Integer = 0, Optional ByVal BufferSchreiben As Integer = 0)

        '/////// INPUT PARAMETER //////////////////

        ' UTILITY_Log            In / Out
        ' Ausgabe                Ausgabe als String
        ' Einzug                 bei allen folgenden Ausgaben
        ' Rückzug                nach mir & allen folgenden Ausgaben

        '//////// OUTPUT PARAMETER /////////////////

        '//////// RÜCKGABEWERT /////////////////

        Dim i As Integer
        Dim TestOhneEinzugDebug As Boolean

        ' With Utility_DebugLog at 0, nothing is written and the indent is not changed.
        If Utility_DebugLog = 0 Then Exit Sub

        TestOhneEinzugDebug = False

        '00.00.00)  FORM TestOhneEinzugDebug
        '--------------------------------------------
        If Mid(Utility_ProgName, 1, 5) = "P0102" Then TestOhneEinzugDebug = True
        If Mid(Utility_ProgName, 1, 5) = "P0104" Then TestOhneEinzugDebug = True
        If Mid(Utility_ProgName, 1, 5) = "P0108" Then TestOhneEinzugDebug = True

        ' For P0102, P0104 and P0108, the indent is set on TW as absolute levels. For all other
        ' programs it is stepped through Debug.Indent and Debug.Unindent, which change the shared
        ' trace indent level rather than TW directly.
        If TestOhneEinzugDebug = True Then

            Try

                ' ohne Einzug debuggen

                TW.IndentLevel = EinzugVorAusgabe

                Ausgabe = Ausgabe

                If Ausgabe <> "" Then
                    TW.WriteLine(Ausgabe)
                End If

                TW.IndentLevel = RueckzugNachAusgabe

                ' BufferSchreiben is compared with True (-1), so only -1 flushes; 1 does not.
                ' Errors while writing are swallowed.
                If BufferSchreiben = True Then TW.Flush()

            Catch

            End Try

        Else

            Try

                '01.00.00)mit Einzug debuggen
                '----------------------------
                For i = 1 To EinzugVorAusgabe
                    Debug.Indent()
                Next i

                Ausgabe = Ausgabe
                If Ausgabe <> "" Then
                    TW.WriteLine(Ausgabe)
                End If

                For i = 1 To RueckzugNachAusgabe
                    Debug.Unindent()
                Next i

                If BufferSchreiben = True Then TW.Flush()

            Catch

            End Try

        End If

    End Sub

#End Region

#Region "Helptext aus POPUP.DAT lesen"

    ' 01 Utility_ErrPos setzen
    ' Text aus Buffer UTILITY_PopupBuffer lesen
    ' 99 Utility_ErrPos setzen lesen

    Public Sub UTILITYPopupHelptextBufferLesen()

        '/////// INPUT PARAMETER //////////////////

        ' KEY:          [Gruppe]-[Schluessel]-[*sprache*]
        ' z.B. [MAIN]-[ERROR_BABSY32.INI]-DEU
        ' Gruppe        MAIN
        ' Schluessel    ERROR_BABSY32.INI
        ' *sprache*     DEU

        '//////// OUTPUT PARAMETER /////////////////
        '//////// RÜCKGABEWERT /////////////////
        ' Funktion wird genullt zurückgegeben, wenn kein Helptext vorhanden

        '//////// GLOBALE Variablen gefüllt /////////////////
        ' UTILITY_PopupBuffer()
        ' UTILITY_PopupBufferGeladen
        ' UTILITY_PopupBufferAnzahl

        Dim i As Integer
        Dim ff As Integer

        Dim Dat As String
        Dim GefundenerString As String
        Dim GefundeneSprache As String

        On Error Resume Next

        Dat = ""
        GefundenerString = ""
        GefundeneSprache = ""

        Dat = Utility_ProgPfadSystemHilfe & Utility_ProgName_OhneEndung & "POPUP.TXT"

        If Utility_Sprache = 1 Then
            GefundeneSprache = "DEU"
        End If

        If Utility_Sprache = 2 Then
            GefundeneSprache = "ENG"
        End If

        If UTILITYFindeDatei(Dat, "") Then

            If UTILITY_PopupBufferGeladen = 0 Then

                ' The flag is an Integer set to True (-1). The file is read only while it is still
                ' 0, so later calls keep the first buffer.
                UTILITY_PopupBufferGeladen = True

                ff = FreeFile()

                ' UTILITY_PopupBuffer must already be sized for every stored line. This routine
                ' writes into it by index without resizing it.
                FileOpen(ff, Dat, OpenMode.Input, OpenAccess.Read)

                i = 0

                Do While Not EOF(ff)

                    GefundenerString = LineInput(ff)

                    ' Kommentare ';' Zeilen leerzeilen verwerfen

                    Dim fd As Integer = 0

                LabelLeerKommentarLoop1:

                    ' Continue Do here restarts the outer loop. Blank lines and lines starting
                    ' with ";" are never stored.
                    If Trim(GefundenerString) = "" Then Continue Do
                    If Mid(GefundenerString, 1, 1) = ";" Then Continue Do

                    ' Nach [MAIN]-[ERROR_BABSY32.INI]-DEU  suchen
                    '------------------------------------------

                    If InStr(GefundenerString, "-" & GefundeneSprache & "]") > 0 Then
                        ' und ab da den String + einen Leerstring ins Feld eintragen
                        fd = -1
                    End If

                    ' fd is reinitialised to 0 on every pass of the outer loop. It becomes -1
                    ' (True) only when the line contains "-" plus the language tag plus "]". With
                    ' Utility_Sprache other than 1 or 2 the tag is empty, and the search is for
                    ' "-]".
                    If fd = True Then

                        ' wenn gefunden, hier etwas schreiben
                        '------------------------------------
                        UTILITY_PopupBuffer(i) = GefundenerString
                        i = i + 1

                        Do While Not EOF(ff)

                            GefundenerString = LineInput(ff)

                            ' Kommentare ';' Zeilen / Leerzeilen verwerfen

                            If Trim(GefundenerString) = "" Then Continue Do
                            If Mid(GefundenerString, 1, 1) = ";" Then Continue Do

                            UTILITY_PopupBuffer(i) = GefundenerString

                            i = i + 1

                            ' The "{EOB}" line itself is stored before the block ends. The reader
                            ' below relies on it as the end marker.
                            If GefundenerString = "{EOB}" Then
                                Exit Do
                            End If

                        Loop

                    End If

                Loop

                FileClose(ff)

                ' UTILITY_PopupBufferAnzahl holds the last used index, not the count. Example: 3
                ' stored lines give 2. Callers loop 0 To Anzahl.
                UTILITY_PopupBufferAnzahl = i - 1

            End If

        Else

            ' A missing file only zeroes the index. The buffer contents and the loaded flag are
            ' left unchanged.
            UTILITY_PopupBufferAnzahl = 0

        End If

    End Sub

    ' Helptext über "Utility_PopupHelptext" aus dem Buffer "Utility_PopupLaden" lesen
    '---------------------------------------------------------------------------------
    ' 01 Utility_ErrPos setzen
    ' Text aus Buffer nach Key durchsuchen
    ' wenn Text gefunden den Text übergeben
    ' 99 Utility_ErrPos setzen lesen

    Public Function UTILITYPopupHelptextLesen(ByVal Gruppe As String, ByVal Schluessel As String, ByVal Sprache As String, ByRef HelpText As String) As Integer

        '/////// INPUT PARAMETER //////////////////
        ' Gruppe
        ' Schluessel
        ' gewünschte Sprache

        '//////// OUTPUT PARAMETER /////////////////
        '//////// RÜCKGABEWERT /////////////////
        ' Funktion:             -1 Fehlerfrei
        '                        0 mit Fehler
        '                        0 wenn kein Helptext vorhanden und auch keine abweichende Sprache gefunden

        Dim i, j As Integer

        Dim GefundenerString As String
        Dim ZeilenString As String
        Dim KeyString As String

        Dim res As Integer

        GefundenerString = ""
        ZeilenString = ""
        KeyString = ""

        On Error Resume Next

LabelNochmal:

        Utility_ErrPos = "01:UTILITYPopupHelptextLesen"

        ' res is reset on each pass, so a successful DEU fallback returns True (-1).
        res = True
        Gruppe = UCase(Gruppe)
        Schluessel = UCase(Schluessel)
        Sprache = UCase(Sprache)

        ' The buffer line must equal this key exactly, after upper-casing the arguments. Example:
        ' "main", "error_babsy32.ini", "deu" gives "[MAIN-ERROR_BABSY32.INI-DEU]".
        KeyString = "[" & Gruppe & "-" & Schluessel & "-" & Sprache & "]"

        HelpText = ""

        Dim fd As Integer = 0

        i = 0

        For i = 0 To UTILITY_PopupBufferAnzahl

            GefundenerString = UTILITY_PopupBuffer(i)

            ' Kommentare ';' verwerfen
            If Mid(GefundenerString, 1, 1) = ";" Then Continue For

            If GefundenerString = KeyString Then fd = -1

            ' wenn gefunden
            '------------------------

            If fd = True Then

                ' Zeilen verketten
                For j = i + 1 To UTILITY_PopupBufferAnzahl

                    ZeilenString = UTILITY_PopupBuffer(j)
                    ' The first "{EOB}" after the key ends the text. Lines between the key and the
                    ' marker that start with ";" are left out.
                    If ZeilenString = "{EOB}" Then GoTo LabelTextGefunden
                    If Mid(ZeilenString, 1, 1) <> ";" Then HelpText = HelpText & ZeilenString & Utility_NL

                Next j

            End If

        Next i

LabelTextGefunden:

        '11.11.15) letzten \n definitiv löschen
        '-------------------------------------
        If Right(HelpText, 1) = Utility_NL Then
            ' Only one character is compared, so the trailing separator is removed only when
            ' Utility_NL is a single character.
            HelpText = Mid(HelpText, 1, Len(HelpText) - 1)
        End If

        KeyString = Trim(HelpText)
        ' KeyString is reused here only to test whether any text remains once separators are
        ' removed.
        UTILITYStringReplace(Utility_NL, "", KeyString)

        If Trim(KeyString) = "" Then

            HelpText = ""
            res = 0

        End If

        If Sprache <> "DEU" Then

            If Trim(HelpText) = "" Then
                Sprache = "DEU"
                ' A missing text in another language is retried once with "DEU". Since "DEU" never
                ' retries, there are at most two passes.
                GoTo LabelNochmal
            Else

            End If
        Else

        End If

        Utility_ErrPos = "99:UTILITYPopupHelptextLesen"

        Return res

    End Function

#End Region

#Region "GARANTIETEXT ZEIGEN"

    '/// <summary>
    '/// "BABSY32_Garantie" anzeigen (wenn es nicht schon angezeigt wurde)
    '/// In RichTextBox "RTB" wird Text aus .rtf-File geladen
    '/// </summary>
    '/// <param name="RTB">RichTextBox</param>
    '/// <returns></returns>
    '/// <remarks></remarks>
    Public Function UTILITYZeigeGarantietext(ByVal RTB As System.Windows.Forms.RichTextBox, ByVal woher As String) As Integer

        '/////// INPUT PARAMETER //////////////////
        ' woher                         "IMMERANZEIGEN"     Text immer anzeigen, wenn P0100 gestartet wird
        '                               "BABSY32"           Text nur anzeigen, wenn er nicht schon

        '//////// OUTPUT PARAMETER /////////////////
        '//////// RÜCKGABEWERT /////////////////
        '                               0       kein Fehler und schon gezeigt
        '                              -1       alles ok, aber noch nicht gezeigt            

        Dim res As Integer
        Dim dat As String

        Dim SprachKey As String
        Dim HeuteDatum As String
        Dim DatumAusReg As String

        Dim BabsyProgPfad As String
        Dim RichTextDatei As String
        Dim RichTextDateiSprache As String

        HeuteDatum = ""
        DatumAusReg = ""
        dat = ""
        SprachKey = ""

        woher = woher.ToUpper()

        ' Auswertung im Welvenor-Netz findet nur in P0100 statt
        If Utility_WelvenorNetz = True Then
            ' On the network, only "IMMERANZEIGEN" shows the text. Every other caller returns 0
            ' without touching the registry.
            If woher <> "IMMERANZEIGEN" Then
                res = False
                GoTo LabelEndeEinlesen

            End If
        Else
            ' Off the network, "BABSY32" is treated as "IMMERANZEIGEN". Only other woher values
            ' reach the once-per-day check.
            If woher = "BABSY32" Then
                woher = "IMMERANZEIGEN"
            End If
        End If

        Utility_ErrPos = "00:UTILITYZeigeGarantietext"

        res = -1

        If woher <> "IMMERANZEIGEN" Then

            ' Pruefen, ob heute bereits gezeigt?
            '-----------------------------------
            HeuteDatum = Format(Now, "dd.MM.yyyy")

            ' The woher value is the registry key under which the last display date is kept.
            UTILITYLeseVBREG("", woher, "Garantie", "", DatumAusReg)

            DatumAusReg = UCase(DatumAusReg)

            If Trim(DatumAusReg) <> "" Then
                ' The date is compared as "dd.MM.yyyy" text. A date written today suppresses the
                ' text and returns 0.
                If DatumAusReg = HeuteDatum Then
                    res = False
                    GoTo LabelKeinTextAnzeigen
                End If
            End If

        End If


        '16.08.07) Ab hier nur ("IMMERANZEIGEN" oder bei uns ist es Neuer Tag)
        '---------------------------------------------------------------------

        Utility_ErrPos = "01:UTILITYZeigeGarantietext"

        ' Richtige Sprache feststellen
        SprachKey = ""

        If Utility_Sprache = 1 Then
            SprachKey = "DE"
        End If

        If Utility_Sprache = 2 Then
            SprachKey = "EN"
        End If

        BabsyProgPfad = Utility_ProgPfadSystemHilfe

        RichTextDatei = BabsyProgPfad & "BABSY32_" & SprachKey & "_Garantie.RTF"

        Utility_ErrPos = "02:UTILITYZeigeGarantietext"

        ' wenn in eigener Sprache nicht vorhanden 
        If Not UTILITYFindeDatei(RichTextDatei, "") Then
            ' ggf. andere Sprache
            If SprachKey = "EN" Then
                ' The other language is tried once. If Utility_Sprache is neither 1 nor 2, the
                ' name becomes "BABSY32__Garantie.RTF" and no fallback applies.
                SprachKey = "DE"

            ElseIf SprachKey = "DE" Then

                SprachKey = "EN"
            End If

            RichTextDatei = BabsyProgPfad & "BABSY32_" & SprachKey & "_Garantie.RTF"

            ' With neither file present, res is 0. Execution still falls through to the date
            ' write, so the check is not repeated today.
            If Not UTILITYFindeDatei(RichTextDatei, "") Then
                res = 0
                GoTo LabelFehler
            End If

        End If

        ' Text im Bereich "RICHTEXTBOX" anzeigen. 
        ' Kein Editieren im Feld möglich
        ' Ich lade .rtf-Dateien
        '----------------------------------------
        RTB.WordWrap = True

        Utility_ErrPos = "03:UTILITYZeigeGarantietext"

        Try
            ' A load failure shows a message but leaves res at -1.
            RTB.LoadFile(RichTextDatei, RichTextBoxStreamType.RichText)
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

LabelFehler:

LabelKeinTextAnzeigen:
        '-----------------------------------

        Utility_ErrPos = "99:UTILITYZeigeGarantietext"

        ' The date is written on every path that passed the network check with a woher other than
        ' "IMMERANZEIGEN", including the already-shown and no-file paths.
        If woher <> "IMMERANZEIGEN" Then
            DatumAusReg = HeuteDatum
            UTILITYSchreibeVBREG("", woher, "Garantie", DatumAusReg)
        End If

LabelEndeEinlesen:

        Return res

    End Function

#End Region

#Region "Pfad in UNC umwandeln"

    '/// <summary>
    '/// Wandelt einen normalen Pfad "z:\daten\anwender in einen UNC-String um
    '/// Z:\MX03 wird zu: \\SERVER\Daten\MX03
    '/// </summary>
    '/// <param name="alocalpath">Normaler Systemstring:"Z:\MX03</param>
    '/// <param name="rueckgabe"> Z:\MX03 wird zu: \\SERVER\Daten\MX03</param>
    '/// <remarks></remarks>
    Private Sub UTILITYUncPath(ByVal aLocalPath As String, ByRef rueckgabe As String)

        Dim AufruferKey As String
        Dim d As DriveInfo

        Utility_ErrPos = "01:UTILITYUncPath"

        rueckgabe = ""
        ' This takes everything up to and including the first colon. Example: "Z:\MX03" gives
        ' "Z:". Without a colon it is "", and rueckgabe stays "".
        AufruferKey = aLocalPath.Substring(0, aLocalPath.IndexOf(":") + 1)

        If AufruferKey <> "" Then

            d = New DriveInfo(AufruferKey)
            If d.DriveType = System.IO.DriveType.Network Then
                Const capacity As Integer = 259
                Dim sb As New System.Text.StringBuilder(capacity)
                Dim iresult As Integer = WNetGetConnection(AufruferKey, sb, sb.Capacity)
                If iresult = 0 Then
                    Dim networkDrive As String = sb.ToString
                    ' Replace swaps every occurrence of the drive text in the path, not only the
                    ' leading one.
                    rueckgabe = aLocalPath.Replace(AufruferKey, networkDrive)
                Else
                    ' Results start with "E|" on an API error or "I|" for a non-network drive. A
                    ' successful UNC path has no prefix.
                    rueckgabe = "E|Failed with error :" & iresult
                End If
            Else
                rueckgabe = "I|" & AufruferKey & Chr(32) & "is not a network mapped path."
            End If

        End If

        Utility_ErrPos = "99:UTILITYUncPath"

        rueckgabe = Trim(rueckgabe)

    End Sub


#End Region

#Region "Formularübergreifende Control-Variable deklarieren"

    ' Sammelt alle Controls eines Formulars (auch die in Containern liegenden)

    Public Function CollectedControls(ByVal frmForm As System.Windows.Forms.Form) As System.Collections.ArrayList

        CollectedControls = New System.Collections.ArrayList

        ' The result is a flat list in depth-first order: each control comes before the controls
        ' it contains.
        Call AddContainedControls(frmForm, CollectedControls)

        '//###########################END
    End Function


    Private Sub AddContainedControls(ByVal Container As Control, ByVal CollControls As System.Collections.ArrayList)
        '###########################################################
        Dim Child As Control


        '###########################################################


        ' TRICK, WORKS WITH ALL FORMS AND ALL CONTROLS HAVING AN .NAME-Property
        For Each Child In Container.Controls
            ' The recursion goes as deep as the containers are nested.
            CollControls.Add(Child)

            ' Watch out for this recursion:
            ' ============================
            '
            AddContainedControls(Child, CollControls)


        Next Child

        '###########################END
    End Sub


#End Region

#Region "utility-Format-Funktion"

    '///<summary>
    '/// Darstellungsform der Werte angleichen
    '/// eine Art Format-Funktion, die für numerische Feldnamen mit "%" formatiert
    '/// Aus der Basic-Powerpoint-CBT-Entwicklung von 1992
    '///</summary>
    '///<remark></remark>
    Public Function UTILITYMyFormat(ByVal wert As Object, ByVal anz As Integer) As String

        ' Formatieren auf: "%"-Wert(in )
        ' rechts ausgerichtet und links mit Leerstellen aufgefüllt
        Dim widy As String

        If IsNumeric(wert) Then
            ' The value 3.0E+33 prints as anz spaces.
            If CSng(wert) = 3.0E+33F Then wert = ""
        End If

        widy = ""

        ' The value comes first and is padded with spaces on the right, then cut to anz
        ' characters. Example: 42 with anz 5 gives "42   ", and "123456" with anz 4 gives "1234".
        widy = Mid(CStr(wert) & Space(anz), 1, anz)

        UTILITYMyFormat = widy

    End Function

#End Region

#Region "Logdateien löschen"

    Public Sub UTILITYLoescheLogDateien(ByVal woher As String, Optional ByVal d1 As String = "", Optional ByVal d2 As String = "", Optional ByVal d3 As String = "", Optional ByVal d4 As String = "", Optional ByVal d5 As String = "", Optional ByVal d6 As String = "", Optional ByVal d7 As String = "", Optional ByVal d8 As String = "", Optional ByVal d9 As String = "", Optional ByVal d10 As String = "")

        woher = Trim(UCase(woher))

        Utility_ErrPos = "01:UTILITYLoescheLogDateien"

        ' One Try covers all ten paths, so the first failing delete stops the ones after it. Blank
        ' or missing paths are skipped.
        Try

            If Trim(d1) <> "" Then
                If UTILITYFindeDatei(d1, "") Then Kill(d1)
            End If
            If Trim(d2) <> "" Then
                If UTILITYFindeDatei(d2, "") Then Kill(d2)
            End If
            If Trim(d3) <> "" Then
                If UTILITYFindeDatei(d3, "") Then Kill(d3)
            End If
            If Trim(d4) <> "" Then
                If UTILITYFindeDatei(d4, "") Then Kill(d4)
            End If
            If Trim(d5) <> "" Then
                If UTILITYFindeDatei(d5, "") Then Kill(d5)
            End If
            If Trim(d6) <> "" Then
                If UTILITYFindeDatei(d6, "") Then Kill(d6)
            End If
            If Trim(d7) <> "" Then
                If UTILITYFindeDatei(d7, "") Then Kill(d7)
            End If
            If Trim(d8) <> "" Then
                If UTILITYFindeDatei(d8, "") Then Kill(d8)
            End If
            If Trim(d9) <> "" Then
                If UTILITYFindeDatei(d9, "") Then Kill(d9)
            End If
            If Trim(d10) <> "" Then
                If UTILITYFindeDatei(d10, "") Then Kill(d10)
            End If

        Catch ex As Exception

            ' This message uses fixed German text instead of UDIALOG entries.
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        End Try

        Utility_ErrPos = "99:UTILITYLoescheLogDateien"

    End Sub

#End Region

#Region "Regedit lesen/schreiben"

#Region "Set/Getkey-Program"

    ' Position und Größe des Formulars unter dem Programmschlüssel (ohne Version) speichern
    Public Sub UTILITYSchreibe_FormGroesse(ByVal F As System.Windows.Forms.Form)

        Dim pos As Integer
        Dim ProgSchluessel As String = ""

        ProgSchluessel = Trim(UCase(Utility_ProgName_OhneEndung))
        UTILITYStringReplace("_", "", ProgSchluessel)

        ' The key is the program name upper-cased, with "_" removed and cut before the first "V".
        ' Example: "P0102_V02" gives "P0102". All versions of one program therefore share the
        ' stored position.
        pos = InStr(ProgSchluessel, "V")
        If pos > 0 Then ProgSchluessel = Mid(ProgSchluessel, 1, pos - 1)

        ' Height and width are stored, but UTILITYLeseSetze_FormPosition restores only Left and
        ' Top.
        UTILITYSchreibeVBREG("", ProgSchluessel, "FormL", CStr(F.Left))
        UTILITYSchreibeVBREG("", ProgSchluessel, "FormT", CStr(F.Top))
        UTILITYSchreibeVBREG("", ProgSchluessel, "FormH", CStr(F.Height))
        UTILITYSchreibeVBREG("", ProgSchluessel, "FormW", CStr(F.Width))

    End Sub

    ' Gespeicherte Position des Formulars lesen und setzen
    Public Sub UTILITYLeseSetze_FormPosition(ByVal F As System.Windows.Forms.Form)

        Dim pos As Integer
        Dim ProgSchluessel As String = ""
        Dim RegWert As String = ""

        ProgSchluessel = Trim(UCase(Utility_ProgName_OhneEndung))
        UTILITYStringReplace("_", "", ProgSchluessel)

        pos = InStr(ProgSchluessel, "V")
        If pos > 0 Then ProgSchluessel = Mid(ProgSchluessel, 1, pos - 1)

        UTILITYLeseVBREG("", ProgSchluessel, "FormL", "0", RegWert)
        If Val(RegWert) <> -1 Then F.Left = CInt(Val(RegWert))

        UTILITYLeseVBREG("", ProgSchluessel, "FormT", "0", RegWert)
        If Val(RegWert) <> -1 Then F.Top = CInt(Val(RegWert))

    End Sub

#End Region

#End Region

#Region "Password"


#End Region

#Region "Bereich: BAUTEILBUFFER SPEICHERN"

    ' Bereich: BAUTEILBUFFER SPEICHERN
    ' --- schreibe GLOBALBUFFERV4.BAU als XML-Datei ---
    '----------------------------------------------
    '01.00.00) Name übernehmen
    ' * Datei mit PID ..8 verlängern / anhängen
    ' * ggf. vorhandene lösch
    '----------------------------------------------
    '02.00.00) open Datei
    '----------------------------------------------
    '03.00.00) write GLOBALBUFFERV4.BAU in Datei
    '----------------------------------------------
    '04.00.00) close Datei
    '----------------------------------------------

    ' SchreibeBauteilbufferAls
    Public Function UTILITYSchreibeBauteilbufferAlsXML(ByVal woher As String, ByVal Datei As String, Optional ByVal Aktion As String = "") As Integer

        Dim XMLDatei As System.Xml.Serialization.XmlSerializer
        Dim XMLwriter As System.IO.FileStream

        Dim antw As String
        Dim res As Integer

        Utility_ErrPos = "01:UTILITYSchreibeBauteilbufferAlsXML"

        antw = ""
        res = True

        woher = UCase(Trim(woher))
        Aktion = UCase(Trim(Aktion))

        '31.08.06) für 0107 soll es keine Ausgabe auf den Schirm geben
        ' und file xml bauen
        If Aktion = "P0107V03" Then

            ' For P0107V03, only the notice is shown and the function returns True without writing
            ' a file.
            antw = UDIALOG(0, 121)

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = antw
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

            GoTo LabelEnde

        End If

        Utility_ErrPos = "02:UTILITYSchreibeBauteilbufferAlsXML"

        ' The question is asked before the wait cursor is set, so the cursor stays normal during
        ' the Yes/No dialog. "No" returns True without writing.
        If woher = "START_KEYDOWN" Then

            antw = UDIALOG(0, 119)

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = antw
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Utility_Titel)


            If Utility_Antwort = MsgBoxResult.No Then
                GoTo LabelEnde
            End If

        End If

        Cursor.Current = Cursors.WaitCursor

        Try

            Utility_ErrPos = "03:UTILITYSchreibeBauteilbufferAlsXML"

            Dim aktuelledatei As System.Diagnostics.Process
            Dim MeineProzessIDNr As String

            aktuelledatei = System.Diagnostics.Process.GetCurrentProcess()

            MeineProzessIDNr = aktuelledatei.Id.ToString

            ' The process ID keeps parallel instances from writing the same file.
            ' Utility_Lokal_Babsy32TempDir must already end with a separator. Example: TempDir
            ' "C:\TEMP\", Datei "bau", PID 4711 gives "C:\TEMP\BAU4711.XML".
            Datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir) & UCase(Datei & MeineProzessIDNr & ".XML")

            If UTILITYFindeDatei(Datei, "") Then
                Kill(Datei)
            End If

        Catch ex As Exception

            res = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"

            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GoTo LabelEnde

        End Try

        Try

            Utility_ErrPos = "04:UTILITYSchreibeBauteilbufferAlsXML"

            ' FileMode.OpenOrCreate does not truncate. The delete above is what stops a shorter
            ' new XML from leaving bytes of an older, longer file behind.
            XMLwriter = New IO.FileStream(Datei, IO.FileMode.OpenOrCreate)
            XMLDatei = New System.Xml.Serialization.XmlSerializer(bau.GetType())
            XMLDatei.Serialize(XMLwriter, bau)
            XMLwriter.Close()

        Catch ex As Exception

            If XMLwriter IsNot Nothing Then XMLwriter.Close()

            res = False

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message

            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

            GoTo LabelEnde

        End Try

        Utility_ErrPos = "05:UTILITYSchreibeBauteilbufferAlsXML"

        If woher = "START_KEYDOWN" Then

            antw = UDIALOG(0, 118)
            ' Every "X" in the dialog text is replaced by the full file path.
            UTILITYStringReplace("X", Datei, antw)

            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = antw
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)

        End If

LabelEnde:

        Utility_ErrPos = "99:UTILITYSchreibeBauteilbufferAlsXML"

        ' The cursor is reset here on every exit path, including the error branches.
        Cursor.Current = Cursors.Default

        ' The return is True (-1) when the file was written or deliberately skipped, and False (0)
        ' after a caught error.
        Return res

        ' 0 mit Fehler
        'True ohne Fehler

    End Function

#End Region

#Region "Dialog mit USB-Passwort-Bausatznummer anzeigen"

    Public Function UTILITYUSBPasswort(ByVal woher As String) As Integer

        ' Prüft das Passwort, das bei Start von BABSY vom USB-Stick
        ' festgelegt wurde. 
        ' BABSY erwartet das Passwort beim Start.
        ' Nur wenn Passwort richtig eingegeben wird, wird das Programm gestartet.

        ' nur von P0109 aus aufzurufen möglich
        '18.06.10) Mehrere Werte erlaubt, die im Initmenü zurückgegeben werden
        '--------------------------------------------------------------------

        '/////// INPUT PARAMETER //////////////////

        '//////// OUTPUT PARAMETER /////////////////
        '//////// RÜCKGABEWERT /////////////////
        '                              -1       Passwort akzeptiert
        '                               0       Passwort falsch oder leer

        Dim reg As String

        Dim pw As String
        Dim Bas As String
        Dim Sernr As String
        Dim reg_pw As String
        Dim USBPW As String
        Dim res As Integer

        reg = ""
        USBPW = ""
        pw = ""
        Bas = ""
        Sernr = ""
        reg_pw = ""

        Utility_ErrPos = "01:UTILITPasswort"

        woher = Trim(UCase(woher))

        res = False

        '24.06.10)  wenn serialnummer von usb übergeben wurde, wird beim start das passwort überprüft
        ' war die serialnummer auf oder im usb-stick
        ' bei überprüfung dies verarbeiten 
        '---------------------------------------------------------

        Dim BabsyEingabePasswort As New EingabeForm
        BabsyEingabePasswort.Text = "Passwort"
        BabsyEingabePasswort.Label1_0.Text = "Geben Sie das Passwort ein."
        BabsyEingabePasswort.LabelFeldlaenge.Text = "80"
        BabsyEingabePasswort.Text1_0.Text = ""
        BabsyEingabePasswort.Text1_0.PasswordChar = "*"c
        BabsyEingabePasswort.Font = New Font("Arial", 12)
        BabsyEingabePasswort.LabelEfelder1.Text = "A-          -          -  -  "
        BabsyEingabePasswort.LabelErlaubt1.Text = ""
        BabsyEingabePasswort.LabelFeldlaenge.Text = "20"

        Utility_Result = BabsyEingabePasswort.ShowDialog()
        BabsyEingabePasswort.Dispose()

        ' The password typed into the dialog is read back from the registry value "Antwort", not
        ' from the form. The ShowDialog result is not consulted.
        Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "Antwort", "", reg)
        ' The stored entry is blanked straight after reading, so one typed value is checked only
        ' once.
        Call UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "Antwort", "")

        reg_pw = reg

        pw = DynaPasswort("USB")
        '24.06.10)  übernehmen von DynaPasswort der Bausatznummer von Timerfunktion verwendete Bausatznummer 
        '---------------------------------------------------------
        Bas = "USB"
        Sernr = Right(Utility_BABSY32VonUSBGestartet_SNr, 4)
        ' The accepted value is "USB", then the last four characters of the start serial number,
        ' then DynaPasswort("USB"). Example: serial ending "1234" gives "USB1234" followed by the
        ' DynaPasswort result.
        USBPW = Bas & Sernr & pw


        ' An empty entry is always rejected, even if USBPW itself were empty.
        If Trim(reg_pw) = "" Then


            res = False
        Else
            If reg_pw = USBPW Then
                res = True
            Else
                res = False
            End If

        End If

        Utility_ErrPos = "99:UTILITPasswort"

        Return (res)

    End Function

#End Region

End Module
