' Decides whether a calling program or form (woher) may use a named feature (was), returning a
' Boolean to the caller. One function walks a chain of fixed caller/feature pairs, and each branch
' grants access from one or more sources: the Utility_WelvenorNetz flag, user permission flags,
' the presence of a help or data file, an INI entry, or one character at a fixed position in a
' FLAG string read through UTILITYLeseVBREG. Utility_Diktator set to -1 bypasses every check. Any
' pair not listed returns False.
Option Strict Off
Option Explicit On

Partial Public Module Utility
    'Zugriff ueber das Welvenornetz?
    'Generell alles erlauben, wenn -1
    'Alle INI Parameter, die keine Pfade betreffen

    'zentrale Variablen fuer die Benutzerrechte

    Public Function UTILITYErlaubteFunktionen(woher As String, was As String) As Boolean
        Dim Autorisiert As String = ""
        Dim DateiName As String = ""
        ' Only the ERWERG branch reads this INI path, using the network user name as its section.
        Dim DateiPfadDaten As String = Utility_ProgPfadDaten + "BABSY32.INI"
        Dim User As String = Utility_NWUserName
        Dim Jahr As String = ""

        ' The result starts as False, and most branches can only raise it to True. A request that
        ' matches no branch, or whose sources all fail, therefore returns False.
        UTILITYErlaubteFunktionen = False
        ' Both keys are upper-cased, so callers can pass "p0100_form1" or "Faq" and still match
        ' the upper-case literals below.
        woher = woher.ToUpper()
        was = was.ToUpper()

        'Generell alles erlauben!
        If Utility_Diktator = -1 Then
            UTILITYErlaubteFunktionen = True
            Exit Function
        End If

        ' This is the only branch that combines its sources with And: material creation needs both
        ' the network flag and the material-DB permission. PDFREPORT and REPORTPRUEFEN use Or, so
        ' either source is enough for them.
        If woher = "BABSY32_FORM1" And was = "MATERIALERZEUGEN" Then
            UTILITYErlaubteFunktionen = Utility_WelvenorNetz And Utility_UserDarfMaterialDBBearbeiten
            ' Writes the decision and the permission flag to the trace output so the combined
            ' result can be checked.
            Trace.WriteLine(String.Format("UTILITYErlaubteFunktionen: {0} {1}", UTILITYErlaubteFunktionen, Utility_UserDarfMaterialDBBearbeiten))

        ElseIf woher = "BABSY32_FORM1" And was = "PDFREPORT" Then
            UTILITYErlaubteFunktionen = Utility_WelvenorNetz Or Utility_UserDarfErstellen
        ElseIf woher = "BABSY32_FORM1" And was = "REPORTPRUEFEN" Then
            UTILITYErlaubteFunktionen = Utility_WelvenorNetz Or Utility_UserDarfPruefen

            'BABSY32_DE_FQA.XLS
        ElseIf woher = "BABSY32_FORM1" And was = "FAQ" Then
            ' For the FAQ branches, the German and the English file are each checked on their own.
            ' Either file existing grants access even off the network, and a missing file never
            ' takes back a grant already made.
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + "BABSY32_DE_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + "BABSY32_EN_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If
            'BABSY32_NEWS.DAT
        ElseIf woher = "BABSY32_FORM1" And was = "NEWS" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            ' The news file is looked for in the data path, not in the help path used by FAQ.
            DateiName = Utility_ProgPfadDaten + "BABSY32_NEWS.DAT"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If

            'VAX
        ElseIf woher = "BABSY32_FORM1" And was = "VAX" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            'Datei muss vorhanden sein
            DateiName = Utility_ProgPfadSystem + "KOMISSIONPOSITION.DAT"

            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If

            'DEBUGLOG
        ElseIf (woher = "P0100" Or woher = "P0109") And was = "DEBUGLOG" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If

            ' The FLAG0100 value is expected in Autorisiert. If it stays empty, the Trim check
            ' skips the character test and only the network flag decides.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0100", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                ' Mid is 1-based and takes a single character. For example, "ABRX" yields "R" at
                ' position 3 and grants access. A value shorter than 3 characters yields "" and
                ' grants nothing.
                If Mid(Autorisiert, 3, 1) = "R" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If

            'WARNUNGEN
        ElseIf woher = "P0100_FORM1" And was = "WARNUNG" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If

            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0100", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                ' The same FLAG0100 string is reused here at position 10, so one stored value can
                ' switch DEBUGLOG, WARNUNG and SPEZIAL on separately. A string of nine characters
                ' or fewer cannot grant WARNUNG.
                If Mid(Autorisiert, 10, 1) = "$" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If
            'SPEZIAL
        ElseIf woher = "P0100_FORM1" And was = "SPEZIAL" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0100", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                If Mid(Autorisiert, 11, 1) = "J" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If

            'FAQ
        ElseIf woher = "P0100_FORM1" And was = "FAQ" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            ' The file name is built from the running program's name without extension, for
            ' example Utility_ProgName_OhneEndung + "DE_FQA.XLS", so the same branch shape serves
            ' P0100, P0101 and P0107 with different files.
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "DE_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "EN_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If

            'P0101
            'ROHRLASTEN
        ElseIf woher = "P0101" And was = "ROHRLASTEN" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            ' P0101 keeps its own FLAG0101 entry. Position 2 controls ROHRLASTEN and position 3
            ' controls DEBUGLOG.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0101", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                If Mid(Autorisiert, 2, 1) = "K" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If

            'DEBUGLOG
        ElseIf woher = "P0101" And was = "DEBUGLOG" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0101", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                If Mid(Autorisiert, 3, 1) = "G" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If
            'FAQ
        ElseIf woher = "P0101" And was = "FAQ" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "DE_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "EN_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If

            'P0102
            'DATENPOOL
        ElseIf woher = "P0102" And was = "DATENPOOL" Then
            ' DATENPOOL for P0102 and P0104 depends only on the network flag; there is no file or
            ' FLAG fallback.
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If

        ElseIf woher = "P0104" And was = "DATENPOOL" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If

            'P0107
            'DEBUGLOG
        ElseIf woher = "P0107" And was = "DEBUGLOG" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            ' P0107 reads FLAG0107. Position 3 controls DEBUGLOG and position 5 controls ERWERG.
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0107", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                If Mid(Autorisiert, 3, 1) = "X" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If

            'P0107
            'ERWEITERTERGEBRAUCH
        ElseIf woher = "P0107" And was = "ERWERG" Then
            ' If the user has no ERWERG entry, the default "FALSE" applies. The value is trimmed
            ' and upper-cased so that " true " also counts.
            UTILITYLeseINIT(DateiPfadDaten, User, "ERWERG", "FALSE", Jahr)
            Jahr = Trim(UCase(Jahr))
            ' Here the network alone is not enough: the INI entry must also be TRUE. The FLAG0107
            ' check below can still grant access on its own.
            If Utility_WelvenorNetz = True And Jahr = "TRUE" Then
                UTILITYErlaubteFunktionen = True
            End If
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FLAG0107", "", Autorisiert)

            If Trim(Autorisiert) <> "" Then
                If Mid(Autorisiert, 5, 1) = "J" Then
                    UTILITYErlaubteFunktionen = True
                End If
            End If

            'P0107
            'FAQ
        ElseIf woher = "P0107" And was = "FAQ" Then
            If Utility_WelvenorNetz = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "DE_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If
            DateiName = Utility_ProgPfadSystemHilfe + Utility_ProgName_OhneEndung + "EN_FQA.XLS"
            If UTILITYFindeDatei(DateiName, "") = True Then
                UTILITYErlaubteFunktionen = True
            End If

        Else
        End If

        ' The function returns whatever value the matched branch left, or False from the start if
        ' no branch matched.
        Exit Function

    End Function


End Module
