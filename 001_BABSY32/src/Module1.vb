Option Explicit On
Imports System.Threading

Module Module1
    '
    'VBREG-Einträge :
    '
    'PopUp = 0             ( 0=PopUp Meldungen, 1=Keine PopUp Meldungen )

    Public MyWait As New WAIT

    ''' <summary>
    ''' Gesetzt, solange kein Hintergrundvorgang (Netzwerk-Update) läuft; START.OnClosing wartet darauf.
    ''' </summary>
    Public myAutoResetEvent As New AutoResetEvent(True)
    ''' <summary>
    ''' True beim Schliessen von START: laufende Threads sollen aufhören.
    ''' </summary>
    Public myAbortAllThreads As Boolean
    ''' <summary>
    ''' "ABGELAUFEN" nach Ablauf der Registrierung (Lizenz.LabelStatus, auch für START.ToolStripLIZENZ).
    ''' </summary>
    Public LizenzAbgelaufen As String = ""

    <STAThread()>
    Public Sub Main()
        '
        '******************************************************************************************************
        Dim Wert As String = ""
        Dim rt As Integer
        Dim LizenzNummer As String = ""
        Dim Abgelaufen As String = ""

        Application.EnableVisualStyles()
        Application.DoEvents()

        Try

            Utility_ErrPos = "01:MAIN"

            'PopUp MeldungsInformation
            '-------------------------
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "PopUp", "0", Wert)
            Wert = Trim(UCase(Wert))
            If Wert = "0" Then Utility_PopUp = True
            If Wert = "1" Then Utility_PopUp = False
            Utility_Arbeitsflaeche = SystemInformation.WorkingArea

            If Utility_PopUp = False Then MyWait.Left = 20000
            If Utility_PopUp = True Then MyWait.Left = (Utility_Arbeitsflaeche.Width - MyWait.Width) - 4
            MyWait.StartPosition = FormStartPosition.Manual
            MyWait.Top = 0
            MyWait.Text = "BABSY32"
            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            '
            'Utility Vorbelegen
            '******************
            Utility_ErrPos = "02:MAIN"
            ' (füllt auch die Dialogtexte: DiaText.Dialogbelegen)
            rt = UTILITYVorbelegung()
            If rt = 0 Then
                UTILITYModulBeenden("")
                End
            End If

            '******************************************************************************
            ' Modul Erlaubt (ruft UTILITYModulAbgelaufen: Abgelaufen = "JA" nach Ablauf)
            '---------------
            Utility_ErrPos = "03:MAIN"
            rt = UTILITYModulErlaubt(9999, 0, "BABSY32", LizenzNummer, Abgelaufen)
            If rt = 0 Then
                Utility_Titel = UDIALOG(0, 0) & " [PROT]"
                Utility_Meldung = UDIALOG(0, 83)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                UTILITYModulBeenden("")
                End
            End If

            If Abgelaufen = "JA" Then
                LizenzAbgelaufen = "ABGELAUFEN"
                Dim LizenzDialog As New Lizenz
                LizenzDialog.LabelStatus.Text = "ABGELAUFEN"
                LizenzDialog.tbCodeFuerMakeSetup.Text = LizenzNummer
                LizenzDialog.ShowDialog()
                LizenzDialog.Dispose()
            End If

            Utility_ErrPos = "99:MAIN"

            Application.Run(New START)

        Catch
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub

    ''' <summary>
    ''' Eingabeprüfung der gemeinsamen Eingabedialoge (EingabeFORM, ModulBezAlle): BABSY32 hat dort nur
    ''' Textfelder (Typ A), deren Eingabe unverändert übernommen wird.
    ''' </summary>
    Public Sub EingabeKontrolle(ByRef fehler As Integer, ByRef Meldung As String, ByVal efeld As String,
                                ByVal EingabeWert As String, ByRef AusgabeWert As String,
                                ByVal ZusatzNachkommaStelle As Integer, Optional ByVal Umrechnen As Integer = -1)
        fehler = 0
        Meldung = ""
        AusgabeWert = EingabeWert
    End Sub

    ''' <summary>
    ''' Erweitertes Update im Welvenor-Netz (Thread aus START.TimerErweitertesUpdateNetzwerk_Tick):
    ''' die Arbeit macht UTILITYErweitertesUpdateNetzwerkBABSY32; bis sie fertig ist, wartet das
    ''' Schliessen von START.
    ''' </summary>
    Public Sub ErweitertesUpdateNetzwerk()
        myAutoResetEvent.Reset()
        Try
            If myAbortAllThreads = False Then UTILITYErweitertesUpdateNetzwerkBABSY32("")
        Finally
            myAutoResetEvent.Set()
        End Try
    End Sub

End Module
