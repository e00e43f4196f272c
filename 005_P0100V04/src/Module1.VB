Option Strict Off
Option Explicit On

Imports System

Partial Module Module1

    Public MyWaitGlobal As New WAIT
    Public Global_NeuRechnen As Integer = 0             '0=Wird neu Gerechnet -> Maxdruck sowie Masternenge wird angepasst
    '1=NICHT Neu Rechnen 
    Public MyWait As New WAIT
    Public Global_FormOben As Integer = 0
    Public Global_FormLinks As Integer = 0

    Public cLabelAblaufInfo_1 As System.Windows.Forms.Label
    Public cLabelAblaufInfo_2 As System.Windows.Forms.Label
    Public cLabelAblaufInfo_3 As System.Windows.Forms.Label
    Public cLabelAblaufInfo_4 As System.Windows.Forms.Label
    Public cLBMatcode As System.Windows.Forms.ListBox
    Public cLBMassenstrom As System.Windows.Forms.ListBox
    Public clabelinfo1 As System.Windows.Forms.Label
    Public pbar1 As System.Windows.Forms.ProgressBar
    Public pbar2 As System.Windows.Forms.ProgressBar
    Public pbar3 As System.Windows.Forms.ProgressBar
    Public pbar4 As System.Windows.Forms.ProgressBar
    Public pbar5 As System.Windows.Forms.ProgressBar

    Public Sub Main()

        Const BefehlAlleBerechnen As String = "AlleBerechnen"
        Const BefehlBerechnen2 As String = "Berechnen2"
        Const BefehlBerechnen3 As String = "Berechnen3"
        Dim hLogDatei As String


        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.DoEvents()

        Dim p As System.Diagnostics.Process
        Dim ProzessID As String
        Dim ixOfPunkt As Integer
        Dim i As Integer


        Try

            Utility.Utility_ErrPos = "01:MAIN"

            Dim tstring As String
            tstring = ""

            UTILITYLeseVBREG("", Utility_VBREG_BABSY32_Init, "PopUp", "0", tstring)
            tstring = Trim(UCase(tstring))
            If tstring = "0" Then Utility_PopUp = True
            If tstring = "1" Then Utility_PopUp = False

            Utility_Arbeitsflaeche = System.Windows.Forms.SystemInformation.WorkingArea

            If Utility_PopUp = False Then MyWait.Left = 20000
            If Utility_PopUp = True Then MyWait.Left = Utility_Arbeitsflaeche.Width - MyWait.Width - 4

            MyWait.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            MyWait.Top = 0

            MyWait.Text = "P0100"

            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."

            Utility.Utility_ErrPos = "02:MAIN"
            If UTILITYVorbelegung() = 0 Then
                UTILITYModulBeenden("")
                End
            End If

            Utility.Utility_ErrPos = "03:MAIN"
            If UTILITYModulErlaubt(100, 21, "", "", "") = 0 Then
                Utility_Titel = UDIALOG(0, 0) + " [PROT]"
                Utility_Meldung = UDIALOG(0, 83)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                UTILITYModulBeenden("")
                End
            End If
            Utility.Utility_ErrPos = "03.01:MAIN"


            Utility.Utility_ErrPos = "04:MAIN"
            If UTILITYUpdate(Utility_Kommandozeile) = -1 Then
                Dim UpdatePfad As String
                UpdatePfad = Utility_ProgPfad & "UPDATE.EXE"
                If UTILITYFindeDatei(UpdatePfad, "") Then
                    'Aktuelles Formular schliessen
                    MyWait.Close()
                    Try
                        'Process.Start Update
                        System.Diagnostics.Process.Start(UpdatePfad, "UPDATE|" + Utility_VBREGProgInit)
                    Catch
                        Utility_Titel = UDIALOG(0, 0)
                        Utility_Meldung = UDIALOG(0, 47)
                        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                    End Try
                    UTILITYModulBeenden("")
                    End
                Else
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = UDIALOG(0, 47)
                    Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
                End If
            End If

            Utility.Utility_ErrPos = "05:MAIN"

            MyWait.LabelInfo.Text = "Vorbereitung... / Preparation..."
            MyWait.LabelInfo.Refresh()

            Utility.Utility_ErrPos = "06:MAIN"
            Call Einheiten.UnitDatenBelegen()
            Call ModulUnitDatenBelegen()
            Call UnitLesen(2)

            Utility.Utility_ErrPos = "07:MAIN"
            Call BauBlank("SOLO")

            Utility.Utility_ErrPos = "08:MAIN"
            'Alle benötigter Variablen belegen
            If UTILITYBauteilRecordBelegen("MAIN") = False Then
                If Utility_WORDDokumentAnlegenVonOben = -1 Then
                    UTILITYModulBeenden("")
                    End
                End If

                If Utility_BauteilBufferAendernVonOben = -1 Then
                    UTILITYModulBeenden("")
                    End
                End If
            End If


            Utility.Utility_ErrPos = "09:MAIN"
            'Bildschirrmauflösung uns Co checken
            Dim tISFont1 As String
            Dim tiZoom As Integer
            Dim tiDPI As Integer
            tISFont1 = ""
            tiZoom = 0
            tiDPI = 0
            If UTILITYCheckForSmallFonts(tISFont1, tiZoom, tiDPI) = False Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = UDIALOG(0, 66)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            End If

            'Seit BabSys7 
            Utility.Utility_ErrPos = "10:MAIN"
            Try
                Call P0100ENDruckstufenDaten_EN1092_1_2008_09()
                'P0100_SMBerechnen--------------------------------------------------------------------------------------------
                Call SM_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
                Call SM_PMAX_DATEN()
                Call SM_READ_DATEN()
                'P0100_SBerechnung--------------------------------------------------------------------------------------------
                Call S_PMAX_DATEN()
                Call S_READ_DATEN()
                Call S_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
                'P0100_SDBerechnen--------------------------------------------------------------------------------------------
                Call SD_READ_DATEN_DIN()
                Call SD_READ_DATEN_ANSI()
                Call SD_READ_DATEN_ANSI_ZER()
                Call SD_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
                'P0100_VSEBerechnen--------------------------------------------------------------------------------------------
                Call VSE_READ_DATEN()
                'P0100_SEPBerechnen--------------------------------------------------------------------------------------------
                Call SEP_READ_DATEN()
                Call SEP_ANSI_PressureTemperatureRatingsForMaterials_DATEN()
                'Allgemeine Routinen
                Call A_KSH_DATEN()
                Call A_X_EN4126_DATEN()
                Call A_KSC_DATEN()
            Catch ex As Exception
                Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
                Utility_Meldung = "Es ist folgender Fehler aufgetreten :" + Utility_NL
                Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            End Try

            Utility.Utility_ErrPos = "11:MAIN"
            'holen aktuelle Prozess ID
            p = System.Diagnostics.Process.GetCurrentProcess
            'Prozessnummer holen
            i = p.Id
            'convert Nummer to String
            ProzessID = i.ToString
            'cut punkt faus Name
            ixOfPunkt = InStr(Utility_ProgName, ".")
            If ixOfPunkt > 0 Then
                hLogDatei = Utility_Lokal_Babsy32TempDir + "DEBUG_" + Mid(Utility_ProgName, 1, ixOfPunkt - 1) + "_" + ProzessID


                Global_VSE_AlleBerechnen = hLogDatei + "_" + "VSE_" + BefehlAlleBerechnen + ".LOG"
                Global_VSE_Berechnen2 = hLogDatei + "_" + "VSE_" + BefehlBerechnen2 + ".LOG"
                Global_VSE_Berechnen3 = hLogDatei + "_" + "VSE_" + BefehlBerechnen3 + ".LOG"
                Global_VSE_Berechnen3QausHub = hLogDatei + "_" + "VSE_" + BefehlBerechnen3 + "QausHub.LOG"
                Global_VSE_Berechnen3MinMaxHub = hLogDatei + "_" + "VSE_" + BefehlBerechnen3 + "MinMaxHub.LOG"

                Global_SM_AlleBerechnen = hLogDatei + "_" + "SM_" + BefehlAlleBerechnen + ".LOG"
                Global_SM_Berechnen2 = hLogDatei + "_" + "SM_" + BefehlBerechnen2 + ".LOG"
                Global_SM_Berechnen3 = hLogDatei + "_" + "SM_" + BefehlBerechnen3 + ".LOG"
                Global_SM_Berechnen3QausHub = hLogDatei + "_" + "SM_" + BefehlBerechnen3 + "QausHub.LOG"
                Global_SM_Berechnen3MinMaxHub = hLogDatei + "_" + "SM_" + BefehlBerechnen3 + "MinMaxHub.LOG"

                Global_SD_AlleBerechnen = hLogDatei + "_" + "SD_" + BefehlAlleBerechnen + ".LOG"
                Global_SD_Berechnen2 = hLogDatei + "_" + "SD_" + BefehlBerechnen2 + ".LOG"
                Global_SD_Berechnen3 = hLogDatei + "_" + "SD_" + BefehlBerechnen3 + ".LOG"
                Global_SD_Berechnen3QausHub = hLogDatei + "_" + "SD_" + BefehlBerechnen3 + "QausHub.LOG"
                Global_SD_Berechnen3MinMaxHub = hLogDatei + "_" + "SD_" + BefehlBerechnen3 + "MinMaxHub.LOG"

                Global_S_AlleBerechnen = hLogDatei + "_" + "S_" + BefehlAlleBerechnen + ".LOG"
                Global_S_Berechnen2 = hLogDatei + "_" + "S_" + BefehlBerechnen2 + ".LOG"
                Global_S_Berechnen3 = hLogDatei + "_" + "S_" + BefehlBerechnen3 + ".LOG"
                Global_S_Berechnen3QausHub = hLogDatei + "_" + "S_" + BefehlBerechnen3 + "QausHub.LOG"
                Global_S_Berechnen3MinMaxHub = hLogDatei + "_" + "S_" + BefehlBerechnen3 + "MinMaxHub.LOG"

                Global_SEP_AlleBerechnen = hLogDatei + "_" + "SEP_" + BefehlAlleBerechnen + ".LOG"
                Global_SEP_Berechnen2 = hLogDatei + "_" + "SEP_" + BefehlBerechnen2 + ".LOG"
                Global_SEP_Berechnen3 = hLogDatei + "_" + "SEP_" + BefehlBerechnen3 + ".LOG"
                Global_SEP_Berechnen3QausHub = hLogDatei + "_" + "SEP_" + BefehlBerechnen3 + "QausHub.LOG"
                Global_SEP_Berechnen3MinMaxHub = hLogDatei + "_" + "SEP_" + BefehlBerechnen3 + "MinMaxHub.LOG"


                Global_QuerschnittBerechnen = hLogDatei + "_" + "QuerschnittBerechnen.LOG"
                Call LoescheLogDateien("MAIN")
            End If

            Utility.Utility_ErrPos = "98:MAIN"
            Try
                UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", "BerechnungsDLL", "Es wird keine benötigt")
            Catch ex As Exception
            End Try


            Utility.Utility_ErrPos = "99:MAIN"
            System.Windows.Forms.Application.Run(New START)

        Catch ex As Exception
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

    End Sub

    Sub LoescheLogDateien(ByVal woher As String)
        Dim dateiname As String
        Utility.Utility_ErrPos = "01:LoescheLogDateien"
        Try
            'LOESCHEN ALTER DATEIEN
            'RECHNUNG-VSE**************************************************************************
            dateiname = Global_VSE_AlleBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_VSE_Berechnen2
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_VSE_Berechnen3
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_VSE_Berechnen3QausHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_VSE_Berechnen3MinMaxHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            'RECHNUNG-SM**************************************************************************
            dateiname = Global_SM_AlleBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SM_Berechnen2
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SM_Berechnen3
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SM_Berechnen3QausHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SM_Berechnen3MinMaxHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            'RECHNUNG-SD
            dateiname = Global_SD_AlleBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SD_Berechnen2
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SD_Berechnen3
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SD_Berechnen3QausHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SD_Berechnen3MinMaxHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            'RECHNUNG-S**************************************************************************
            dateiname = Global_S_AlleBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_S_Berechnen2
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_S_Berechnen3
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_S_Berechnen3QausHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_S_Berechnen3MinMaxHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            'RECHNUNG-SEP**************************************************************************
            dateiname = Global_SEP_AlleBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SEP_Berechnen2
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SEP_Berechnen3
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SEP_Berechnen3QausHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            dateiname = Global_SEP_Berechnen3MinMaxHub
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
            'RECHNUNG-Querschnitt
            dateiname = Global_QuerschnittBerechnen
            If UTILITYFindeDatei(dateiname, "") = True Then Kill(dateiname)
        Catch ex As Exception
            Utility_Titel = "Fehler [" & Utility_ErrPos & "]"
            Utility_Meldung = "Es ist folgender Fehler aufgetreten :" + Utility_NL
            Utility_Meldung = Utility_Meldung + LTrim(Str(Err.Number)) + " : " + ErrorToString(Err.Number)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        Utility.Utility_ErrPos = "99:LoescheLogDateien"
    End Sub

    Sub UnitLesen(ByVal aktion As Integer)
        Utility.Utility_ErrPos = "01:UnitLesen"
        Dim n As Integer
        If aktion = 1 Then
            'lesen Unit-DATEN von Datei()
        End If
        If aktion = 2 Then
            'alle mit Std-DATEN
            For n = 1 To UBound(EinheitEingabe)
                EinheitEingabe(n) = 1
            Next n
            For n = 1 To UBound(EinheitAusgabe)
                EinheitAusgabe(n) = 1
            Next n

            EinheitEingabe(1) = 1
            EinheitEingabe(2) = 1
            EinheitEingabe(3) = 3
            EinheitEingabe(4) = 3
            EinheitEingabe(5) = 1
            EinheitEingabe(6) = 1
            EinheitEingabe(7) = 1
            EinheitEingabe(8) = 3
            EinheitEingabe(9) = 1
            EinheitEingabe(10) = 2
            EinheitEingabe(11) = 1
            EinheitEingabe(12) = 3
            EinheitEingabe(13) = 1
            EinheitEingabe(14) = 1
            EinheitEingabe(15) = 1
            EinheitEingabe(16) = 1
            EinheitEingabe(17) = 1
            EinheitEingabe(18) = 1
            EinheitEingabe(19) = 1
            EinheitEingabe(20) = 1


            EinheitAusgabe(1) = 1
            EinheitAusgabe(2) = 1
            EinheitAusgabe(3) = 3
            EinheitAusgabe(4) = 3
            EinheitAusgabe(5) = 1
            EinheitAusgabe(6) = 1
            EinheitAusgabe(7) = 1
            EinheitAusgabe(8) = 3
            EinheitAusgabe(9) = 1
            EinheitAusgabe(10) = 2
            EinheitAusgabe(11) = 1
            EinheitAusgabe(12) = 3
            EinheitAusgabe(13) = 1
            EinheitAusgabe(14) = 1
            EinheitAusgabe(15) = 1
            EinheitAusgabe(16) = 1
            EinheitAusgabe(17) = 1
            EinheitAusgabe(18) = 1
            EinheitAusgabe(19) = 1
            EinheitAusgabe(20) = 1
        End If
    End Sub

End Module
