Imports System.IO

Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Welcher Report erstellt wird (REPORTV01), leer = keiner.
    ''' </summary>
    Private Global_WelcherReport As String
    Private Global_NoItemCheck As Integer
    ''' <summary>
    ''' -1 = die grosse Skizze (LabelBildGross) darf angezeigt werden.
    ''' </summary>
    Private Global_DarfBildGrossAngezeigtWerden As Integer
    Private FormInfo2 As Info2
    ''' <summary>
    ''' Der Deckblatt-Satz (CSHEETV01) einer *.CSHEET-Datei, gelesen in VorhandeneDatenDeckblatt_Erweitert.
    ''' </summary>
    Private BauDeckblatt As gurkeCSHEET
    ''' <summary>
    ''' Modultitel je Datendatei-Endung (Programmname ohne .EXE), belegt von VorhandeneModule.
    ''' </summary>
    Private ModulTitel As New Dictionary(Of String, String)

    ''' <summary>
    ''' Die ersten Felder jedes Modul-Datensatzes (gurkeV2/V3/V4, gurkeCSHEET): ModulErbse,
    ''' dann Blattzahl, Blattnummerierung, Benutzer, Berechnet, Modulbezeichnung (auch PruefOptionen).
    ''' </summary>
    Friend Structure DatenKopf
        Dim ProgName As String
        Dim ModulVersion As String
        Dim ModulVersionIntern As String
        Dim DatenDateiEndung As String
        Dim BlattzahlAusdruck As Integer
        Dim BeginnBlattNummerierung As Integer
        Dim Benutzer As String
        Dim Berechnet As Integer
        Dim ModulBezeichnung As String
    End Structure

    '----------------------------------------------------------------------------------------------
    ' Modulbaum aus BABSY32.PRG: Zeilen "#" + Sprache (2-stellig) in der Sprache des Benutzers,
    ' Spalte 89 Revision (R), 92-131 Programmdatei, 133-136 Modulnummer, 138-157 Bild.
    ' Es bleiben die Module, die der Benutzer starten darf (Regel von UTILITYModulErlaubt).
    '----------------------------------------------------------------------------------------------
    Private Sub VorhandeneModule(ByVal aktion As String)
        Dim fn As Integer
        Dim satz As String
        Dim Programm As String
        Dim Prog As String = ""
        Dim Knoten As TreeNode
        Dim Wurzel As TreeNode

        Utility_ErrPos = "01:VorhandeneModule"
        TreeView1.Nodes.Clear()
        ModulTitel.Clear()
        If UTILITYFindeDatei(Utility_DatenbankBabsy32Prg, "") = False Then
            Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 90) & Utility_NL & Utility_DatenbankBabsy32Prg
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub
        End If

        Utility_ErrPos = "02:VorhandeneModule"
        Wurzel = New TreeNode(MDIALOG(1, 5), 0, 0)
        fn = FreeFile()
        FileOpen(fn, Utility_DatenbankBabsy32Prg, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Do Until EOF(fn)
            satz = LineInput(fn)
            If Mid(satz, 1, 1) <> "#" Or Val(Mid(satz, 2, 2)) <> Utility_Sprache Then Continue Do
            Programm = ModulDatei(satz, False)
            If Programm = "" Or ModulDarfStarten(Programm) = False Then Continue Do
            Prog = ""
            TitelRererenceAufbereiten(satz, CStr(Utility_Sprache), "", Prog)
            If Trim(Prog) = "" Then Prog = Trim(Mid(satz, 5, 80))
            Knoten = New TreeNode(Prog, 1, 1)
            Knoten.Tag = satz
            Wurzel.Nodes.Add(Knoten)
            ModulTitel(Programm) = Prog
        Loop
        FileClose(fn)

        Utility_ErrPos = "03:VorhandeneModule"
        If Wurzel.Nodes.Count = 0 Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 91)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If
        TreeView1.Nodes.Add(Wurzel)
        TreeView1.ExpandAll()
        TreeView1.SelectedNode = Wurzel.Nodes(0)
    End Sub

    ''' <summary>
    ''' CSHEET, REPORT und TMODUL darf jeder (UTILITYModulErlaubt, Spezial); ein P-Modul nur mit
    ''' seinem Eintrag [M]Pnnnn=1 in BABSY32.DLL (ohne die Datei gibt es keinen).
    ''' </summary>
    Private Function ModulDarfStarten(ByVal Modul As String) As Boolean
        If Mid(Modul, 1, 6) = "CSHEET" Or Mid(Modul, 1, 6) = "REPORT" Or Mid(Modul, 1, 6) = "TMODUL" Then Return True
        If Utility_BABSY32_DLL_Datentext = "" Then Return False
        Return UTILITYModulErlaubt(CInt(Val(Mid(Modul, 2, 4))), 0) <> 0
    End Function

    ''' <summary>
    ''' Programmdatei einer PRG-Zeile: mitPfad = mit den Pfaden für die Platzhalter (wie
    ''' UTILITYModulStarten), sonst der Name ohne .EXE (= Datendatei-Endung des Moduls).
    ''' </summary>
    Private Function ModulDatei(ByVal satz As String, ByVal mitPfad As Boolean) As String
        Dim Programm As String = Trim(Mid(satz, 92, 40))
        If mitPfad = False Then
            Programm = UCase(Programm)
            For Each Platzhalter As String In New String() {"<PROGPFADBABSY16>", "<PROGPFADBABSYX32>", "<PROGPFAD>", ".EXE"}
                UTILITYStringReplace(Platzhalter, "", Programm)
            Next
            Return Programm
        End If
        UTILITYStringReplace("<PROGPFADBABSY16>", Utility_ProgPfadBabsy16, Programm)
        UTILITYStringReplace("<PROGPFADBABSYX32>", Utility_ProgPfadBabsyX32, Programm)
        UTILITYStringReplace("<PROGPFAD>", Utility_ProgPfad, Programm)
        Return Programm
    End Function

    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim satz As String

        Utility_ErrPos = "01:TreeView1_DoubleClick"
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Tag Is Nothing Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 9)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Information, Utility_Titel)
            Exit Sub
        End If
        satz = TreeView1.SelectedNode.Tag.ToString
        ' R in Spalte 89: es gibt eine neuere Revision des Moduls
        If UCase(Mid(satz, 89, 1)) = "R" Then
            Utility_Titel = MDIALOG(1, 7)
            Utility_Meldung = MDIALOG(1, 30) & Utility_NL & MDIALOG(1, 31)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Utility_Titel)
            If Utility_Antwort <> MsgBoxResult.Yes Then Exit Sub
        End If
        ModulStarten(ModulDatei(satz, True), "")
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Datendateien des Datenordners Utility_KomPfadDaten in LVReport (und die berechneten Module
    ' ohne Deckblatt, Report und PDF-Report in LVReport1). Eine Datendatei ist eine Datei, deren
    ' Satz ihre eigene Endung als DatenDateiEndung trägt. Das Worddokument zu X.P0100V04 ist
    ' X_P0100V04.DOC (UTILITYVorbelegung); Standard = gleiche Zeit wie die Datendatei, sonst Sonder.
    ' Spalten: 0 Datei, 1 Berechnet, 2 Modulbezeichnung, 3 Modulfunktion, 4 Modulkennung,
    ' 5 Eigentümer, 6 Ersterstellung, 8 Datendatei (Pfad), 9 Worddatei (Pfad), 15 Position.
    '----------------------------------------------------------------------------------------------
    Private Sub VorhandeneDaten(ByVal aktion As String, ByVal n As Integer)
        Dim Ordner As String
        Dim Dateien() As String
        Dim Datei As String
        Dim Endung As String
        Dim WordDatei As String
        Dim Kopf As DatenKopf
        Dim fn As Integer
        Dim Bild As Integer
        Dim Besitzer As String = ""
        Dim Titel As String = ""
        Dim Position As String = ""
        Dim keineListe(0) As String
        Dim Zeile As ListViewItem
        Dim i As Integer

        Utility_ErrPos = "01:VorhandeneDaten"
        LVReport.Items.Clear()
        LVReport1.Items.Clear()
        Ordner = Trim(Utility_KomPfadDaten)
        If Ordner = "" OrElse Directory.Exists(Ordner) = False Then Exit Sub
        If Not (Ordner.EndsWith("\") Or Ordner.EndsWith("/")) Then Ordner &= Path.DirectorySeparatorChar

        Utility_ErrPos = "02:VorhandeneDaten"
        Dateien = Directory.GetFiles(Ordner)
        Array.Sort(Dateien)
        LVReport.BeginUpdate()
        LVReport1.BeginUpdate()
        For Each Datei In Dateien
            Endung = UCase(Path.GetExtension(Datei))
            If Len(Endung) < 2 Then Continue For
            Kopf = New DatenKopf
            Try
                fn = FreeFile()
                FileOpen(fn, Datei, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                Try
                    FileGet(fn, Kopf)
                Finally
                    FileClose(fn)
                End Try
            Catch
                Continue For
            End Try
            If "." & UCase(Trim(Kopf.DatenDateiEndung)) <> Endung Then Continue For

            Utility_ErrPos = "03:VorhandeneDaten"
            Datei = Ordner & Path.GetFileName(Datei)
            WordDatei = Mid(Datei, 1, Len(Datei) - Len(Endung)) & "_" & Mid(Endung, 2) & ".DOC"
            Bild = 0
            If UTILITYFindeDatei(WordDatei, "") = False Then
                WordDatei = ""
                Bild = 1
            ElseIf Format(File.GetLastWriteTime(WordDatei), "yyyyMMddHHmmss") <> Format(File.GetLastWriteTime(Datei), "yyyyMMddHHmmss") Then
                Bild = 3
            End If
            ' Symbole wie die Legende LabelInfo1_0-9 (ImageList2)
            If Mid(Endung, 1, 7) = ".CSHEET" Then
                Bild = New Integer() {9, 10, 0, 11}(Bild)
            ElseIf Mid(Endung, 1, 7) = ".REPORT" Then
                Bild = New Integer() {13, 14, 0, 15}(Bild)
            ElseIf Mid(Endung, 1, 10) = ".PDFREPORT" Then
                Bild = 16
            Else
                Bild = New Integer() {4, 5, 0, 7}(Bild)
            End If

            Besitzer = ""
            LeseOrdnerBesitzer(Datei, Besitzer, keineListe)
            Titel = ""
            ModulTitel.TryGetValue(Mid(Endung, 2), Titel)
            i = LVReport.Items.Count
            Position = Format((i + 1) * 10, "00000")
            If Utility_VorhandeneDatenSort = True Then
                UTILITYLeseINIT(Ordner & "__BenutzerdefiniertesSortieren.ini", "SORTIEREN", Path.GetFileName(Datei), Position, Position)
            End If

            Zeile = New ListViewItem(Path.GetFileName(Datei), Bild)
            Zeile.SubItems.Add(If(Kopf.Berechnet <> 0, MDIALOG(1, 17), MDIALOG(1, 18)))
            Zeile.SubItems.Add(Trim(Kopf.ModulBezeichnung))
            Zeile.SubItems.Add(Titel)
            Zeile.SubItems.Add(Mid(Endung, 2))
            Zeile.SubItems.Add(Besitzer)
            Zeile.SubItems.Add(CStr(File.GetCreationTime(Datei)))
            Zeile.SubItems.Add("")
            Zeile.SubItems.Add(Datei)
            Zeile.SubItems.Add(WordDatei)
            For i = 10 To 14
                Zeile.SubItems.Add("")
            Next
            Zeile.SubItems.Add(Position).Tag = "POS"
            LVReport.Items.Add(Zeile)
            If Kopf.Berechnet <> 0 And Bild <= 7 Then LVReport1.Items.Add(New ListViewItem(Zeile.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text).ToArray(), Bild))
        Next

        Utility_ErrPos = "04:VorhandeneDaten"
        If Utility_VorhandeneDatenSort = True Then
            LVReport.ListViewItemSorter = New ListViewItemComparer(15)
            LVReport.Sort()
        End If
        LVReport.EndUpdate()
        LVReport1.EndUpdate()
        InfoLabel3.Text = Ordner
    End Sub

    ''' <summary>
    ''' Schreibt die Positionen (Spalte 15) der Liste in die Sortierdatei des Datenordners.
    ''' </summary>
    Private Sub BenutzerdefiniertesSortieren(ByVal woher As String, ByVal Liste As ListView, ByVal Ordner As String)
        Dim Zeile As ListViewItem

        Utility_ErrPos = "01:BenutzerdefiniertesSortieren"
        For Each Zeile In Liste.Items
            UTILITYSchreibeINIT(Ordner & "__BenutzerdefiniertesSortieren.ini", "SORTIEREN", Zeile.Text, Format(Val(Zeile.SubItems(15).Text), "00000"))
        Next
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Datenordner (TreeView2) unterhalb von Utility_DefaultKomPfadDaten im Anzeigemodus
    ' ALLE, ARCHIV oder LAST20 ("" = der bisherige); der aktuelle Datenordner wird gewählt.
    '----------------------------------------------------------------------------------------------
    Private Sub VorhandeneDatenDirs(ByVal Modus As String, ByVal aktion As String)
        Dim Wurzel As String
        Dim Knoten As TreeNode
        Dim Gefunden As TreeNode = Nothing
        Dim i As Integer = 0

        Utility_ErrPos = "01:VorhandeneDatenDirs"
        Modus = UCase(Trim(Modus))
        If Modus = "" Then Modus = Global_DatenordnerAnzeigen
        If Modus = "" Or Modus = "LASTAKTIV" Then Modus = "ALLE"
        TreeView2.Nodes.Clear()
        InfoLB8.Items.Clear()
        Wurzel = Trim(Utility_DefaultKomPfadDaten)
        If Wurzel.EndsWith("\") Then Wurzel = Mid(Wurzel, 1, Len(Wurzel) - 1)
        If Directory.Exists(Trim(Utility_DefaultKomPfadDaten)) = False Then
            TreeView2.Enabled = False
            Exit Sub
        End If
        TreeView2.Enabled = True

        Utility_ErrPos = "02:VorhandeneDatenDirs"
        Knoten = New TreeNode(Wurzel, 0, 1)
        TreeView2.Nodes.Add(Knoten)
        AddDirectories(Knoten)
        Global_DatenordnerAnzeigen = Modus
        If Modus = "ARCHIV" Then VorhandeneDatenDirsAusblenden(Knoten)
        If Modus = "LAST20" Then VorhandeneDatenDirsAusblendenLast20(Knoten)
        If Modus = "ALLE" Then PrintRecursive2(Knoten, Wurzel)
        Label1_0.Text = MDIALOG(1, 189) & Global_DatenordnerAnzeigen
        Label1_2.Text = Label1_0.Text

        Utility_ErrPos = "03:VorhandeneDatenDirs"
        PrintRecursive(Knoten, i, Gefunden)
        If i = -1 Then Knoten = Gefunden
        TreeView2.SelectedNode = Knoten
        Knoten.ImageIndex = 2
        Knoten.SelectedImageIndex = 2
        Knoten.Expand()
    End Sub

    ''' <summary>
    ''' Sucht im Teilbaum n den Knoten des aktuellen Datenordners (Utility_KomPfadDaten): okflag = -1, n1 = Knoten.
    ''' </summary>
    Private Sub PrintRecursive(ByVal n As TreeNode, ByRef okflag As Integer, ByRef n1 As TreeNode)
        Dim Ordner As String = Trim(Utility_KomPfadDaten)
        If Not Ordner.EndsWith("\") Then Ordner &= "\"
        PrintRecursive4(n, okflag, n1, Ordner)
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Protokoll über die Erstellung der WORD-Dokumente (RTB1, MDIALOG(1, 93)).
    ' nr = 9999: neu beginnen mit den Hinweisen ACHTUNG, Ablauf, Tip und Sonder-Dokumente;
    ' sonst eine Zeile MDIALOG(1, nr) mit den Texten.
    '----------------------------------------------------------------------------------------------
    Private Sub SchreibeAufRTB1(ByVal nr As Integer, ByVal Text1 As String, ByVal Text2 As String)
        Dim i As Integer

        Utility_ErrPos = "01:SchreibeAufRTB1"
        RTB1.ReadOnly = False
        If nr = 9999 Then
            RTB1.Clear()
            For Each i In New Integer() {230, 231, 232, 233, 234, 235, 236, 237, 299, 300, 301, 302, 303, 304, 305, 306, 307, 308, 320, 321, 322, 323, 324, 330, 331, 332, 333}
                RTB1.SelectionColor = If(i = 230 Or i = 299 Or i = 320 Or i = 330, Color.Red, Color.Black)
                RTB1.SelectedText = MDIALOG(1, i) & vbCr
            Next
        Else
            RTB1.SelectionColor = Color.Blue
            RTB1.SelectedText = Trim(MDIALOG(1, nr) & " " & Text1 & " " & Text2) & vbCr
            RTB1.ScrollToCaret()
        End If
        RTB1.ReadOnly = True
    End Sub

    '----------------------------------------------------------------------------------------------
    ' Archivierung (DatenordnerArchivieren)
    '----------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Ersetzt ????? im Namen der LOG-Datei durch die erste noch freie Nummer 00000-99999.
    ''' </summary>
    Private Sub LOGDateiBestimmen(ByRef logname As String)
        Dim Datei As String

        For i As Integer = 0 To 99999
            Datei = logname
            UTILITYStringReplace("?????", Format(i, "00000"), Datei)
            If UTILITYFindeDatei(Datei, "") = False Then
                logname = Datei
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Ist der Datenordner im Archiv schon vorhanden, bekommt er den ersten freien Namen Ordner_nnnnn.
    ''' </summary>
    Private Sub ArchivBestimmen(ByRef Zielpfad As String)
        For i As Integer = 1 To 99999
            If Directory.Exists(Zielpfad & "_" & Format(i, "00000")) = False Then
                Zielpfad = Zielpfad & "_" & Format(i, "00000")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Besitzer (WindowsAttribut) eines Datenordners oder einer Datei in Typ; "" wenn er nicht
    ''' gelesen werden kann. dateiliste bleibt, wie sie ist.
    ''' </summary>
    Private Sub LeseOrdnerBesitzer(ByVal Pfad As String, ByRef Typ As String, ByRef dateiliste() As String)
        Typ = ""
        Try
            If Directory.Exists(Pfad) Then
                Typ = Directory.GetAccessControl(Pfad).GetOwner(GetType(System.Security.Principal.NTAccount)).ToString
            Else
                Typ = File.GetAccessControl(Pfad).GetOwner(GetType(System.Security.Principal.NTAccount)).ToString
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Einfügen (Dokumente): kopiert die in LVReport markierten Datendateien mit ihren
    ''' Worddokumenten in den gewählten Datenordner.
    ''' </summary>
    Private Sub ContextMenu3_DokumenteEinfuegen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Ziel As String
        Dim Zeile As ListViewItem

        Utility_ErrPos = "01:ContextMenu3_DokumenteEinfuegen_Click"
        If FORM1_SelectedNode Is Nothing Then Exit Sub
        Ziel = FORM1_SelectedNode.FullPath & "\"
        Try
            For Each Zeile In LVReport.CheckedItems
                File.Copy(Zeile.SubItems(8).Text, Ziel & Path.GetFileName(Zeile.SubItems(8).Text), False)
                If Zeile.SubItems(9).Text <> "" Then File.Copy(Zeile.SubItems(9).Text, Ziel & Path.GetFileName(Zeile.SubItems(9).Text), False)
            Next
        Catch ex As Exception
            Utility_Titel = MDIALOG(1, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 49) & Utility_NL & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        Global_ModulEinfuegenOK = 0
        VorhandeneDaten("AKTUALISIEREN_01:ContextMenu3_DokumenteEinfuegen_Click", 0)
    End Sub

End Class
