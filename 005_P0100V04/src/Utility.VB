Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Security.AccessControl
Imports Microsoft.Win32.SafeHandles
Imports Microsoft.Win32

Partial Public Module Utility

#Region "public Shared"
    Public Utility_ModulAufgerufenDurchBABSY32 As Boolean
    Public Utility_WelvenorNetz As Boolean

    Public Utility_Sprache As Integer

    Public Utility_Antwort As MsgBoxResult

#End Region

#Region "TabError"

#End Region

    Public Function UTILITYBitmapEinfuegenAusPBox(ByVal RTB As System.Windows.Forms.RichTextBox, ByVal pb As System.Windows.Forms.PictureBox) As Boolean


        Dim bmp As Bitmap = CType(pb.Image, Bitmap)
        Dim fmt As DataFormats.Format

        Clipboard.SetDataObject(bmp)
        fmt = DataFormats.GetFormat(DataFormats.Bitmap)
        If (RTB.CanPaste(fmt) = True) Then
            RTB.Paste(fmt)
            Return True
        Else
            Return False
        End If


    End Function

    Public Sub UTILITYAllinfoModulerlaubt(ByVal Ausgabe1 As String, ByVal Ausgabe2 As String, ByVal Ausgabe3 As String,
                                          ByVal Ausgabe4 As String, ByVal Ausgabe5 As String, ByVal ausgabe6 As String,
                                          ByVal ausgabe7 As String, ByVal ausgabe8 As String)
        Dim Dateiname As String
        Dim Dateinummer As Integer
        Dim Ausgabe As String
        Dim Datei As String


        Utility_ErrPos = "01:UTILITYAllinfoModulerlaubt"
        Datei = ""
        Ausgabe = ""
        Dateinummer = 0
        Dateiname = ""

        Datei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "ALLINFO.LOG")
        Dateiname = Utility_ProgName
        Call UTILITYStringReplace(".EXE", "", Dateiname)

        If (UCase(Trim(Ausgabe1)) = "KILLLOG") Then
            Dateinummer = FreeFile()
            FileOpen(Dateinummer, Datei, OpenMode.Output, OpenAccess.Write)
            PrintLine(Dateinummer, ";--")
            PrintLine(Dateinummer, ";-- BABSY32-Programmpaket")
            PrintLine(Dateinummer, ";-- Start : " & Now())
            PrintLine(Dateinummer, ";--")
            FileClose(Dateinummer)
        End If

        If (UCase(Trim(Ausgabe1)) = "KILLLOG") Then
            Exit Sub
        End If

        If (UCase(Trim(Ausgabe4)) = "-1") Then
            Ausgabe4 = "TRUE"
        End If

        If (UCase(Trim(Ausgabe4)) = "0") Then
            Ausgabe4 = "FALSE"
        End If

        Ausgabe = "[" & Dateiname & "]"
        Ausgabe &= Ausgabe1
        Ausgabe &= Ausgabe2
        Ausgabe &= Ausgabe3
        Ausgabe &= Ausgabe4
        Ausgabe &= Ausgabe5
        Ausgabe &= ausgabe6
        Ausgabe &= ausgabe7
        Ausgabe &= ausgabe8

        Dateinummer = FreeFile()
        FileOpen(Dateinummer, Datei, OpenMode.Append, OpenAccess.Write)
        PrintLine(Dateinummer, Ausgabe)
        FileClose(Dateinummer)

    End Sub

    Public Function UTILITYUpdate(Optional ByVal Parameter As String = "") As Integer

        Dim erg As Integer
        Dim dsource As String
        Dim dtarget As String
        Dim datum1 As String
        Dim datum2 As String

        Dim datei As String
        Dim logdatei As String

        Dim dateinummer As Integer
        Dim ueberschrift As String
        Dim userkennung1 As String


        Dim userinifile As String
        Dim updatesektion As String


        If (Utility_NWUserName = "-/-") Then
            userinifile = Utility_ProgPfadDaten & Utility_UserName & ".INI"
        Else
            userinifile = Utility_ProgPfadDaten & Utility_NWUserName & ".INI"
        End If

        updatesektion = "UPDATE_" & UCase(Utility_ProgName)

        Utility_ErrPos = "01:UTILITYUpdate"

        erg = 0
        datei = ""
        logdatei = ""
        dateinummer = 0
        userkennung1 = ""
        ueberschrift = ""

        Call UTILITYUserKennung("UTILITYUpdate", userkennung1)

        ' Beim Start Das UPDATE.LOG Anlegen mit Startherzdaten

        logdatei = UTILITYPfadUCase(Utility_Lokal_Babsy32TempDir & "UPDATE.LOG")
        If (UTILITYFindeDatei(logdatei, "") = False) Then

            dateinummer = FreeFile()
            FileOpen(dateinummer, logdatei, OpenMode.Output, OpenAccess.Write)
            PrintLine(dateinummer, ";--")
            PrintLine(dateinummer, ";-- Update BABSY32-Programmpaket")
            PrintLine(dateinummer, ";-- Start : " & Now())

            ueberschrift = "[" & userkennung1 & "]"
            PrintLine(dateinummer, ";-- " & ueberschrift)
            PrintLine(dateinummer, ";-- MAC:" & UCase(Utility_MACAdresse(1)))
            PrintLine(dateinummer, ";--")
            FileClose(dateinummer)

        End If

        dateinummer = FreeFile()

        FileOpen(dateinummer, logdatei, OpenMode.Append, OpenAccess.Write)

        PrintLine(dateinummer, " ")
        PrintLine(dateinummer, "~~ Start UTILITYUpdate ~~")

        PrintLine(dateinummer, "UpdateModul...   = " & Utility_ProgName & " -> Jetzt " & Now() & " (" & Parameter & ")")

        If (Utility_ModulAufgerufenDurchBABSY32 = False) Then
            Call UTILITYUpdateZusaetzlich("ADLABELEX.DLL", dateinummer)

            Call UTILITYUpdateZusaetzlich("UPDATE.EXE", dateinummer)
            Call UTILITYUpdateZusaetzlich("FKWELVENORAG.EXE", dateinummer)

            Call UTILITYUpdateZusaetzlich("BITFUNKTIONEN.DLL", dateinummer, "BitFunktionen")
            Call UTILITYUpdateZusaetzlich("SCHRAUBENGEWINDE.DLL", dateinummer, "GewindeDaten")
            Call UTILITYUpdateZusaetzlich("DAMPFTAFEL.DLL", dateinummer, "DampfTafel")

            Call UTILITYUpdateZusaetzlich("DATENLIBRARY.DLL", dateinummer, "DatenLibrary")
            Call UTILITYUpdateZusaetzlich("DATENLIBRARY1.DLL", dateinummer, "DatenLibrary1")
            Call UTILITYUpdateZusaetzlich("DATENLIBRARY1_V02.DLL", dateinummer, "DatenLibrary1_V02")
            Call UTILITYUpdateZusaetzlich("DATENLIBRARY1_V03.DLL", dateinummer, "DatenLibrary1_V03")

            Call UTILITYUpdateZusaetzlich("FORMELRECHNER.EXE", dateinummer)

            Call UTILITYUpdateZusaetzlich("BFORMEL.DLL", dateinummer)
            Call UTILITYUpdateZusaetzlich("OTTO.EXE", dateinummer)

            Call UTILITYUpdateZusaetzlich("AUSWERT.EXE", dateinummer)

            Call UTILITYUpdateZusaetzlichSystem("DFORMD.DLL", dateinummer, "RT000")
            Call UTILITYUpdateZusaetzlichSystem("DFORRT.DLL", dateinummer, "RT000")
            Call UTILITYUpdateZusaetzlichSystem("MSVCRT.DLL", dateinummer, "RT000")

            Call UTILITYUpdateZusaetzlichSystem("Microsoft.Office.Interop.Excel.dll", dateinummer, "RT001")
            Call UTILITYUpdateZusaetzlichSystem("Interop.Scripting.dll", dateinummer, "RT002")
            Call UTILITYUpdateZusaetzlichSystem("Interop.Shell32.dll", dateinummer, "RT003")
            Call UTILITYUpdateZusaetzlichSystem("Microsoft.Office.Interop.Word.dll", dateinummer, "RT004")
            Call UTILITYUpdateZusaetzlichSystem("Office.dll", dateinummer, "RT005")
        End If

        PrintLine(dateinummer, "~~ Ende UTILITYUpdate ~~")
        PrintLine(dateinummer, " ")

        FileClose(dateinummer)

        Try

            ' Utility_ProgName is upper-cased for name comparisons; the file is the program's own.
            dsource = UTILITYPfadUCase(Utility_SourcePfad & IO.Path.GetFileName(Application.ExecutablePath))
            dtarget = UTILITYPfadUCase(Utility_ProgPfad & IO.Path.GetFileName(Application.ExecutablePath))

            Call UTILITYSchreibeINIT(userinifile, updatesektion, "DateiNeu", dsource & " - noch nicht kopiert")
            Call UTILITYSchreibeINIT(userinifile, updatesektion, "DateiAlt", dtarget & " - noch nicht kopiert")

            If (UTILITYFindeDatei(dsource, "") = True And
                UTILITYFindeDatei(dtarget, "") = True) Then

                datum2 = CStr(System.IO.File.GetLastWriteTime(dtarget))
                datum1 = CStr(System.IO.File.GetLastWriteTime(dsource))

                Call UTILITYSchreibeINIT(userinifile, updatesektion, "DateiNeu", dsource & " - " & datum1)
                Call UTILITYSchreibeINIT(userinifile, updatesektion, "DateiAlt", dtarget & " - " & datum2)

                Call UTILITYSchreibeVBREG("", "UPDATE", "NeuStart", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "Parameter", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "ProgNeu", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "ProgAlt", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "Sprache", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "Datei", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "LogDatei", "")
                Call UTILITYSchreibeVBREG("", "UPDATE", "WelvenorNetz", "")

                Dim datumdif As Long

                datumdif = DateDiff("n", datum2, datum1)

                If (datumdif < 0) Then
                    Call UTILITYSchreibeINIT(userinifile, updatesektion, "Update", CStr(Now()) & " , kontrolle < " & datumdif)
                    Exit Function
                End If

                If (datumdif = 0) Then
                    Call UTILITYSchreibeINIT(userinifile, updatesektion, "Update", CStr(Now()) & " , kontrolle = " & datumdif)
                    Exit Function
                End If

                If (datumdif > 0) Then

                    Call UTILITYSchreibeINIT(userinifile, updatesektion, "Update", CStr(Now()) &
                                             " , kontrolle > " & datumdif & " (Update des Moduls wird jetzt durchdeführt)"
                                             )

                    erg = -1

                    Call UTILITYSchreibeVBREG("", "UPDATE", "NeuStart", dtarget)
                    Call UTILITYSchreibeVBREG("", "UPDATE", "Parameter", Parameter)
                    Call UTILITYSchreibeVBREG("", "UPDATE", "ProgNeu", dsource)
                    Call UTILITYSchreibeVBREG("", "UPDATE", "ProgAlt", dtarget)
                    Call UTILITYSchreibeVBREG("", "UPDATE", "Sprache", Utility_Sprache.ToString)
                    Call UTILITYSchreibeVBREG("", "UPDATE", "Datei", "")
                    Call UTILITYSchreibeVBREG("", "UPDATE", "LogDatei", logdatei)

                    If Utility_WelvenorNetz = True Then
                        Call UTILITYSchreibeVBREG("", "UPDATE", "WelvenorNetz", "TRUE")
                    Else
                        Call UTILITYSchreibeVBREG("", "UPDATE", "WelvenorNetz", "FALSE")
                    End If

                End If

            End If

        Catch r As Exception

        End Try

        UTILITYUpdate = erg

    End Function

    Public Sub UTILITYUpdateVonNach(ByVal Von As String, ByVal Nach As String, ByVal kommentar As Integer)

        Dim source As String
        Dim target As String
        Dim datum1 As String
        Dim datum2 As String

        If kommentar = -1 Then
        End If

        datum1 = ""
        datum2 = ""
        Dim datumdif As Long

        Try
            source = Von
            target = Nach

            If (UTILITYFindeDatei(source, "")) Then
                Utility_ErrPos = "01:UTILITYUpdateVonNach"
                datum1 = CStr(System.IO.File.GetLastWriteTime(source))
            End If

            If (UTILITYFindeDatei(target, "")) Then
                Utility_ErrPos = "02:UTILITYUpdateVonNach"
                System.IO.File.SetAttributes(target, IO.FileAttributes.Normal)
                datum2 = CStr(System.IO.File.GetLastWriteTime(target))
            End If

            Utility_ErrPos = "03:UTILITYUpdateVonNach"

            If (UTILITYFindeDatei(source, "")) Then
                If (UTILITYFindeDatei(target, "")) Then

                    datumdif = DateDiff("n", datum2, datum1)

                    If (datumdif < 0) Then
                    End If

                    If (datumdif = 0) Then
                    End If

                    If (datumdif > 0) Then

                        Try

                            Call UTILITYLoescheDatei(target, True, False, "")

                            System.IO.File.Copy(source, target)

                        Catch ex As Exception
                            Utility_ErrPos = "04:UTILITYUpdateVonNach"
                            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                            Utility_Meldung = Utility_Meldung & ex.Message
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                        End Try

                    End If

                Else

                    FileCopy(source, target)

                End If
            Else
            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        If kommentar = -1 Then
        End If
    End Sub

    Public Function UTILITYUpdateZusaetzlich(ByVal Datei As String, ByVal io As Integer,
                                             Optional ByVal schluessel As String = "") As Integer

        Dim dsource As String
        Dim dtarget As String
        Dim datum1 As String
        Dim datum2 As String

        Dim datumdif As Long

        Dim kopierInfo As String
        Dim kopierInfoVon As String
        Dim kopierInfoNach As String
        Dim kopierInfoKennung As String

        Dim kopierInfoIO0 As String
        Dim kopierInfoIO1 As String


        Utility_ErrPos = "00:UTILITYUpdateZusaetzlich"

        UTILITYUpdateZusaetzlich = 0

        Try

            dsource = Utility_SourcePfad & Datei
            dtarget = Utility_ProgPfad & Datei


            If (UTILITYFindeDatei(dsource, "") = True) Then
                Utility_ErrPos = "01:UTILITYUpdateZusaetzlich"
                datum1 = CStr(System.IO.File.GetLastWriteTime(dsource))
            Else
                GoTo See
            End If


            If (UTILITYFindeDatei(dtarget, "") = True) Then
                Utility_ErrPos = "02:UTILITYUpdateZusaetzlich"
                System.IO.File.SetAttributes(dtarget, System.IO.FileAttributes.Normal)
                datum2 = CStr(System.IO.File.GetLastWriteTime(dtarget))
            End If


            ' Status Infos
            kopierInfoVon = "KopiereVon=" & dsource
            kopierInfoNach = "|KopiereNach=" & dtarget
            kopierInfoKennung = "|X"


            kopierInfoIO0 = "|Utility=" & Utility_ModulVersionIntern
            kopierInfoIO1 = "|AktionErfolgt=" & Now()

            kopierInfo = kopierInfoVon & kopierInfoNach & kopierInfoKennung & kopierInfoIO0 & kopierInfoIO1

            If (UTILITYFindeDatei(dsource, "") = True) Then
                If (UTILITYFindeDatei(dtarget, "") = True) Then

                    datumdif = DateDiff("n", datum2, datum1)

                    If (datumdif < 0) Then
                    End If

                    If (datumdif = 0) Then
                    End If

                    If (datumdif > 0) Then

                        Try

                            Call UTILITYLoescheDatei(dtarget, True, False, "")

                            System.IO.File.Copy(dsource, dtarget)


                            Call UTILITYStringReplace("|X", "|KopierStatus=ERFOLGREICH[Austausch]", kopierInfo)

                            PrintLine(io, "UpdateUtility... = " & Datei)
                            PrintLine(io, kopierInfo)

                        Catch ex As Exception
                            Utility_ErrPos = "03:UTILITYUpdateZusaetzlich"
                            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                            Utility_Meldung &= Datei & Utility_NL
                            Utility_Meldung &= LTrim(Str(Err.Number)) & " : " & ErrorToString(Err.Number)
                            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                        End Try

                    End If

                Else

                    FileCopy(dsource, dtarget)

                    Call UTILITYStringReplace("|X", "|KopierStatus=ERFOLGREICH[Neu]", kopierInfo)

                    PrintLine(io, "UpdateUtility... = " & Datei)
                    PrintLine(io, kopierInfo)


                End If

            Else
            End If

            If (Trim(schluessel) <> "") Then
                If (UTILITYFindeDatei(dtarget, "") = True) Then
                    Call UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", schluessel, Datei & " <-OK")
                Else
                    Call UTILITYSchreibeINIT(Utility_TEMPDateiAllInfo, "DLL", schluessel, Datei & " <-ACHTUNG Datei fehlt wird aber gebraucht")
                End If
            End If

        Catch ex As Exception

            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        See:

    End Function

    Public Function UTILITYUpdateZusaetzlichSystem(ByVal Datei As String, ByVal io As Integer,
                                                   ByVal LNr As String) As Integer

        Dim dsource As String
        Dim dtarget As String
        Dim datum1 As String
        Dim datum2 As String

        Dim datumdif As Long

        Dim kopierInfo As String
        Dim kopierInfoVon As String
        Dim kopierInfoNach As String
        Dim kopierInfoKennung As String
        Dim kopierInfoIO0 As String
        Dim kopierInfoIO1 As String


        Utility_ErrPos = "00:UTILITYUpdateZusaetzlichSystem"

        LNr = Trim(UCase(LNr))


        Try

            dsource = Utility_SourcePfad & Datei
            dtarget = Utility_ProgPfad & Datei


            If (UTILITYFindeDatei(dsource, "") = True) Then
                Utility_ErrPos = "01:UTILITYUpdateZusaetzlichSystem"
                datum1 = CStr(System.IO.File.GetLastWriteTime(dsource))
            Else
                GoTo See
            End If


            If (UTILITYFindeDatei(dtarget, "") = True) Then
                Utility_ErrPos = "02:UTILITYUpdateZusaetzlichSystem"
                System.IO.File.SetAttributes(dtarget, System.IO.FileAttributes.Normal)
                datum2 = CStr(System.IO.File.GetLastWriteTime(dtarget))
            End If

            ' Status Infos
            kopierInfoVon = "KopiereVon=" & dsource
            kopierInfoNach = "|KopiereNach=" & dtarget
            kopierInfoKennung = "|X"

            kopierInfoIO0 = "|Utility=" & Utility_ModulVersionIntern
            kopierInfoIO1 = "|AktionErfolgt=" & Now()

            kopierInfo = kopierInfoVon & kopierInfoNach & kopierInfoKennung & kopierInfoIO0 & kopierInfoIO1

            Utility_ErrPos = "03:UILITYUpdateZusaetzlichSystem"

            If (UTILITYFindeDatei(dsource, "") = True) Then
                If (UTILITYFindeDatei(dtarget, "") = False) Then

                    FileCopy(dsource, dtarget)

                    Call UTILITYStringReplace("|X", "|KopierStatus=ERFOLGREICH[Neu]", kopierInfo)

                    PrintLine(io, "UpdateSystem...  = " & Datei)
                    PrintLine(io, kopierInfo)

                Else

                    If (LNr <> "RT000") Then

                        datumdif = DateDiff("n", datum2, datum1)

                        If (datumdif > 0) Then
                            Call UTILITYSchreibeVBREG("", "UPDATE", LNr & "Alt", dtarget)
                            Call UTILITYSchreibeVBREG("", "UPDATE", LNr & "Neu", dsource)
                        Else
                            Call UTILITYSchreibeVBREG("", "UPDATE", LNr & "Alt", "")
                            Call UTILITYSchreibeVBREG("", "UPDATE", LNr & "Neu", "")
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL
            Utility_Meldung = Utility_Meldung & Datei & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try

        See:

    End Function

    Public Function UTILITYCheckURL(ByVal URL As String) As Boolean

        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            Dim request As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
            request.Method = "HEAD"
            Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            Dim ret As Boolean

            If response.StatusCode = HttpStatusCode.OK Then
                ret = True
            Else
                ret = False
            End If
            response.Close()
            Return ret
        Catch
            Return False
        End Try

    End Function

End Module
