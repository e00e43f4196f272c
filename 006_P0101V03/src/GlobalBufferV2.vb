Option Explicit On

'***************************************************************************************************************************************************

''' <summary>
''' Module-level field, so every part of the program that imports this namespace works on the same
''' single instance of the project data.
''' </summary>
Public Module GlobalBufferV2

    ''' <summary>
    ''' Every array field is Nothing until Initialize has run on this very variable, and any index
    ''' access before that throws a NullReferenceException. Call it as bauV2.Initialize(). gurkeV2
    ''' is a structure, so calling it on a copy sizes only that copy's arrays.
    ''' </summary>
    Public bauV2 As gurkeV2  'Hauptstruktur für das Austauschformat V3 bzw. V2 (bei 67 Dateien ... wird der Dateityp automatisch erkannt)

    ''' <summary>
    ''' As a structure, assigning it to another variable copies the numbers and strings but only the
    ''' references of the arrays. Both copies then share the same array contents until one of them
    ''' runs Initialize and gets new arrays. It is marked Serializable, so renaming, removing or
    ''' retyping a field changes the stored form, and data written before such a change may no
    ''' longer read back. The five stations are separate sets of named fields rather than an array,
    ''' so a field added to one station has no counterpart in the other four unless it is added
    ''' there too.
    ''' </summary>
    <Serializable()> Public Structure gurkeV2

        'Hinweis:
        'die bauV1 enthält:
        '-die Projektkopfdaten
        '-die Windstationen inkl. der Profile und Gewichtsdaten
        '-einen Bereich, der zur Aufnahme von Formulardaten reserviert ist. Hier können frei Variablen vergeben werden.
        '-einen Bereich, der zur Aufnahme von Ausgabedaten dient. Hier legt die Auswertung die Ergebnisse ab.
        '-eine Variable, die je Form vergeben werden kann.
        'in den Unterstrukturen

        '*********************** gültig für alle Projekte ***************************************************************

        'Projektkopfdaten

        Dim ProgName As String                      'der Name des Programmes
        Dim ModulVersion As String                  'die Version des Moduls (wird für die unterschiedliche
        'Auswertung beim Einlesen der Dateien benötigt)
        Dim ModulVersionIntern As String            'die Version des Moduls (wird z. B. als Teil der Dateiendung verwendet)
        Dim DatenDateiEndung As String              'die Endung der Inputdaten
        Dim BlattzahlAusdruck As Integer            'die Blattzahl des Ausdrucks
        Dim BeginnBlattNummerierung As Integer      'der Beginn der Blattnummer
        Dim Benutzer As String                      'Name des Benutzers, der die Datei als letztes abgespeichert hat
        Dim Berechnet As Integer                    '=0 , nicht berechnet, =1 , berechnet
        Dim ModulBezeichnung As String              'die Bezeichnung des Modules (z. B. zum Drucken)
        Dim LokalerPC As String                     'der gerade verwendete PC
        Dim BerechnetOK As String                   'sind die Berechnungen O.K.
        Dim ModulBezeichnungUnicode() As Byte       'ModulBezeichnung in unicode für das Device-Context
        Dim ModulFlags As String                    'für die IGF Erweiterung
        ''' <summary>
        ''' The 1600-character limit matches the buffer sized for ModulBezeichnungAlleUnicode in
        ''' Initialize: 1600 characters at two bytes each take 3200 bytes. Raise both together.
        ''' </summary>
        Dim ModulBezeichnungAlle As String          'Achtung Länge max 1600 Zeichen
        Dim ModulBezeichnungAlleUnicode() As Byte   'als Unicode für das Device-Context

        ''' <summary>
        ''' Spare fields. They still count as fields for serialization, so removing them changes the
        ''' stored form like removing any other field.
        ''' </summary>
        Dim Dummy7 As String
        Dim Dummy8 As String
        Dim Dummy9 As String
        Dim Dummy10 As String
        Dim Dummy11 As String
        Dim Dummy12 As String
        Dim Dummy13 As String
        Dim Dummy14 As String
        Dim Dummy15 As String
        Dim Dummy16 As String
        Dim Dummy17 As String
        Dim Dummy18 As String
        Dim Dummy19 As String
        Dim Dummy20 As String


        '*********************** gültig für das Projekt LAMA ************************************************************

        'Windstation (1 bis 5)
        'Projektdaten (allgemein)

        'Windstation 1
        Dim wstnr1_Vgwst As Single          'der Vorgabewert der Wanddicke
        Dim wstnr1_MitVgwst As Integer      '=1 ja es wird die Wanddicke aus dem mitgegebenen Schlüssel übernommen
        'sofern sie größer ist als die aus dem Durchm. abgeleitete.
        Dim wstnr1_Wstnr As String          'Windstationsnummer - Bezeichnung
        Dim wstnr1_WstnrDatei As String     'Windstationsnummer - Bezeichnung (aus der Datei eingelesen)
        '                                   'hier wird, sofern vorhanden die ADB-Windstationsnummer abgelegt
        Dim wstnr1_WstnrTyp As Integer      'Typ der eingegebenen Windstationsnummer
        '=0, undefinierte WSTNR
        '=1, ADB-WSTNR
        '=2, GOST-WSTNR
        Dim wstnr1_zmat As Single           'Material - Zugfestigkeit bei max. Temperatur
        Dim wstnr1_zmpt As Single           'Material - Zugfestigkeit bei Planungs- oder Prüftemperatur
        Dim wstnr1_zmpt20 As Single         'Material - Zugfestigkeit bei 20°C
        Dim wstnr1_dinkb As String          'Material - DIN Kurzbezeichnung
        Dim wstnr1_wqull As String          'Material - Werkstoffqualität lt. DIN
        Dim wstnr1_asmev As String          'Material - ASME - Werkstoffbezeichnung
        Dim wstnr1_weart As String          'Bauart: "GP" - Glatt-Parallel
        'sonstige
        Dim wstnr1_awdrp As Integer         'Anzahl der Wanddickenrandwerte am Planungsrand
        Dim wstnr1_awdrm As Integer         'Anzahl der Wanddickenrandwerte am Mittelrand
        Dim wstnr1_rp2at As Single          'Wanddickenrandwert P2 aus Durchm. P2a berechnet -
        Dim wstnr1_rp2rt As Single          'Wanddickenrandwert P2 aus Durchm. P2r tangential -
        Dim wstnr1_rp1at As Single          'Wanddickenrandwert P1 aus Durchm. P1a berechnet -
        Dim wstnr1_rp1rt As Single          'Wanddickenrandwert P1 aus Durchm. P1r tangential -
        Dim wstnr1_rmat As Single           'Wanddickenrandwert M  aus Durchm. Ma berechnet -
        Dim wstnr1_rmrt As Single           'Wanddickenrandwert M  aus Durchm. Mr tangential
        Dim wstnr1_rpzt As Single           'Wanddickenrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr1_rpeht As Single          'Wanddickenrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr1_rmzt As Single           'Wanddickenrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr1_rmeht As Single          'Wanddickenrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr1_rmzht As Single          'Wanddickenrandwert M  aus Durchm. trompetenförmig tangential
        Dim wstnr1_sp2at As Single          'Spannungsrandwert P2  aus Durchm P2a berechnet --> 2D - FEM
        Dim wstnr1_sp2rt As Single          'Spannungsrandwert P2  aus Durchm. P2r tangential -
        Dim wstnr1_sp1at As Single          'Spannungsrandwert P1  aus Durchm. P1a berechnet --> 2D - FEM
        Dim wstnr1_sp1rt As Single          'Spannungsrandwert P1  aus Durchm. P1r tangential -
        Dim wstnr1_smat As Single           'Spannungsrandwert M   aus Durchm. Ma berechnet --> 2D-FEM
        Dim wstnr1_smrt As Single           'Spannungsrandwert M   aus Durchm. Mr tangential
        Dim wstnr1_spzt As Single           'Spannungsrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr1_speht As Single          'Spannungsrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr1_smzt As Single           'Spannungsrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr1_smeht As Single          'Spannungsrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr1_smzht As Single          'Spannungsrandwert M  trompetenförmig tangential
        Dim wstnr1_sp2pt As Single          'Spannungsrandwert P2 berechnet
        Dim wstnr1_sp1pt As Single          'Spannungsrandwert P1 berechnet
        Dim wstnr1_emoat As Single          'BeiwertEmoa aus gewählter Positionsnummer
        Dim wstnr1_emort As Single          'BeiwertEmor aus gewählter Positionsnummer
        Dim wstnr1_waedd As Single          'Wanddickenrandwert Ad aus Durchmesser
        Dim wstnr1_waedm As Single          'Wanddickenrandwert Am aus Durchmesser
        Dim wstnr1_waelf As Single          'Wanddickenrandwert Alf Ausrundung links
        Dim wstnr1_temlf As Single          'Spannungsrandwert Emax-lf

        'Windstation 2
        Dim wstnr2_Vgwst As Single          'der Vorgabewert der Wanddicke
        Dim wstnr2_MitVgwst As Integer
        Dim wstnr2_Wstnr As String          'Windstationsnummer - Bezeichnung
        Dim wstnr2_WstnrDatei As String     'Windstationsnummer - Bezeichnung (aus der Datei eingelesen)
        Dim wstnr2_WstnrTyp As Integer      'Typ der eingegebenen Windstationsnummer
        Dim wstnr2_zmat As Single           'Material - Zugfestigkeit bei max. Temperatur
        Dim wstnr2_zmpt As Single           'Material - Zugfestigkeit bei Planungs- oder Prüftemperatur
        Dim wstnr2_zmpt20 As Single         'Material - Zugfestigkeit bei 20°C
        Dim wstnr2_dinkb As String          'Material - DIN Kurzbezeichnung
        Dim wstnr2_wqull As String          'Material - Werkstoffqualität lt. DIN
        Dim wstnr2_asmev As String          'Material - ASME - Werkstoffbezeichnung
        Dim wstnr2_weart As String          'Bauart: "GP" - Glatt-Parallel
        'sonstige
        Dim wstnr2_awdrp As Integer         'Anzahl der Wanddickenrandwerte am Planungsrand
        Dim wstnr2_awdrm As Integer         'Anzahl der Wanddickenrandwerte am Mittelrand
        Dim wstnr2_rp2at As Single          'Wanddickenrandwert P2 aus Durchm. P2a berechnet -
        Dim wstnr2_rp2rt As Single          'Wanddickenrandwert P2 aus Durchm. P2r tangential -
        Dim wstnr2_rp1at As Single          'Wanddickenrandwert P1 aus Durchm. P1a berechnet -
        Dim wstnr2_rp1rt As Single          'Wanddickenrandwert P1 aus Durchm. P1r tangential -
        Dim wstnr2_rmat As Single           'Wanddickenrandwert M  aus Durchm. Ma berechnet -
        Dim wstnr2_rmrt As Single           'Wanddickenrandwert M  aus Durchm. Mr tangential
        Dim wstnr2_rpzt As Single           'Wanddickenrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr2_rpeht As Single          'Wanddickenrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr2_rmzt As Single           'Wanddickenrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr2_rmeht As Single          'Wanddickenrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr2_rmzht As Single          'Wanddickenrandwert M  aus Durchm. trompetenförmig tangential
        Dim wstnr2_sp2at As Single          'Spannungsrandwert P2  aus Durchm P2a berechnet --> 2D - FEM
        Dim wstnr2_sp2rt As Single          'Spannungsrandwert P2  aus Durchm. P2r tangential -
        Dim wstnr2_sp1at As Single          'Spannungsrandwert P1  aus Durchm. P1a berechnet --> 2D - FEM
        Dim wstnr2_sp1rt As Single          'Spannungsrandwert P1  aus Durchm. P1r tangential -
        Dim wstnr2_smat As Single           'Spannungsrandwert M   aus Durchm. Ma berechnet --> 2D-FEM
        Dim wstnr2_smrt As Single           'Spannungsrandwert M   aus Durchm. Mr tangential
        Dim wstnr2_spzt As Single           'Spannungsrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr2_speht As Single          'Spannungsrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr2_smzt As Single           'Spannungsrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr2_smeht As Single          'Spannungsrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr2_smzht As Single          'Spannungsrandwert M  trompetenförmig tangential
        Dim wstnr2_sp2pt As Single          'Spannungsrandwert P2 berechnet
        Dim wstnr2_sp1pt As Single          'Spannungsrandwert P1 berechnet
        Dim wstnr2_emoat As Single          'BeiwertEmoa aus gewählter Positionsnummer
        Dim wstnr2_emort As Single          'BeiwertEmor aus gewählter Positionsnummer
        Dim wstnr2_waedd As Single          'Wanddickenrandwert Ad aus Durchmesser
        Dim wstnr2_waedm As Single          'Wanddickenrandwert Am aus Durchmesser
        Dim wstnr2_waelf As Single          'Wanddickenrandwert Alf Ausrundung links
        Dim wstnr2_temlf As Single          'Spannungsrandwert Emax-lf

        'Windstation 3
        Dim wstnr3_Vgwst As Single          'der Vorgabewert der Wanddicke
        Dim wstnr3_MitVgwst As Integer
        Dim wstnr3_Wstnr As String          'Windstationsnummer - Bezeichnung
        Dim wstnr3_WstnrDatei As String     'Windstationsnummer - Bezeichnung (aus der Datei eingelesen)
        Dim wstnr3_WstnrTyp As Integer      'Typ der eingegebenen Windstationsnummer
        Dim wstnr3_zmat As Single           'Material - Zugfestigkeit bei max. Temperatur
        Dim wstnr3_zmpt As Single           'Material - Zugfestigkeit bei Planungs- oder Prüftemperatur
        Dim wstnr3_zmpt20 As Single         'Material - Zugfestigkeit bei 20°C
        Dim wstnr3_dinkb As String          'Material - DIN Kurzbezeichnung
        Dim wstnr3_wqull As String          'Material - Werkstoffqualität lt. DIN
        Dim wstnr3_asmev As String          'Material - ASME - Werkstoffbezeichnung
        Dim wstnr3_weart As String          'Bauart: "GP" - Glatt-Parallel
        'sonstige
        Dim wstnr3_awdrp As Integer         'Anzahl der Wanddickenrandwerte am Planungsrand
        Dim wstnr3_awdrm As Integer         'Anzahl der Wanddickenrandwerte am Mittelrand
        Dim wstnr3_rp2at As Single          'Wanddickenrandwert P2 aus Durchm. P2a berechnet -
        Dim wstnr3_rp2rt As Single          'Wanddickenrandwert P2 aus Durchm. P2r tangential -
        Dim wstnr3_rp1at As Single          'Wanddickenrandwert P1 aus Durchm. P1a berechnet -
        Dim wstnr3_rp1rt As Single          'Wanddickenrandwert P1 aus Durchm. P1r tangential -
        Dim wstnr3_rmat As Single           'Wanddickenrandwert M  aus Durchm. Ma berechnet -
        Dim wstnr3_rmrt As Single           'Wanddickenrandwert M  aus Durchm. Mr tangential
        Dim wstnr3_rpzt As Single           'Wanddickenrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr3_rpeht As Single          'Wanddickenrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr3_rmzt As Single           'Wanddickenrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr3_rmeht As Single          'Wanddickenrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr3_rmzht As Single          'Wanddickenrandwert M  aus Durchm. trompetenförmig tangential
        Dim wstnr3_sp2at As Single          'Spannungsrandwert P2  aus Durchm P2a berechnet --> 2D - FEM
        Dim wstnr3_sp2rt As Single          'Spannungsrandwert P2  aus Durchm. P2r tangential -
        Dim wstnr3_sp1at As Single          'Spannungsrandwert P1  aus Durchm. P1a berechnet --> 2D - FEM
        Dim wstnr3_sp1rt As Single          'Spannungsrandwert P1  aus Durchm. P1r tangential -
        Dim wstnr3_smat As Single           'Spannungsrandwert M   aus Durchm. Ma berechnet --> 2D-FEM
        Dim wstnr3_smrt As Single           'Spannungsrandwert M   aus Durchm. Mr tangential
        Dim wstnr3_spzt As Single           'Spannungsrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr3_speht As Single          'Spannungsrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr3_smzt As Single           'Spannungsrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr3_smeht As Single          'Spannungsrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr3_smzht As Single          'Spannungsrandwert M  trompetenförmig tangential
        Dim wstnr3_sp2pt As Single          'Spannungsrandwert P2 berechnet
        Dim wstnr3_sp1pt As Single          'Spannungsrandwert P1 berechnet
        Dim wstnr3_emoat As Single          'BeiwertEmoa aus gewählter Positionsnummer
        Dim wstnr3_emort As Single          'BeiwertEmor aus gewählter Positionsnummer
        Dim wstnr3_waedd As Single          'Wanddickenrandwert Ad aus Durchmesser
        Dim wstnr3_waedm As Single          'Wanddickenrandwert Am aus Durchmesser
        Dim wstnr3_waelf As Single          'Wanddickenrandwert Alf Ausrundung links
        Dim wstnr3_temlf As Single          'Spannungsrandwert Emax-lf


        'Windstation 4
        Dim wstnr4_Vgwst As Single          'der Vorgabewert der Wanddicke
        Dim wstnr4_MitVgwst As Integer
        Dim wstnr4_Wstnr As String          'Windstationsnummer - Bezeichnung
        Dim wstnr4_WstnrDatei As String     'Windstationsnummer - Bezeichnung (aus der Datei eingelesen)
        Dim wstnr4_WstnrTyp As Integer      'Typ der eingegebenen Windstationsnummer
        Dim wstnr4_zmat As Single           'Material - Zugfestigkeit bei max. Temperatur
        Dim wstnr4_zmpt As Single           'Material - Zugfestigkeit bei Planungs- oder Prüftemperatur
        Dim wstnr4_zmpt20 As Single         'Material - Zugfestigkeit bei 20°C
        Dim wstnr4_dinkb As String          'Material - DIN Kurzbezeichnung
        Dim wstnr4_wqull As String          'Material - Werkstoffqualität lt. DIN
        Dim wstnr4_asmev As String          'Material - ASME - Werkstoffbezeichnung
        Dim wstnr4_weart As String          'Bauart: "GP" - Glatt-Parallel
        'sonstige
        Dim wstnr4_awdrp As Integer         'Anzahl der Wanddickenrandwerte am Planungsrand
        Dim wstnr4_awdrm As Integer         'Anzahl der Wanddickenrandwerte am Mittelrand
        Dim wstnr4_rp2at As Single          'Wanddickenrandwert P2 aus Durchm. P2a berechnet -
        Dim wstnr4_rp2rt As Single          'Wanddickenrandwert P2 aus Durchm. P2r tangential -
        Dim wstnr4_rp1at As Single          'Wanddickenrandwert P1 aus Durchm. P1a berechnet -
        Dim wstnr4_rp1rt As Single          'Wanddickenrandwert P1 aus Durchm. P1r tangential -
        Dim wstnr4_rmat As Single           'Wanddickenrandwert M  aus Durchm. Ma berechnet -
        Dim wstnr4_rmrt As Single           'Wanddickenrandwert M  aus Durchm. Mr tangential
        Dim wstnr4_rpzt As Single           'Wanddickenrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr4_rpeht As Single          'Wanddickenrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr4_rmzt As Single           'Wanddickenrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr4_rmeht As Single          'Wanddickenrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr4_rmzht As Single          'Wanddickenrandwert M  aus Durchm. trompetenförmig tangential
        Dim wstnr4_sp2at As Single          'Spannungsrandwert P2  aus Durchm P2a berechnet --> 2D - FEM
        Dim wstnr4_sp2rt As Single          'Spannungsrandwert P2  aus Durchm. P2r tangential -
        Dim wstnr4_sp1at As Single          'Spannungsrandwert P1  aus Durchm. P1a berechnet --> 2D - FEM
        Dim wstnr4_sp1rt As Single          'Spannungsrandwert P1  aus Durchm. P1r tangential -
        Dim wstnr4_smat As Single           'Spannungsrandwert M   aus Durchm. Ma berechnet --> 2D-FEM
        Dim wstnr4_smrt As Single           'Spannungsrandwert M   aus Durchm. Mr tangential
        Dim wstnr4_spzt As Single           'Spannungsrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr4_speht As Single          'Spannungsrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr4_smzt As Single           'Spannungsrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr4_smeht As Single          'Spannungsrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr4_smzht As Single          'Spannungsrandwert M  trompetenförmig tangential
        Dim wstnr4_sp2pt As Single          'Spannungsrandwert P2 berechnet
        Dim wstnr4_sp1pt As Single          'Spannungsrandwert P1 berechnet
        Dim wstnr4_emoat As Single          'BeiwertEmoa aus gewählter Positionsnummer
        Dim wstnr4_emort As Single          'BeiwertEmor aus gewählter Positionsnummer
        Dim wstnr4_waedd As Single          'Wanddickenrandwert Ad aus Durchmesser
        Dim wstnr4_waedm As Single          'Wanddickenrandwert Am aus Durchmesser
        Dim wstnr4_waelf As Single          'Wanddickenrandwert Alf Ausrundung links
        Dim wstnr4_temlf As Single          'Spannungsrandwert Emax-lf

        'Windstation 5
        Dim wstnr5_Vgwst As Single          'der Vorgabewert der Wanddicke
        Dim wstnr5_MitVgwst As Integer
        Dim wstnr5_Wstnr As String          'Windstationsnummer - Bezeichnung
        Dim wstnr5_WstnrDatei As String     'Windstationsnummer - Bezeichnung (aus der Datei eingelesen)
        Dim wstnr5_WstnrTyp As Integer      'Typ der eingegebenen Windstationsnummer
        Dim wstnr5_zmat As Single           'Material - Zugfestigkeit bei max. Temperatur
        Dim wstnr5_zmpt As Single           'Material - Zugfestigkeit bei Planungs- oder Prüftemperatur
        Dim wstnr5_zmpt20 As Single         'Material - Zugfestigkeit bei 20°C
        Dim wstnr5_dinkb As String          'Material - DIN Kurzbezeichnung
        Dim wstnr5_wqull As String          'Material - Werkstoffqualität lt. DIN
        Dim wstnr5_asmev As String          'Material - ASME - Werkstoffbezeichnung
        Dim wstnr5_weart As String          'Bauart: "GP" - Glatt-Parallel
        'sonstige
        Dim wstnr5_awdrp As Integer         'Anzahl der Wanddickenrandwerte am Planungsrand
        Dim wstnr5_awdrm As Integer         'Anzahl der Wanddickenrandwerte am Mittelrand
        Dim wstnr5_rp2at As Single          'Wanddickenrandwert P2 aus Durchm. P2a berechnet -
        Dim wstnr5_rp2rt As Single          'Wanddickenrandwert P2 aus Durchm. P2r tangential -
        Dim wstnr5_rp1at As Single          'Wanddickenrandwert P1 aus Durchm. P1a berechnet -
        Dim wstnr5_rp1rt As Single          'Wanddickenrandwert P1 aus Durchm. P1r tangential -
        Dim wstnr5_rmat As Single           'Wanddickenrandwert M  aus Durchm. Ma berechnet -
        Dim wstnr5_rmrt As Single           'Wanddickenrandwert M  aus Durchm. Mr tangential
        Dim wstnr5_rpzt As Single           'Wanddickenrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr5_rpeht As Single          'Wanddickenrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr5_rmzt As Single           'Wanddickenrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr5_rmeht As Single          'Wanddickenrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr5_rmzht As Single          'Wanddickenrandwert M  aus Durchm. trompetenförmig tangential
        Dim wstnr5_sp2at As Single          'Spannungsrandwert P2  aus Durchm P2a berechnet --> 2D - FEM
        Dim wstnr5_sp2rt As Single          'Spannungsrandwert P2  aus Durchm. P2r tangential -
        Dim wstnr5_sp1at As Single          'Spannungsrandwert P1  aus Durchm. P1a berechnet --> 2D - FEM
        Dim wstnr5_sp1rt As Single          'Spannungsrandwert P1  aus Durchm. P1r tangential -
        Dim wstnr5_smat As Single           'Spannungsrandwert M   aus Durchm. Ma berechnet --> 2D-FEM
        Dim wstnr5_smrt As Single           'Spannungsrandwert M   aus Durchm. Mr tangential
        Dim wstnr5_spzt As Single           'Spannungsrandwert P  zylindrisch tangential + kegelig tangential
        Dim wstnr5_speht As Single          'Spannungsrandwert P  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr5_smzt As Single           'Spannungsrandwert M  zylindrisch tangential + kegelig tangential
        Dim wstnr5_smeht As Single          'Spannungsrandwert M  Zylinderhalbkugel tangential + kegelig tangential
        Dim wstnr5_smzht As Single          'Spannungsrandwert M  trompetenförmig tangential
        Dim wstnr5_sp2pt As Single          'Spannungsrandwert P2 berechnet
        Dim wstnr5_sp1pt As Single          'Spannungsrandwert P1 berechnet
        Dim wstnr5_emoat As Single          'BeiwertEmoa aus gewählter Positionsnummer
        Dim wstnr5_emort As Single          'BeiwertEmor aus gewählter Positionsnummer
        Dim wstnr5_waedd As Single          'Wanddickenrandwert Ad aus Durchmesser
        Dim wstnr5_waedm As Single          'Wanddickenrandwert Am aus Durchmesser
        Dim wstnr5_waelf As Single          'Wanddickenrandwert Alf Ausrundung links
        Dim wstnr5_temlf As Single          'Spannungsrandwert Emax-lf

        'Spezbz
        Dim spez1_MitSpezbz As Integer    '=1, Spezialbezeichnung mitgegeben (für z. B. Materialwahl)
        'sonstige
        Dim spez1_Spezbz As String        'INTERNATIONALE BEZEICHNUNG bzw. NUMMER
        Dim spez1_SpezbzTyp As Integer    'Typ des Interzeptblattes    (=0 (default) Standardinterzeptblatt)
        Dim spez1_SpezbzBArt As Integer   'Baumuster des Interzeptblattes (je nach Baumuster - Gehäuseform und Plandeckel (wird später als Schlüssel für die Windstation verwendet)
        Dim spez1_Intern_DIN_Spezbz As String        'Ableitung zum Normenvergleich
        Dim spez1_Intern_ASME_Spezbz As String       'Ableitung zum Normenvergleich

        'Dichtebezeichnung (allgemein)
        '                             --> dazu gehören die Abmessungen (z. B. Dicken, Durchmesser)
        '                             --> sind Orientierungshinweise z. B. DN 300 - d.h. Ordnung und Einteilung der Daten
        Dim dicbez1_dicbez As String              'Dichtebezeichnung oder dient als Ordnungs- und Vergleichskriterium bzw. als Wahlhilfe
        'Dichtung
        Dim dicbez1_da As Single           'Außendurchmesser
        Dim dicbez1_di As Single           'Innendurchmesser
        Dim dicbez1_dicart As Integer      'Dichtungsart
        Dim dicbez1_mitDa As Integer       '=0 soll nachgerechnet werden, =1 nein (unveränderlich)
        Dim dicbez1_mitDi As Integer       '=0 soll nachgerechnet werden, =1 nein (unveränderlich)
        Dim dicbez1_m As Single            'Formzahl nach DIN
        Dim dicbez1_Svu As Single          'Sollvorspannung
        Dim dicbez1_dd As Single           'Dichtungsdicke (wesentliche Größe im Zusammenhang mit der Vorspannungsberechnung (variable Größe))
        Dim dicbez1_bd As Single           'Dichtungsbreite
        Dim dicbez1_my As Single           'my - Nau F 206 = 0.3..0.35 unbesetzt
        'z.B. die Einbaudicke von Dichtungen (nau F206 = 2.5mm ,Sollwert)
        Dim dicbez1_rdummy1 As Single
        Dim dicbez1_rdummy2 As Single
        Dim dicbez1_rdummy3 As Single
        Dim dicbez1_rdummy4 As Single
        Dim dicbez1_rdummy5 As Single
        Dim dicbez1_rdummy6 As Single
        Dim dicbez1_rdummy7 As Single
        Dim dicbez1_rdummy8 As Single
        Dim dicbez1_rdummy9 As Single
        Dim dicbez1_rdummy10 As Single
        Dim dicbez1_KNS As Integer
        Dim dicbez1_idummy1 As Integer
        Dim dicbez1_idummy2 As Integer
        Dim dicbez1_idummy3 As Integer
        Dim dicbez1_idummy4 As Integer
        Dim dicbez1_idummy5 As Integer
        Dim dicbez1_idummy6 As Integer
        Dim dicbez1_idummy7 As Integer
        Dim dicbez1_idummy8 As Integer
        Dim dicbez1_idummy9 As Integer

        'gewdat
        Dim gewdat_p As Single          'Druck
        Dim gewdat_dfmmin As Single     'Flanschdurchmesser INNEN
        Dim gewdat_dfmmax As Single     'Flanschdurchmesser INNEN
        Dim gewdat_dkmmin As Single     'Flanschdurchmesser INNEN
        Dim gewdat_dkmmax As Single     'Flanschdurchmesser INNEN
        Dim gewdat_dabmax As Single     'Bolzendurchmesser AUSSEN
        Dim gewdat_dabmin As Single     'Bolzendurchmesser AUSSEN
        Dim gewdat_dfbmax As Single     'Flanschdurchmesser AUSSEN
        Dim gewdat_dfbmin As Single     'Flanschdurchmesser AUSSEN
        Dim gewdat_dkbmax As Single     'Teilkeisdurchmesser AUSSEN
        Dim gewdat_dkbmin As Single     'Teilkeisdurchmesser AUSSEN
        Dim gewdat_dami As Single       'Mutteraussendurchmesser I
        Dim gewdat_dama As Single       'Mutteraussendurchmesser II
        Dim gewdat_ds As Single         'Bolzendurchmesser Spannstelle
        Dim gewdat_df As Single         'Flanschdurchmesser
        Dim gewdat_dkm As Single        'Lochkreisdurchmesser
        Dim gewdat_dmin As Single       'Außendurchmesser des Bolzenlochkreises M
        Dim gewdat_dspann As Single     'Spannstellendurchmesser
        Dim gewdat_phi As Single        'Winkelwert (Gewinde)
        Dim gewdat_rhos As Single       'Dichte Stahl
        Dim gewdat_rho As Single        'Dichte Medium
        Dim gewdat_hebel As Single      'Hebel
        Dim gewdat_schwm As Single      'Innenschwerpunkt AN
        Dim gewdat_din As Single        'Innendurchmesser
        Dim gewdat_din_schl As Single   'Innendurchmesser für Schlaufen
        Dim gewdat_eckm As Single       'Eckenmaß für Vierkant
        Dim gewdat_ringsch As Single    'Ringschlüsselweite
        Dim gewdat_stecksch As Single   'Steckschlüsselweite
        Dim gewdat_bolzen_ds_b1 As Single
        Dim gewdat_bolzen_ds_b3 As Single
        Dim gewdat_bolzen_ss_e As Single

        'Ausgabewerte
        Dim AusgabeUnit() As Single                     'Aufnahme für 52 Einheiten
        Dim form1_Anlage As String                      'String für Anlage
        Dim form1_TurbinenNummer As String              'String für Turbinennummer
        Dim form1_AngebotNummer As String               'String für Angebotsnummer
        Dim form1_AngebotPosition As String             'String für Angebotsposition
        Dim form1_KommissionNummer As String            'String für Kommissionummer
        Dim form1_KommissionPosition As String          'String für Kommissionposition
        Dim form1_BestellNummer As String               'String für Bestellnummer
        Dim form1_Anschlusswerkstoff As String          'String für Anschlusswerkstoff
        Dim form1_GehaeuseWerkstoff As String           'String für Gehäusewerkstoff
        Dim form1_Schweissende As String                'String für Schweissende
        Dim form1_Fugenform As String                   'String für Fugenform
        Dim form1_Flansch As String                     'String für Flanschangabe einer Klappe
        Dim form1_Entwaesserung As String               'String für Entwässerung einer Klappe
        Dim form1_EntwaesserungWerkstoff As String      'String für Entwässerung einer Klappe
        ''' <summary>
        ''' Each of these byte buffers gets 161 bytes (indices 0 to 160) in Initialize. At two bytes
        ''' per character that holds 80 characters plus one spare byte, and the text must fit in
        ''' that space.
        ''' </summary>
        Dim form1_AnlageUnicode() As Byte               'das Gleiche in Unicode !
        Dim form1_TurbinenNummerUnicode() As Byte
        Dim form1_AngebotNummerUnicode() As Byte
        Dim form1_AngebotPositionUnicode() As Byte
        Dim form1_KommissionNummerUnicode() As Byte
        Dim form1_KommissionPositionUnicode() As Byte
        Dim form1_BestellNummerUnicode() As Byte
        Dim form1_AnschlusswerkstoffUnicode() As Byte
        Dim form1_GehaeuseWerkstoffUnicode() As Byte
        Dim form1_SchweissendeUnicode() As Byte
        Dim form1_FugenformUnicode() As Byte
        Dim form1_FlanschUnicode() As Byte
        Dim form1_EntwaesserungUnicode() As Byte
        Dim form1_EntwaesserungWerkstoffUnicode() As Byte
        Dim form1_GewaehlteSerie As Integer             'die gewählte Serie der Klappe
        Dim form1_GewaehlterTyp803neu As Integer        'der gewünschte Typ der Klappe
        Dim form1_GewaehlterTyp803alt As Integer        'der gewünschte Typ der Klappe
        Dim form1_GewaehlterTyp801 As Integer           'der gewünschte Typ der Klappe
        Dim form1_GewaehlterTyp802 As Integer           'der gewünschte Typ der Klappe
        Dim form1_GewaehlterAntrieb803neu As Integer    'der gewünschte Antrieb
        Dim form1_GewaehlterAntrieb803alt As Integer    'der gewünschte Antrieb
        Dim form1_GewaehlterAntrieb801 As Integer       'der gewünschte Antrieb
        Dim form1_GewaehlterAntrieb802 As Integer       'der gewünschte Antrieb
        Dim form1_WSTNRGehaeuse As Integer              'die durch DrtBase gelieferte GEHAEUSE-WSTNR
        Dim form1_WSTNRAnschluss As Integer             'die durch DrtBase gelieferte ANSCHLUSS-WSTNR
        Dim form1_WSTNREntwaesserung As Integer         'die durch DrtBase gelieferte ENTWAESSERUNG-WSTNR
        Dim form1_GewaehlterAnschluss803neu As String  'der gewünschte Anschluss
        Dim form1_GewaehlterAnschluss803alt As String   'der gewünschte Anschluss
        Dim form1_GewaehlterAnschluss801 As String      'der gewünschte Anschluss
        Dim form1_GewaehlterAnschluss802 As String      'der gewünschte Anschluss
        Dim form1_GewaehltMitAntrieb803neu As String    'der gewünschte Anschluss
        Dim form1_GewaehltMitAntrieb803alt As String    'der gewünschte Anschluss
        Dim form1_GewaehltMitAntrieb801 As String       'der gewünschte Anschluss
        Dim form1_GewaehltMitAntrieb802 As String       'der gewünschte Anschluss
        Dim form1_GewaehltMitMessumformer803neu As String    'der gewünschte Anschluss
        Dim form1_GewaehltMitMessumformer803alt As String    'der gewünschte Anschluss
        Dim form1_GewaehltMitMessumformer801 As String       'der gewünschte Anschluss
        Dim form1_GewaehltMitMessumformer802 As String       'der gewünschte Anschluss
        Dim form1_GewaehlterKlappentyp803neu As String    'der gewünschte Klappentyp
        Dim form1_GewaehlterKlappentyp803alt As String    'der gewünschte Klappentyp
        Dim form1_GewaehlterKlappentyp801 As String       'der gewünschte Klappentyp
        Dim form1_GewaehlterKlappentyp802 As String       'der gewünschte Klappentyp
        Dim form1_dnpos As Integer                      'die gewünschte Nennweite
        Dim form1_dn As Single                          'die gefundene normale Nennweite
        Dim form1_d0 As Single                          'der Eröffnungsdurchmesser  der Klappe
        ''' <summary>
        ''' Initialize sizes this array and all load-case arrays below to 0 to 26, so each has 27
        ''' slots. The loop that fills their start values depends on that same bound.
        ''' </summary>
        Dim form1_Lastfall() As Integer                 'Array für die Lastfälle ... als Aufforderung für Drt-Base
        Dim form1_Lastfall_Bez() As String             'Array für die Lastfallbezeichnung
        Dim form1_Lastfall_pb() As Single               'Lastfälle Druck
        Dim form1_Lastfall_tb() As Single               'Lastfälle Temperatur
        Dim form1_Lastfall_qm() As Single               'Lastfälle Durchfluss
        ''' <summary>
        ''' One fixed buffer per letter from A to Z. Each has 161 bytes after Initialize, the same
        ''' size as the other Unicode buffers.
        ''' </summary>
        Dim form1_LastfallA_Bez_Unicode() As Byte       'Lastfallbezeichnung in Unicode
        Dim form1_LastfallB_Bez_Unicode() As Byte
        Dim form1_LastfallC_Bez_Unicode() As Byte
        Dim form1_LastfallD_Bez_Unicode() As Byte
        Dim form1_LastfallE_Bez_Unicode() As Byte
        Dim form1_LastfallF_Bez_Unicode() As Byte
        Dim form1_LastfallG_Bez_Unicode() As Byte
        Dim form1_LastfallH_Bez_Unicode() As Byte
        Dim form1_LastfallI_Bez_Unicode() As Byte
        Dim form1_LastfallJ_Bez_Unicode() As Byte
        Dim form1_LastfallK_Bez_Unicode() As Byte
        Dim form1_LastfallL_Bez_Unicode() As Byte
        Dim form1_LastfallM_Bez_Unicode() As Byte
        Dim form1_LastfallN_Bez_Unicode() As Byte
        Dim form1_LastfallO_Bez_Unicode() As Byte
        Dim form1_LastfallP_Bez_Unicode() As Byte
        Dim form1_LastfallQ_Bez_Unicode() As Byte
        Dim form1_LastfallR_Bez_Unicode() As Byte
        Dim form1_LastfallS_Bez_Unicode() As Byte
        Dim form1_LastfallT_Bez_Unicode() As Byte
        Dim form1_LastfallU_Bez_Unicode() As Byte
        Dim form1_LastfallV_Bez_Unicode() As Byte
        Dim form1_LastfallW_Bez_Unicode() As Byte
        Dim form1_LastfallX_Bez_Unicode() As Byte
        Dim form1_LastfallY_Bez_Unicode() As Byte
        Dim form1_LastfallZ_Bez_Unicode() As Byte
        Dim form1_unit() As Integer
        Dim form1_werte1() As Single                    'Array für die Werte aus Form1
        Dim form1_803neu_KMasseFlag As Integer          'Flag für 803 NEU - Klappenmass mit Sitzring
        Dim form1_801_KMasseFlag As Integer             'Flag für 801 - Klappenmass mit Sitzring
        Dim form1_802_KMasseFlag As Integer             'Flag für 802 - Klappenmass mit Sitzring
        Dim form1_werte3() As Single
        Dim form1_werte4() As Single
        Dim form1_werte5() As Single
        Dim form1_werte6() As Single
        ''' <summary>
        ''' These per-load-case arrays are sized 0 to 26 in Initialize, together with
        ''' form1_Lastfall. Their Single entries start at 3.0E+33 and form1_medium_art starts at 0.
        ''' </summary>
        Dim form1_dichte() As Single
        Dim form1_alpha() As Single
        Dim form1_v_dn() As Single
        Dim form1_v_d0() As Single
        Dim form1_pv() As Single
        Dim form1_zeta_dn() As Single
        Dim form1_zeta_d0() As Single
        Dim form1_medium_art() As Integer
        Dim form1_typbez803neu As String ' Klappbezeichnung für Ausgabe
        Dim form1_typbez803alt As String ' Klappbezeichnung für Ausgabe
        Dim form1_typbez801 As String    ' Klappbezeichnung für Ausgabe
        Dim form1_typbez802 As String    ' Klappbezeichnung für Ausgabe

        '-------------
        Dim SingleDummy() As Single             'Speicherplatzreservierung (1000 Werte + Null-Satz)
        Dim IntegerDummy() As Integer           'Speicherplatzreservierung (1000 Werte + Null-Satz)
        Dim StringDummy() As String             'Speicherplatzreservierung (1000 Werte + Null-Satz)

        ''' <summary>
        ''' Sizes every array field of the structure and gives the load-case arrays their start
        ''' values. ReDim without Preserve discards existing contents, so a second call resets all
        ''' arrays, including entered load cases and Unicode texts. Scalar and String fields are not
        ''' touched: they keep their values, and strings never set stay Nothing.
        ''' </summary>
        Sub Initialize()
            'verwendete Arrays initialisieren

            ReDim AusgabeUnit(51)
            ' 161 bytes (indices 0 to 160), which is 80 characters at two bytes each plus one
            ' spare byte.
            ReDim ModulBezeichnungUnicode(160)  'da geht es um eine ausreichende Länge
            ' 3201 bytes (indices 0 to 3200). The 1600 characters allowed for ModulBezeichnungAlle
            ' need 3200 bytes at two bytes per character.
            ReDim ModulBezeichnungAlleUnicode(3200)  'da geht es um eine ausreichende Länge
            ReDim form1_AnlageUnicode(160)
            ReDim form1_TurbinenNummerUnicode(160)
            ReDim form1_AngebotNummerUnicode(160)
            ReDim form1_AngebotPositionUnicode(160)
            ReDim form1_KommissionNummerUnicode(160)
            ReDim form1_KommissionPositionUnicode(160)
            ReDim form1_BestellNummerUnicode(160)
            ReDim form1_AnschlusswerkstoffUnicode(160)
            ReDim form1_GehaeuseWerkstoffUnicode(160)
            ReDim form1_SchweissendeUnicode(160)
            ReDim form1_FugenformUnicode(160)
            ReDim form1_FlanschUnicode(160)
            ReDim form1_EntwaesserungUnicode(160)
            ReDim form1_EntwaesserungWerkstoffUnicode(160)
            ReDim form1_LastfallA_Bez_Unicode(160)
            ReDim form1_LastfallB_Bez_Unicode(160)
            ReDim form1_LastfallC_Bez_Unicode(160)
            ReDim form1_LastfallD_Bez_Unicode(160)
            ReDim form1_LastfallE_Bez_Unicode(160)
            ReDim form1_LastfallF_Bez_Unicode(160)
            ReDim form1_LastfallG_Bez_Unicode(160)
            ReDim form1_LastfallH_Bez_Unicode(160)
            ReDim form1_LastfallI_Bez_Unicode(160)
            ReDim form1_LastfallJ_Bez_Unicode(160)
            ReDim form1_LastfallK_Bez_Unicode(160)
            ReDim form1_LastfallL_Bez_Unicode(160)
            ReDim form1_LastfallM_Bez_Unicode(160)
            ReDim form1_LastfallN_Bez_Unicode(160)
            ReDim form1_LastfallO_Bez_Unicode(160)
            ReDim form1_LastfallP_Bez_Unicode(160)
            ReDim form1_LastfallQ_Bez_Unicode(160)
            ReDim form1_LastfallR_Bez_Unicode(160)
            ReDim form1_LastfallS_Bez_Unicode(160)
            ReDim form1_LastfallT_Bez_Unicode(160)
            ReDim form1_LastfallU_Bez_Unicode(160)
            ReDim form1_LastfallV_Bez_Unicode(160)
            ReDim form1_LastfallW_Bez_Unicode(160)
            ReDim form1_LastfallX_Bez_Unicode(160)
            ReDim form1_LastfallY_Bez_Unicode(160)
            ReDim form1_LastfallZ_Bez_Unicode(160)
            '-----------------------------------------------------------------------------------------------
            ReDim form1_Lastfall(26)
            ' Each of these arrays gets indices 0 to 26. Until the loop below runs, the String
            ' array holds Nothing in every slot and the Single arrays hold 0.
            ReDim form1_Lastfall_Bez(26)
            ReDim form1_Lastfall_pb(26)
            ReDim form1_Lastfall_tb(26)
            ReDim form1_Lastfall_qm(26)
            ReDim form1_dichte(26)
            ReDim form1_alpha(26)
            ReDim form1_v_dn(26)
            ReDim form1_v_d0(26)
            ReDim form1_pv(26)
            ReDim form1_zeta_dn(26)
            ReDim form1_zeta_d0(26)
            ReDim form1_medium_art(26)
            ' The ReDim statements above use the literal 26, while the loop uses this constant. If
            ' one is changed without the other, the loop either runs past the end
            ' (IndexOutOfRangeException) or leaves the top slots at their ReDim defaults.
            Const LASTFALL_MAXIMALE_INDEX As Integer = 26
            For h As Integer = 0 To LASTFALL_MAXIMALE_INDEX
                ' Integer entries start at 0 and names at an empty string, so every load case has
                ' a defined value here instead of Nothing.
                form1_Lastfall(h) = 0
                form1_Lastfall_Bez(h) = ""
                ' Single entries start at 3.0E+33 rather than 0, which is well inside the Single
                ' range (maximum about 3.4E+38). A test for this start value should compare
                ' against the Single literal 3.0E+33F. The Single widened to Double need not equal
                ' the Double literal 3.0E+33.
                form1_Lastfall_pb(h) = 3.0E+33F
                form1_Lastfall_tb(h) = 3.0E+33F
                form1_Lastfall_qm(h) = 3.0E+33F
                form1_dichte(h) = 3.0E+33F
                form1_alpha(h) = 3.0E+33F
                form1_v_dn(h) = 3.0E+33F
                form1_v_d0(h) = 3.0E+33F
                form1_pv(h) = 3.0E+33F
                form1_zeta_dn(h) = 3.0E+33F
                form1_zeta_d0(h) = 3.0E+33F
                form1_medium_art(h) = 0
            Next
            '-----------------------------------------------------------------------------------------------
            ReDim form1_unit(15)
            ' Sizes are: form1_unit and form1_werte1 0 to 15 (16 slots), form1_werte3 to
            ' form1_werte5 0 to 21 (22 slots), and form1_werte6 0 to 20 (21 slots). None of these
            ' are filled here, so every element starts at 0 after the ReDim.
            ReDim form1_werte1(15)
            ReDim form1_werte3(21)
            ReDim form1_werte4(21)
            ReDim form1_werte5(21)
            ReDim form1_werte6(20)
            ' ReDim(1000) gives indices 0 to 1000, which is 1001 elements: the 1000 expected
            ' values plus the zero slot named at the field declarations.
            ReDim SingleDummy(1000)  'wir erwarten bis zu 1000 Werte
            ReDim IntegerDummy(1000)  'wir erwarten bis zu 1000 Werte
            ReDim StringDummy(1000)  'wir erwarten bis zu 1000 Werte

            Dim MaxDummy As Integer
            MaxDummy = UBound(SingleDummy)
            For h As Integer = 0 To MaxDummy
                SingleDummy(h) = 3.0E+33F
            Next
            MaxDummy = UBound(IntegerDummy)
            For h As Integer = 0 To MaxDummy
                IntegerDummy(h) = 0
            Next
            MaxDummy = UBound(StringDummy)
            For h As Integer = 0 To MaxDummy
                StringDummy(h) = ""
            Next

        End Sub

    End Structure

End Module
