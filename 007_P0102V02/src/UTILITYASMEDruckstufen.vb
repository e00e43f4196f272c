Imports System.Data.OleDb
Imports System
Imports System.Data.SqlClient
Imports DatenLibrary.DB_Utility
Imports System.Windows.Forms
Imports System.Math

Partial Module UtilityASMEDruckstufen
    ''' <summary>
    ''' Sets TabName to the rating table for the material grade in wstnr, or to "" when the grade is
    ''' empty or not listed. A grade is matched only as the whole trimmed string, suffix included.
    ''' If a grade were listed twice, the later line would win.
    ''' </summary>
    Public Sub ASMETabellennameBestimmen(woher As String, wstnr As String, ByRef TabName As String)
        ' vor aufruf muss in wstnr schon mal die ausgewählte Materialnummer übergeben werden !

        ' -----------------------------------------------------------------------------------------
        woher = UCase(Trim(woher))
        UTILITYStringReplace(".EXE", "", woher)
        ' Cleared first, because TabName is ByRef and may still hold a value from an earlier call.
        ' Without this, an unknown grade would quietly keep the previous table.
        TabName = ""
        ' -----------------------------------------------------------------------------------------
        wstnr = Trim(wstnr)
        ' An empty or blank grade stops here, so the result stays "".
        If Trim(wstnr) = "" Then
            Return
        End If
        ' -------------------------------------------------------------------
        ' Tabelle 1.1 die aus der Materialnummer abgeleitet wird 
        If Trim(wstnr) = "SA-105 /A (#O)" Then TabName = "1.1"
        ' Each key has to match the complete text, such as "SA-216 WCB /A (@)". Only the outer
        ' spaces are trimmed; spaces inside and the suffix must be exact.
        If Trim(wstnr) = "SA-216 WCB /A (@)" Then TabName = "1.1"
        ' --------------------------------- 
        ' Tabelle 1.2 # zwar in 2.0 wiederholt kommt aber aus iher nicht hin
        If Trim(wstnr) = "" Then TabName = "1.2"
        ' --------------------------------- 
        ' Tabelle 1.3
        If Trim(wstnr) = "" Then TabName = "1.3"
        ' --------------------------------- 
        ' tabelle 1.4
        If Trim(wstnr) = "" Then TabName = "1.4"
        ' --------------------------------- 
        ' tabelle 1.5
        If Trim(wstnr) = "" Then TabName = "1.5"
        ' --------------------------------- 
        ' tabelle 1.6
        If Trim(wstnr) = "" Then TabName = "1.6"
        ' --------------------------------- 
        If Trim(wstnr) = "" Then TabName = "1.7"
        If Trim(wstnr) = "" Then TabName = "1.8"
        ' kommt alleine mit 1.8 aus 
        If Trim(wstnr) = "SA-217 WC6 /A (@)" Then TabName = "1.9"
        ' --------------------------------- 
        If Trim(wstnr) = "SA-217 WC9 /A (@)" Then TabName = "1.10"
        ' Several grades can share one table: WC9 and F22-3 both give 1.10.
        If Trim(wstnr) = "SA-182 F22-3 /A (#O)" Then TabName = "1.10"
        ' --------------------------------- 
        ' 1.11 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "1.11"
        ' --------------------------------- 
        ' 1.12 kommt aus mit # 
        If Trim(wstnr) = "" Then TabName = "1.12"
        ' --------------------------------- 
        '-  1.13 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "1.13"
        ' --------------------------------- 
        ' -  1.14 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "1.14"
        ' --------------------------------- 
        ' -  1.15  #   mit #
        If Trim(wstnr) = "SA-182 F91 /A (#O)" Then TabName = "1.15"
        ' 1.15 @ mit @
        If Trim(wstnr) = "SA-217 C12 /A (@)" Then TabName = "1.15"
        ' This is an exact match, not a prefix match. C12A needs its own line because the C12 line
        ' does not cover it.
        If Trim(wstnr) = "SA-217 C12A /A (@)" Then TabName = "1.15"
        ' --------------------------------- 
        ' -  1.16 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "1.16"
        ' --------------------------------- 
        '  1.17 kommt aus mit # 
        If Trim(wstnr) = "SA-182 F12-2 /A (#O)" Then TabName = "1.17"
        ' --------------------------------- 
        ' 1.18 kommt aus mit #  Tabelle 2.15 verweist aber hierher , hier auf 2.15 zurück  
        If Trim(wstnr) = "SA-182 F92 /B (#O)" Then TabName = "1.18"
        ' The /A and /B variants count as different keys, so each one is listed for 1.18.
        If Trim(wstnr) = "SA-182 F92 /A (#O)" Then TabName = "1.18"
        ' --------------------------------- 

        ' -   2.1 kommt aus mit  #
        If Trim(wstnr) = "" Then TabName = "2.1"
        ' --------------------------------- 
        ' tabelle 2.2   kommt aus mit  #
        If Trim(wstnr) = "SA-182 F316 /A (#O)" Then TabName = "2.2"
        ' --------------------------------- 
        ' -   2.3 kommt aus mit  #
        If Trim(wstnr) = "" Then TabName = "2.3"
        ' --------------------------------- 
        'tabelle 2.4   kommt aus mit  #
        If Trim(wstnr) = "SA-182 F321 /A (#O)" Then TabName = "2.4"
        ' --------------------------------- 
        'tabelle 2.5   kommt aus mit  #
        If Trim(wstnr) = "SA-182 F347 /A (#O)" Then TabName = "2.5"
        ' --------------------------------- 
        'tabelle 2.6    mit #    
        If Trim(wstnr) = "" Then TabName = "2.6"
        ' --------------------------------- 
        ' tabelle 2.7  mit #
        If Trim(wstnr) = "" Then TabName = "2.7"
        ' --------------------------------- 
        ' tabelle 2.8  mit #
        If Trim(wstnr) = "" Then TabName = "2.8"
        ' --------------------------------- 
        ' tabelle 2.9  mit #
        If Trim(wstnr) = "" Then TabName = "2.9"
        '--------------------------------------------------------
        ' - 2.10    mit #
        If Trim(wstnr) = "" Then TabName = "2.10"
        ' --------------------------------- 
        ' - 2.11 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "2.11"
        ' --------------------------------- 
        ' -2.12 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "2.12"
        ' --------------------------------- 
        ' -   2.13 kommt aus mit #
        If Trim(wstnr) = "" Then TabName = "2.13"
        ' --------------------------------- 

    End Sub
End Module
