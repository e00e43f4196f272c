Imports System.Drawing.Drawing2D
Imports System.Text
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.NetworkInformation
Imports System.Configuration.ConfigurationSettings
Imports System.Reflection
Imports PROJEKT_N
Partial Public Module Utility

    Public ASME_Druckstufe_SE_Eintritt As String
    Public ASME_Druckstufe_SE_Austritt As String
    Public ASMEbertabname As String
    Public Aklasse_vorher As String
    Public Aklasse_interpoliert As String
    Public Aklasse As String
    Public Bklasse_vorher As String
    Public Bklasse_interpoliert As String
    Public Bklasse As String
    Public Cklasse_vorher As String
    Public Cklasse_interpoliert As String
    Public Cklasse As String

    'PasswortParameter
    Public Const CONST_pwd01 = "PASSWORD_PLACEHOLDER_1"
    Public Const CONST_vek01 = "VECTOR_PLACEHOLDER_1"
    Public Const CONST_pwd02 = "PASSWORD_PLACEHOLDER_2"

    Public Const Utility_WelchesFrameworkMussVorhandenSein = "v4.5" ' aktuell = Framework 4.5.2

    ''' <summary>
    ''' Module names separated by single spaces; the list includes P0100V04, the name of this
    ''' namespace.
    ''' </summary>
    Public Const Default_ErlaubteModule = "CSHEETV01 REPORTV01 TMODULV01 P0001V01 P0051V01 P0100V02 P0100V03 P0100V04 P0101V01 P0101V02 P0101V03 P0102V02 P0109V04"

    ' Macht bei diesem Modul keinen Sinn:
    Public Const EntwicklungsOrdner As String = "__Torvibex: Dieser String soll nie gefunden werden__"
    Public Const TestOrdnerUpdateFunktionUeberNetzlaufwerk As String = "D:\BABSY32_TEST\"

    'Im Welvenor-Netz vorhanden:

    Public Const Default_WelvenorNetz_UNC_ProgrammOrdner As String = "P:\BABSY32\"
    Public Const Utility_ArchivOrdner As String = "___ARCHIV"

    Public Const Default_InternetAdresse As String = "https://www.velledex.example/documents/automation/"

    Public Const Default_WelvenorNetz_Vergleichsordner As String = "G="

    Public Const PI As Single = 3.1415927F
    ''' <summary>
    ''' PI / 4: 3.1415927 / 4 = 0.7853982, so PI4 * d * d is the area of a circle of diameter d.
    ''' </summary>
    Public Const PI4 As Single = 0.7853982F
    Public GlobalXLSstatus As Integer = 0


    '###########################################################################################################################

    Public Const cNormal = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]" '1234567890123456789012345678901234567890123456789012345678
    Public Const cCode = "s+b3G9kr8MjStYqI7DaLiR6-zgNufX2HpW]h0TlBdoZvKFcCwQn4UmOAx1JEy[P5Ve" '12345678901234567890123456789012345678901234567890123456789012345678


    Public Const cSpaceCode = "*;æ@\^:%&/'|`" '<-
    Public Const cNormal1 = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-[]" '1234567890123456789012345678901234567890123456789012345678
    Public Const cCode1 = "s+b3G9kr8MjS[tYqI7DaLiR6-zgNufX2HpWh0TlBdoZ]vKFcCwQn4UmOAx1JEyP5Ve" '12345678901234567890123456789012345678901234567890123456789012345678
    Public Const cSpaceCode1 = "æ\^:%&/'|`"

    Public Const cNormal2 = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890+-*'|:[]" '1234567890123456789012345678901234567890123456789012345678
    Public Const cCode2 = "s+b3[G9kr8MjStYqI7]D*aLiR6-zgNufX2HpW'h0|TlBdoZvKFcCwQn:4UmOAx1JEyP5Ve" '12345678901234567890123456789012345678901234567890123456789012345678
    Public Const cSpaceCode2 = "æ§Ñ¢ãÃÊËÈÍ"

    Public Utility_VorhandeneDatenSort As Boolean = False


    Public Utility_OSVersion_major As Integer 'Betriebssytem größe
    Public Utility_OSVersion_minor As Integer 'Betriebssytem größe
    Public Utility_OSVersion_build As Integer 'Betriebssytem größe


    Public Utility_REGOSVersion As String
    Public Utility_REGOSVersion_major As String 'Betriebssytem größe
    Public Utility_REGOSVersion_minor As String 'Betriebssytem größe
    Public Utility_REGOSVersion_build As String 'Betriebssytem größe
    Public Utility_REGOSVersion_ProductName As String 'Betriebssytem größe

    Public Utility_Arbeitsflaeche As Rectangle
    Public Utility_KannModulBerechnetWerden As Boolean

    Public Utility_BABSY32VonUSBGestartet_SNr As String = ""
    Public Utility_BABSY32VonUSBGestartet_Erlaubt As String = ""
    Public Utility_BABSY32VonUSBGestartet_AblaufDatum As String = ""
    Public Utility_BABSY32VonUSBGestartet_Kommentar As String = ""
    Public Utility_BABSY32VonUSBGestartet_Register_LNr As String = ""

    Public Utility_UserUpdateVollstaendig As Boolean = False 'Update soll vollständig erfolgen (Dateidatum ignorieren)
    Public Utility_UserUpdateViaNetzwerk As Boolean = False
    Public Utility_UserUpdateViaInternet As Boolean = False

    Public Utility_ModulBezAlleBearbeitet As String = "NEIN"

    Public Utility_GlobaleLogDatei As String = "" ' $global_logdatei
    Public Utility_GlobaleLogDatei_SDIN As String = "" ' $global_logdatei


    Public Utility_GrosseSkizzeSichtbar As Integer = 0 'Bezeichnung-Einheit , der BIMSCH-Sachverständige ONLINE wird nach jeder Zuweisung einer Bauteilskizze  'an Word gesendet, aber erst dann wenn die Word-Vorlate aktiviert wird. 'Vorher ist die Schnittstelle Word POST NICHT AKTIV. Wenn der User es dann mit Disziplin 'schafft, immer die gleiche Word-Vorlage für ein Modul zu wählen, zu oft tut er es sowieso 'nicht

    Public Utility_Info2Sichtbar As Integer = 0

    Public Utility_WORDDokumentAnlegenVonOben As Integer = 0 'also wenn User nur in der Form1 WORD-Tasten wie "grosser Skizze" oder "neue datendatei" anklickt,  'wird erst die Word-Vorlage aktiviert, wenn die Variable Utility.Utility_WORDDokumentAnlegenVonOben selber  'aktiv ist = 1

    Public Utility_BauteilBufferAendernVonOben As Integer = 0 '-leider rückwirkend erst mit P0100.ZAEHLER = 3/4 am 23-09-2006 ' Flag um zu signalisieren , ob Bauteilbuffer durch neue Daten im Bauteilbuffer aktualisiert werden soll

    Public Utility_WORDAlleNeu As Integer = 0 ' Flag um zu signalisieren, ob Word beim AUFRUF frisch initialisiert werden muss
    Public Utility_DummyWordAktiv As Integer = 0 'Flag um dies zu signalisieren (Form1.DummyWord)
    Public Utility_ErweitertDefault As Integer 'zeigt an, ob bei ERWEITERT RUBICON Default restauriert werden soll
    Public UTILITY_AnzahlTageFuerArchivierung As Integer 'nur aus Kommandozeile zu dirigieren
    Public UTILITY_AnzahlTageAktion As Integer '=0 nix tun , =1 archivieren bei '>= '
    Public UTILITY_RCode As Integer 'Ergebniscode APP.END

    Public Utility_BildschirmHoehe As Integer
    Public Utility_BildschirmBreite As Integer

    Public Utility_WORDFusszeilen As Integer
    Public Utility_WORDVorhanden As Integer
    Public Utility_EXCELVorhanden As Integer

    Private hwnd As Long
    Private hCursorOld As Long
    Private hCursor As Long


    Public Utility_ErlaubteProgramme As String = "" 'Immer '$CSHEETV01,REPORTV01,P0100V01,P0102V01,TMODULV01', '$P0001V01,P0051V01,P0101V01,P0102V01,P109V01' 'Es können auch Wildcards verwendet werden wie $CSHEETV01,REPORTV01,P010*,TMODULV01'
    Public Utility_Kommandozeile As String = ""
    Public Utility_ModulTitel As String = ""
    Public Utility_ModulTitel1 As String = ""

    Public Utility_ModulTitel_Ausdruck As String = ""
    Public Utility_ModulTitel_Ausdruck1 As String = ""

    Public Utility_ModulVersion As String = ""
    Public Utility_ModulVersionKomplett As String = ""
    Public Utility_ModulVersionKomplettAusdruck As String = ""
    Public Utility_ModulVersionIntern As String = ""

    Public Utility_Firma As String = "" 'Firma
    ''' <summary>
    ''' Five entries, 0 to 4; Utility_Benutzer(3) has four, and Utility_MACAdresse(10) has eleven.
    ''' </summary>
    Public Utility_Adress(4) As String 'Adresse
    Public Utility_Benutzer(3) As String 'Benutzer
    Public Utility_sdecimal As String = "" 'USA- Deutsch- Einstellung
    Public Utility_sdecimalsoll As String = "" 'Sollwert
    Public Utility_NL As String = ""
    Public Utility_CR As String = "" 'cariage ret
    Public Utility_WORDFussFeld(3) As String
    Public Utility_WORDFussFeldDatumErstellt As String = ""
    Public Utility_DialogUserInterface As String = ""
    Public Utility_DialogCurrentCulture As String = ""
    Public Utility_WinDir As String = ""
    Public Utility_WinSystemDir As String = ""
    Public Utility_HilfeDatei As String = ""
    Public Utility_TexteDatei As String = ""
    Public Utility_ProgPfad As String = ""
    Public Utility_ProgPfad_DriveType As String = ""
    Public Utility_ProgPfad_iDriveType As Integer = 0
    Public Utility_ProgPfad_DriveFormat As String = ""
    Public Utility_ProgPfad_VolumeLabel As String = ""
    Public Utility_ProgPfad_TotalSize As String = ""
    Public Utility_ProgPfad_TotalFreeSpace As String = ""
    Public Utility_ProgPfad_AvailableFreeSpace As String = ""
    Public Utility_ProgPfad_Name As String = ""
    Public Utility_ProgPfad_RootDirectory As String = ""

    Public Utility_ProgPfadSystem As String = ""
    Public Utility_ProgPfadSystemHilfe As String = ""
    Public Utility_ProgPfadSystemVorlagen As String = ""
    Public Utility_ProgPfadSystemKennwerte As String = ""
    Public Utility_ProgPfadSystemAntriebsdaten As String = ""
    Public Utility_ProgPfadSystemBilder As String = ""
    Public Utility_ProgPfadSystemGrundlagen As String = ""
    Public Utility_ProgPfadSystemHistorie As String = ""


    ' jetzt zugriffsgeschützte Varianten (2010-12-12): 

    Public Utility_ProgPfadBabsy16 As String = ""
    Public Utility_ProgPfadBabsyX32 As String = ""

    Public Utility_ProgPfadDaten As String = ""
    Public Utility_AktuelleDatendatei As String = ""

    Public Utility_UserPfadDaten As String = ""

    Public Utility_DefaultKomPfadDaten As String = ""
    Public Utility_KomPfadDaten As String = ""
    Public Utility_HomeKomPfadDaten As String = ""

    Public Utility_AktuelleWORDDatendatei As String = ""

    Public Utility_WelvenorNetz_ProgPfad As String = ""
    Public Utility_WelvenorNetz_ProgPfadDaten As String = ""
    Public Utility_WelvenorNetz_KomPfadDaten As String = ""
    Public Utility_WelvenorNetz_ProgPfadSystem As String = ""
    Public Utility_DatenDateiEndung As String = ""

    Public Utility_BABSY32_DLL_Datentext As String = ""
    Public Utility_ProgName As String = ""
    Public Utility_ProgName_OhneEndung As String = ""
    Public Utility_DLLName As String = ""
    Public Utility_PCName As String = ""

    Public Utility_Lokal_UserTempDir As String = ""
    Public Utility_Lokal_ProgPfadDaten As String = ""
    Public Utility_Lokal_ProgPfadSystem As String = ""
    Public Utility_Lokal_WerkstoffDatenPfad As String = ""
    Public Utility_Lokal_KomPfadDaten As String = ""
    Public Utility_Lokal_Babsy32TempDir As String = ""


    Public Utility_UserDomainName As String = ""
    Public Utility_UserName As String = ""

    Public Utility_UserVorname As String = ""
    Public Utility_UserNachname As String = ""
    Public Utility_UserKurzname As String = ""

    Public Utility_ENummer As String = ""

    Public Utility_NWUserName As String = "" 'Netwerk-Login-Name
    Public Utility_UserEMail As String = ""
    Public Utility_NWUserPfad As String = ""
    Public Utility_MACAdresse(10) As String
    Public Utility_OSVersion As String = ""
    Public Utility_WinVersion As String = ""

    Public Utility_OSVersion1 As String = ""
    Public Utility_ProcessBitness As String = ""
    Public Utility_OSBitness As String = ""

    Public Utility_WordVorlage As String = "" 'hier steht immer System.Normal.Dot drin
    Public Utility_WordBausteine As String = ""

    Public Utility_WordLogDateiGeschrieben As Boolean
    Public Utility_WordLogDatei As String = ""

    Public Utility_SourcePfad As String = ""
    Public Utility_ModulGrundlagen As String = ""
    Public Utility_ModulRevisionsHistorie As String = ""
    Public Utility_WerkstoffDatenPfad As String = ""
    Public Utility_WerkstoffDatenQuellenPfad As String = ""

    Public Utility_WerkIDX As String = ""
    Public Utility_SpezIDX As String = ""

    Public Utility_WerkIDX_NeuAnlegen As String = ""
    Public Utility_SpezIDX_NeuAnlegen As String = ""
    Public Utility_BitFunktionen As String = ""
    Public Utility_Gewindedaten As String = ""
    Public Utility_TEMPDateiAllInfo As String = ""
    Public Utility_TEMPDateiAllInfoMaterial As String = ""

    Public Utility_DatenbankUserImZugriff As String = ""
    Public Utility_DatenbankBabsy32Prg As String = ""
    Public Utility_DatenbankBabsy32Xls As String = ""
    Public Utility_DatenbankBabsy32UserGrafikDat As String = ""

    Public Utility_FreePDFOutputDir As String = ""
    Public Utility_FreePDFVersion As String = "3"

    Public Utility_UserDarfPruefen As Boolean = False
    Public Utility_UserDarfErstellen As Boolean = False
    Public Utility_UserDarfTestwerkstoffe As Boolean = False
    Public Utility_UserDarfMaterialDBBearbeiten As Boolean = False

    Public Utility_BABSY32_UNC_WelvenorNetz As String = ""
    Public Utility_LogDateiWelvenorNetz As String = ""

    Public Utility_Statistik_Datentext As String = ""
    Public Utility_WORDVersionAusWORD As String = ""
    Public Utility_EXCELVersionAusEXCEL As String = ""

    Public Utility_DebugLog As Integer = 0
    Public Utility_DebugLogSave As Integer = 0

    Public Utility_abbruch As Boolean

    Public UTILITY_LizenzNummer As String = "" ' bei Welvenor 100000
    Public UTILITY_Register_Datum As String = "00000000"
    Public UTILITY_Register_AnzahlTage As String = "0000"
    Public UTILITY_Register_LNr As String = "00000"
    Public UTILITY_Register_AblaufDatum As String = "00.00.0000"

    Public Utility_Deckblatterlaubt As Integer = 0

    Public Utility_VBREGProgInit As String = "WelvenorAG_BABSY32.INI"

    Public UTILITY_VBREG_BABSY32_Init As String = "INIT"
    Public UTILITY_VBREG_BABSY32_Logos As String = "LOGO"
    Public UTILITY_VBREG_DefaultDir As String = "DefaultDir"
    Public UTILITY_VBREG_LastDir As String = "LastDir"
    Public UTILITY_VBREG_LastFile As String = "LastFile"
    Public UTILITY_VBREG_BABSY32_Version As String = "Version"

    Public Default_WelvenorNetz_ProgrammOrdner As String = "P:\BABSY32\"

    ''' <summary>
    ''' Indices run 0 to 10, which gives 11 entries, one more than the 0 to 9 range in the comment
    ''' on USBLaufnummer.
    ''' </summary>
    Public USBSeriennummer(10) As String ' hier wird die Seriennummer aller angesteckten USB Sticks gespeichert
    Public USBAbgelaufen(10) As String ' hier wird zwischengespeichert , welche Lizenz abgelaufen ist
    Public USBLaufnummer(10) As String ' läuft von 0-9 und ist die interne Lauf-Nummer der USB-Sticks, die für eine Variable verwendet wird
    Public USBKommentar(10) As String ' hier wird der Kommentar der einzelnen Lizenzen gespeichert

    Public Update_NWUserName As String = "-/-"
    Public Update_NWUserPfad As String = "-/-"

    Public Update_AutoUpdateFehler As Integer = 0
    Public Update_UpdateServer As String = ""

    Public Utility_Diverses As String = ""
    Public Utility_SID As String = "" ' PC-ID
    Public Utility_HardwareId As String = ""

    Public Utility_Produktunterlagen_Aktuell As String = ""

    Public Dantrieb(10) As String
    Public Eantrieb(10) As String

    ''' <summary>
    ''' VB array bounds are upper indices: this holds 100001 entries, 0 to 100000.
    ''' </summary>
    Public UTILITY_PopupBuffer(100000) As String
    Public UTILITY_PopupBufferGeladen As Integer = 0
    Public UTILITY_PopupBufferAnzahl As Integer = 0
    Public UTILITY_DasWievielteBABSY32 As Integer = 0 ' im Netzwerk dient es zur Fensterpositionierung
    ''' <summary>
    ''' 27 by 501 entries, with indices 0 to 26 and 0 to 500.
    ''' </summary>
    Public UDIALOG(26, 500) As String
    Public flagsWWWW As String = ""
    Public flagsXXXX As String = ""
    Public flagsYYYY As String = ""
    Public flagsZZZZ As String = ""
    Public flags(150) As String
    ''' <summary>
    ''' The first dimension has only index 0, so each of these four arrays holds one row of 101
    ''' entries.
    ''' </summary>
    Public WDIALOG(0, 100) As String
    Public SDIALOG(0, 100) As String
    Public DDIALOG(0, 100) As String
    Public WARNDIALOG(0, 100) As String
    Public Utility_PopUpUpdate As Boolean = True
    Public Utility_PopUp As Boolean = True ' holt Popup-Meldungen aus Datei

    Public EntwicklungsAlarm As Boolean = False


    ''' <summary>
    ''' The path runs clockwise from the top-left: top edge, top-right arc, right edge, bottom-right
    ''' arc, bottom edge, bottom-left arc, left edge, top-left arc. was is late-bound and must
    ''' expose a Region property, as any Control does.
    ''' </summary>
    Public Sub UTILITYControlAbrunden(was As Object, x As Integer, y As Integer, width As Integer, height As Integer, radius As Integer)
        'Rechtecke auf der Form abrunden sieht optisch besser aus.
        'Diese Routine rundet die Ecken des übergebenen Controls ab. Als Radius wird die Zahl angegeben.

        'Der GraphicsPath stellt eine Reihe von miteinander verbundenen
        'Linien und Kurven dar. Man kann ihn mit dem Pinsel füllen
        Dim myPath As New GraphicsPath
        'erause Arc is used to draw an oval or a pie or we can say
        '     it is used to draw an arc as segment of an ellipse.
        myPath.AddLine(x + radius, y, x + width - radius, y)
        ' Each arc is drawn in a square radius pixels wide, so the visible curve has a radius of
        ' radius / 2. For example, width 100 and radius 20 give a top edge from x + 20 to x + 80
        ' and a 10-pixel curve. GraphicsPath joins the short gap between a line end and the next
        ' arc start with a straight segment. Start angles 270, 0, 90 and 180 with a 90-degree
        ' sweep pick the top-right, bottom-right, bottom-left and top-left quarters, because GDI+
        ' measures angles clockwise from the x-axis.
        myPath.AddArc(x + width - radius, y, radius, radius, 270, 90)

        myPath.AddLine(x + width, y + radius, x + width, y + height - radius)
        myPath.AddArc(x + width - radius, y + height - radius, radius, radius, 0, 90)

        myPath.AddLine(x + width - radius, y + height, x + radius, y + height)
        myPath.AddArc(x, y + height - radius, radius, radius, 90, 90)

        myPath.AddLine(x, y + height - radius, x, y + radius)
        myPath.AddArc(x, y, radius, radius, 180, 90)
        ' Joins the end of the top-left arc back to the start of the top edge, so the region has
        ' no open side.
        myPath.CloseFigure()

        'In .NET kann so ein Pfad als Region des Controls definiert werden und er zeichnet den 
        'Bereich dann automatisch neu. Mit unerwarteten Ergebnissen bei scrollbaren Objekten.
        was.region = New Region(myPath)

        'und den Pfad, nach setzen der Region wieder freigeben wegen Ressourcenschonung
        myPath.Dispose()
    End Sub

    ''' <summary>
    ''' Decodes ByteFeld as UTF-16 little-endian. Returns -1 whenever decoding succeeds and 0 only
    ''' when it throws, for example when ByteFeld is Nothing. Rueckgabe is written only if one of
    ''' the scanned bytes is non-zero; for an empty array, or one holding only zero bytes, it keeps
    ''' the caller's value while the function still returns -1.
    ''' </summary>
    Public Function UTILITYUnicode_AufString(ByVal ByteFeld() As Byte, ByRef Rueckgabe As String) As Integer
        Dim wert As Integer, anzb As Integer, k As Integer
        Dim zeile As String, abyte As Integer
        'z.B. GETDLLNAME1 in P0100V01 !!!!
        wert = -1

        Try

            Dim unicodeEncoding As New System.Text.UnicodeEncoding
            zeile = unicodeEncoding.GetString(ByteFeld)
            anzb = unicodeEncoding.GetByteCount(zeile)

            ' Scans bytes 0 to anzb - 2, where anzb is the byte count of the decoded text. For
            ' example, bytes 65,0,66,0 decode to "AB", anzb is 4 and k runs 0 to 2, so the first
            ' byte 65 already sets Rueckgabe to "AB". Zero byte pairs decode to Chr(0) characters
            ' and stay in Rueckgabe.
            For k = 0 To anzb - 2
                abyte = ByteFeld(k)
                If abyte <> 0 Then
                    Rueckgabe = zeile
                    Exit For
                End If
            Next
        Catch
            wert = 0
        End Try
        UTILITYUnicode_AufString = wert
    End Function


    ''' <summary>
    ''' Builds a number from the local clock: day of month plus month plus hour. On the 7th of March
    ''' at 14:30 it returns "24"; with woher = "USB" the hour is dropped and it returns "10". The
    ''' range is 2 to 66, or 2 to 43 for "USB". The value changes each hour (each day for "USB"),
    ''' and different times can give the same value.
    ''' </summary>
    Public Function DynaPasswort(Optional woher As String = "") As String
        Dim Tag As Integer
        Dim Monat As Integer
        Dim stunde As Integer
        Dim erg As Integer
        Dim jetzt As Date
        Dim erg1 As String = ""
        Try
            jetzt = Now
            ' Format gives text such as "07", which the implicit conversion turns into the Integer
            ' 7; the month is handled the same way, giving 1 to 12.
            Tag = Format(jetzt, "dd")  '
            Monat = Format(jetzt, "MM") ' 1-12
            stunde = Hour(jetzt) ' 0-23
            erg = Tag + Monat + stunde
            ' The comparison is case-sensitive, so only the exact text "USB" drops the hour.
            If woher = "USB" Then
                erg = Tag + Monat
            End If
            ' The Integer becomes plain digits with no leading zero, one or two characters long.
            erg1 = erg  ' Tag+ Monat + Std als Passwort
        Catch
        End Try
        DynaPasswort = erg1
    End Function


    ''' <summary>
    ''' Only was = "DATEINAME", in any case because it is upper-cased, changes the input; any other
    ''' value returns Eingabe unchanged. For file names, every character other than space,
    ''' underscore, minus, digits and ASCII letters becomes "_", one for one, so the length stays
    ''' the same: "Ventil 3/B.dat" becomes "Ventil 3_B_dat". The dot is replaced too, so pass the
    ''' name without its extension.
    ''' </summary>
    Public Function UTILITYKontrolleTexteingabe(was As String, Eingabe As String) As String

        Dim alledateierlaubt As String = "" 'erlaubte Zeichen aller Dateien
        Dim eing As String = ""
        '                            ABCDEFGHIJKLMNOPQRSTUVWXYZ
        '                            abcdefghijklmnopqrstuvwxyz
        '                            1234567890

        Dim c As Integer, r As Integer
        Dim wo As Integer
        Dim Erlaubtes As String = ""
        Dim slet As String = ""
        Dim Cursor1 As Cursor

        ' The wait cursor is shown for the whole check, and the cursor saved here is put back at
        ' the end.
        Cursor1 = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        was = was.ToUpper() ' in GROSSBUCHSTABEN umwandeln
        eing = ""
        UTILITYKontrolleTexteingabe = ""



        If was = "DATEINAME" Then
            alledateierlaubt = " _-1234567890abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ" '1234567890123456789012345678901234567890
            eing = Eingabe
            ' These replacements run before the character check below, which would otherwise turn
            ' each of these letters into an underscore.
            UTILITYStringReplace("ß", "s", eing)
            UTILITYStringReplace("ä", "a", eing)
            UTILITYStringReplace("ö", "o", eing)
            UTILITYStringReplace("ü", "u", eing)
            UTILITYStringReplace("Ä", "A", eing)
            UTILITYStringReplace("Ö", "O", eing)
            UTILITYStringReplace("Ü", "U", eing)

            For c = 1 To Len(eing)
                wo = 0
                slet = Mid(eing, c, 1)
                For r = 1 To Len(alledateierlaubt)

                    Erlaubtes = Mid(alledateierlaubt, r, 1)
                    If slet = Erlaubtes Then
                        wo = -1
                        Exit For
                    End If
                Next
                If wo = 0 Then
                    ' The Mid statement overwrites exactly one character in place, which keeps
                    ' later positions aligned with the loop counter c.
                    Mid(eing, c, 1) = "_"

                End If

            Next

        End If

        ' eing stays empty for any other value of was and for an empty input; then Eingabe itself
        ' is returned.
        If eing = "" Then
            UTILITYKontrolleTexteingabe = Eingabe

        Else
            UTILITYKontrolleTexteingabe = eing

        End If
        System.Windows.Forms.Cursor.Current = Cursor1
    End Function

    ''' <summary>
    ''' Returns False when the file is not found (Nothing converts to False) or the box cannot paste
    ''' a bitmap, and True after the paste. The picture passes through the system clipboard, so
    ''' whatever the user had copied there is replaced, and the call must run on a single-threaded
    ''' apartment thread.
    ''' </summary>
    Public Function UTILITYBitmapEinfuegen(RTB As RichTextBox, Filename As String) As Boolean
        UTILITYBitmapEinfuegen = Nothing
        If UTILITYFindeDatei(Filename, "") = True Then

            Using aBitmap As Bitmap = Image.FromFile(Filename)
            ' Add the required formats to the Clipboard
            System.Windows.Forms.Clipboard.SetDataObject(aBitmap, True)
            Dim bitmapFormat As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)

            ' Add the picture to the RichEditBox
            If RTB.CanPaste(bitmapFormat) Then
                RTB.Paste(bitmapFormat)
                UTILITYBitmapEinfuegen = True
            Else
                UTILITYBitmapEinfuegen = False

            End If
            End Using
        End If


    End Function
    Private Declare Function LoadCursorFromFile Lib "user32" Alias "LoadCursorFromFileA" _
    (ByVal lpFileName As String) As Long

    Private Declare Function SetCursor Lib "user32" (ByVal hCursor As Long) As Long
    Private Declare Function SetCapture Lib "user32" (ByVal hwnd As Long) As Long
    Private Declare Function ReleaseCapture Lib "user32" () As Long

    ''' <summary>
    ''' Passed by reference to GEWDATEN, which reads the fields in declared order, so fields must
    ''' not be reordered, added or retyped. Inside a Structure, Dim and Public mean the same thing:
    ''' both declare public members.
    ''' </summary>
    Public Structure DATENBLOCKGewinde        ' für DLL
        Dim M As String
        Dim SW As String
        Dim H As String
        Dim DB As String
        Dim BEZDB As String
        Public DN As String
        Public Dbolzen As String
        Public DMutter As String
        Public Dflansch As String
        Dim FUSSP As String
        Dim TRAGP As String
        Dim STEILG As String
        Dim PGDB As String
        Dim PGDBB As String
        Dim DM2 As String
        Dim aF As String
        Dim Da As String
        Dim Ai As String
        Dim ADN As String
        Dim KLSTENDN As String
        Dim DIAM As String
        Dim Welvenornummer As String
        'ausgang 
        Dim berechnete_Veredelung As String
        Dim Schraubengewinde_Einsatz As String
        Dim Schraubengewinde_Aroma As String
        Dim Schraubengewinde_Geraete As String
        Dim Schraubengewinde_Dampf As String
        Dim Schraubengewinde_Medium As String
        Dim Schraubengewinde_Sauerstoff As String
        Dim Schraubengewinde_Chlor As String


    End Structure

    ''' <summary>
    ''' Layout for GEWKONTROLLE. It shares most names with DATENBLOCKGewinde but has KLSTENDN before
    ''' ADN and no DIAM, so the two structures must not be merged or aligned with each other.
    ''' </summary>
    Public Structure DATENBLOCKGewinde1        ' für DLL
        Dim M As String
        Dim SW As String
        Dim H As String
        Dim DB As String
        Dim BEZDB As String
        Dim DN As String
        Dim Dbolzen As String
        Dim DMutter As String
        Dim Dflansch As String
        Dim FUSSP As String
        Dim TRAGP As String
        Dim STEILG As String
        Dim PGDB As String
        Dim PGDBB As String
        Dim DM2 As String
        Dim aF As String
        Dim Da As String
        Dim Ai As String
        Dim KLSTENDN As String
        Dim ADN As String
        Dim Welvenornummer As String
        Public Werkstoff1 As String
        Public Werkstoff2 As String
        Public Werkstoff3 As String
        Public Temp As String
        'ausgang 

        Public WS1 As String
        Public WS1SFKT As String
        Public WS1MZUL As String
        Public WS1NM1 As String
        Public WS1NM1B As String
        Public WS1FMB As String
        Public WS1TEMP As String

        Public WS2 As String
        Public WS2SFKT As String
        Public WS2MZUL As String
        Public WS2NM1 As String
        Public WS2NM1B As String
        Public WS2FMB As String
        Public WS2TEMP As String
        Public UW21 As String

        Public WS3 As String
        Public WS3SFKT As String
        Public WS3MZUL As String
        Public WS3NM1 As String
        Public WS3NM1B As String
        Public WS3FMB As String
        Public WS3TEMP As String
        Public UW3 As String
        Public UW31 As String

        Public erg As String
        Public Werktemp_berechnet As String

    End Structure
    'NEU AM 12.6.2006 !
    Public Structure Datenblock        ' für DLL
        'eingang
        Dim TNORM As Single      'Eingangstemperatur

        ''' <summary>
        ''' Datenblock is passed by reference to DAMPFTAFEL. Its field order and its Single, Integer
        ''' and String types form the layout the DLL reads, and inputs and outputs share the same
        ''' block.
        ''' </summary>
        Dim PE As Single          'Eingangsdruck in BarAbsolut

        Dim EX1 As Single         'Masseanteil Wasser in %
        Dim EX11 As Single        'Masseanteil Wasserdampf in %

        'ausgang

        Dim TLE As Single       'Lufttemperaur entspricht Tamb = (Eingang)

        Dim ainc As Single      'INCOMPRESS-STATUS : JA , < 99 = Mach-Zahl > 0.3 , 99 = wahre NEIN
        Dim TK As Single ' kelvin

        Dim X1 As Single        'Überschreitung der Grenzlinie = 1 Cp=Cs
        Dim CP As Single        'Spez. Daempfungsmolwaerme kJ/kgK
        Dim MP As Single        'kinematische Viskositaet Nm²/s
        Dim RP As Single        'spez. Masse kg/m³
        Dim cs As Single        'Schallgeschwindigkeit m/s

        Dim UK1 As Single       'Spezifische Verdampfungswaerme
        Dim etaf As Single      'Reynoldzahl
        Dim u1 As Single        'spez. Volumen m³/kg fluessig
        Dim uk As Single        'spez. Volumen m³/kg Dampf

        Dim x As Single         'thermodynamischer Dampfgehalt

        Dim x2 As Single        'Dampfmassenanteil phys. Benennung
        Dim X3 As Single        'Luftmassenanteil nach Bender

        Dim x11 As Single        'dampfmassenanteil Isen.Entsp. Vektorvar

        Dim xcp As Single       'Verhaeltnis: Verdampfungswaerme
        Dim ds As Single         'Aenderung Entropie : Isentroper Prozess

        Dim pk As Single         ' Verdampfungsdruck bar
        Dim gv As Single


        Dim Zustand As String ' Variable , welche in dieser Routine den Zustand der425er Schraube haltbar macht
        Dim Steuerung_Reset_415 As Single
        Dim Kompressibel As Integer
        Dim Zweiphasenstroemung As Integer
        Dim KORR_415 As Single
        Dim ITYP_415 As Integer
        Dim EX2 As Single
        Dim P2 As Single
        Dim T2 As Single
        Dim v As Single
        Dim V1 As Single
        Dim V2 As Single
        Dim RG2 As Single
        Dim cp1 As Single
        Dim cp2 As Single
        Dim H1 As Single
        Dim H2 As Single
        Dim hsz As Single
        Dim T1 As Single
        Dim PA As Single
        Dim b As Single
        Dim R As Single
        Dim RE1 As Single
        Dim rhoD As Single
        Dim PK1 As Single
        Dim SS As Single
        Dim x1s As Single
        Dim dh As Single
        Dim TS1 As Single
        Dim x22 As Single
        Dim X3S As Single
        Dim xi As Single
        Dim RE As Single


    End Structure
    'NEU AM 12.6.2006 !

    Public Structure DatenblockISEX        ' für DLL B_ISEX1
        'eingang
        Dim TNORM As Single      'Eingangstemperatur
        ''' <summary>
        ''' DatenblockISEX is the block for B_ISEX1; the same rule on order and types applies.
        ''' </summary>
        Dim PE As Single          'Eingangsdruck in BarAbsolut
        Dim EX1 As Single         'Masseanteil Wasser in %
        Dim EX11 As Single        'Masseanteil Wasserdampf in %


        'ausgang

        Dim ISEX1 As Single        'Überprüfung des Isentropenexponenten
        Dim TS1 As Single          'Isentroper Endzustand T2s


    End Structure

    ''' <summary>
    ''' Block for B_CP1. ax and CP come after the inputs, and their order must stay as declared.
    ''' </summary>
    Public Structure DatenblockCP        ' Für DLL B_CP
        'Eingang
        Dim TNORM As Single      'Eingangstemperatur
        Dim PE As Single          'Eingangsdruck in BarAbsolut
        Dim EX11 As Single        'Masseanteil Wasserdampf in %
        Dim ax As Single          'Steuerung INT-Info Rückgabewert

        'Ausgang
        Dim CP As Single
    End Structure

    Public Const WORDBlack As Integer = 0
    Public Const WORDBlue As Integer = 2
    Public Const WORDCyan As Integer = 3
    Public Const WORDGreen As Integer = 4
    Public Const WORDMagenta As Integer = 5
    Public Const WORDRed As Integer = 6
    Public Const WORDYellow As Integer = 7
    Public Const WORDWhite As Integer = 8


    '   hier beginnen sub code  '--------------USB-Blockade-Routinen --------------------------------------

    '   hier beginnen die toolbox-call-routinen .   
    ' Dies sind dll-Funktionen, welche einen externen Zugriff gewähren --------------------------------------
    '   hier beginnen die eigene  windows api funktionen   

    ''' <summary>
    ''' bittest takes a 16-bit value and the variants ending in 1 take a 32-bit Integer; value and
    ''' bit position are both passed by reference.
    ''' </summary>
    Public Declare Function bittest1 Lib "BITFUNKTIONEN.DLL" (ByRef wert As Integer, ByRef pos As Int16) As Int16
    Public Declare Function bitset1 Lib "BITFUNKTIONEN.DLL" (ByRef wert As Integer, ByRef pos As Int16) As Int16
    Public Declare Function bitclear1 Lib "BITFUNKTIONEN.DLL" (ByRef wert As Integer, ByRef pos As Int16) As Int16
    Public Declare Function GEWDATEN Lib "SCHRAUBENGEWINDE.DLL" (ByRef uebergabe As DATENBLOCKGewinde) As Integer
    Public Declare Function GEWKONTROLLE Lib "SCHRAUBENGEWINDE.DLL" (ByRef uebergabe As DATENBLOCKGewinde1) As Integer

    ' hier beginnnen function calls , welche in den dll's bereitgestellt werden.-------------------------
    ' Die functions benötigen ein übergabe-array

    Public Declare Function DAMPFTAFEL Lib "DAMPFTAFEL.DLL" (ByRef rech1 As Datenblock) As Integer
    Public Declare Function B_ISEX1 Lib "DAMPFTAFEL.DLL" (ByRef rech1 As DatenblockISEX) As Integer
    Public Declare Function B_CP1 Lib "DAMPFTAFEL.DLL" (ByRef rech1 As DatenblockCP) As Integer

    ''' <summary>
    ''' Index for GetSystemMetrics that returns the width of a vertical scroll bar in pixels.
    ''' </summary>
    Public Const SM_CXVSCROLL = 2

    Public ImZugriffLaenge As Integer = 275 ' deklariert die Länge des Strings reservierten Speicherbereichs.

    Public Utility_Form1Sichtbar As Integer = -1



    Public Utility_ErrPos As String = ""
    Public Utility_Titel As String = ""
    Public Utility_Meldung As String = ""



End Module
