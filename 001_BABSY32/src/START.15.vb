' Part of the START form: it moves old data folders into an archive folder, builds the data-folder
' tree, sets list tooltips and checks a web address for a newer download. DatenordnerArchivieren
' works through shared Utility_ globals, the registry and the program's INI file, and reports
' progress through MyWait, PBar1, InfoLB8_2 and a log file. bgw_DoWork passes
' VorhandeneDatenDirs_BGW to the window's thread and waits for it before reporting 100 percent.
' Option Strict Off allows the late-bound sender.name call in TreeView1_KeyPress.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Imports System.IO
Imports System.Drawing.Printing

Partial Public Class START
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Returns 0 when nothing was archived and -1 once any folder passed the age test, even if its
    ''' move then failed. The INI value ARCHIV in the section named by UTILITY_VBREG_BABSY32_Init
    ''' acts as a run flag: it is set to TRUE before the scan and cleared at Arch_ExitSub.
    ''' </summary>
    Private Function DatenordnerArchivieren(ByVal woher As String) As Integer


        'Diese Funktion verschiebt DatenOrdner anhand der Attribute GetLastTimeWriteAccess
        'on DatenOrdner älter als 365 Tage sind in einen Ordner.. Global Archivierungs
        'Ordner

        Dim Q As String

        Dim quelldir As String
        Dim Quellpfad As String
        Dim Quelle As String
        Dim Zielpfad As String
        Dim surname As String


        Dim datdif As Long
        Dim Tage As String
        Dim Firma As String
        Dim qdate As Date
        Dim qdate1 As Date
        Dim datquell As Date
        Dim RL As String
        Dim suche As String
        Dim Whostr3 As String
        Dim archivieren(99) As String
        Dim wiederholen As Integer
        Dim startwiederholen As Integer
        Dim logname As String
        Dim Typ As String
        Dim UserDir As String
        Dim dateiliste(40) As String
        Dim ProgIni As String

        ' Utility_ErrPos is updated before each stage so that error dialogs can show where the run
        ' stopped.
        Utility_ErrPos = "01:DatenordnerArchivieren"
        woher = UCase(Trim(woher))

        'Wartungsdialog sichtbar machen
        MyWait.LabelInfo.Text = MDIALOG(1, 195)
        MyWait.LabelInfo.Refresh()
        MyWait.LabelInfo1.Text = ""
        MyWait.LabelInfo1.Refresh()

        DatenordnerArchivieren = 0

        ' Only runs when Utility_WelvenorNetz is set, Utility_Diktator is non-zero and either the
        ' network or the local user name equals one fixed name. These early exits still pass
        ' through Arch_ExitSub, which clears the ARCHIV flag.
        If Utility_WelvenorNetz = False Then GoTo Arch_ExitSub
        If Utility_Diktator = 0 Then GoTo Arch_ExitSub

        If UCase(Utility_NWUserName) <> "MMUSTERMANN" Then
            If UCase(Utility_UserName) <> "MMUSTERMANN" Then GoTo Arch_ExitSub
        End If

        ' Moving the wait dialog to the right edge is cosmetic, so any failure is ignored.
        Try

            'Wartungsdialog repositionieren
            MyWait.Left = Utility_Arbeitsflaeche.Width - MyWait.Width
            MyWait.Refresh()

        Catch ex As Exception

        End Try

        'immer nur am Tag einmal, erster windows End-Benutzer
        Utility_ErrPos = "02:DatenordnerArchivieren"
        ' LastArchivLauf holds the day of the last completed run as dd.MM.yyyy. A matching value
        ' ends the call, so the scan runs at most once a day unless woher is STRG-3.
        Tage = Format(Now, "dd.MM.yyyy")
        RL = ""
        Call UTILITYLeseVBREG("", "ARCHIV", "LastArchivLauf", "", RL)

        RL = UCase(RL)

        If woher <> "STRG-3" Then
            If Trim(RL) <> "" Then
                If RL = Tage Then GoTo Arch_ExitSub
            End If
        End If

        logname = Utility_Lokal_Babsy32TempDir & "ARCHIV_?????.LOG"
        ' The ????? pattern goes to LOGDateiBestimmen, and whatever logname holds after that call
        ' is opened as the log for this run.
        Call LOGDateiBestimmen(logname)


        Dim Fnr3 As Integer = FreeFile()
        FileOpen(Fnr3, logname,
                    OpenMode.Output, OpenAccess.Write)

        Utility_ErrPos = "03:DatenordnerArchivieren"
        InfoLB8_2.Items().Clear()

        suche = "AUSNAHMEARCHIV"

        ProgIni = Utility_ProgPfadDaten & "BABSY32.INI"

        surname = "TAGE"
        Call UTILITYLeseINIT(ProgIni, suche, surname, "365", RL)

        ' Val turns the INI value TAGE into the age limit in days, with 365 as the default. A
        ' non-numeric entry gives 0, which would make every folder older than one day eligible.
        startwiederholen = Val(RL)

        InfoLB8_2.Items().Add("--Alle Datenordner Archivieren die älter als " & startwiederholen & " Tage sind")
        InfoLB8_2.Items().Add("--Attribut zum Datumsvergleich : GetLastWriteTime")
        InfoLB8_2.Items().Add("______________________________________________________________________________")

        PrintLine(Fnr3, "--Alle Datenordner Archivieren die älter als " & startwiederholen & " Tage sind")
        PrintLine(Fnr3, "--Attribut zum Datumsvergleich : GetLastWriteTime")
        PrintLine(Fnr3, "______________________________________________________________________________")

        UserDir = UCase(Trim(Utility_KomPfadDaten))
        If Mid(UserDir, Len(UserDir), 1) = "\" Then
            UserDir = Mid(UserDir, 1, Len(UserDir) - 1)
        End If

        Q = Trim(Utility_DefaultKomPfadDaten)
        If Mid(Q, Len(Q), 1) = "\" Then
            Q = Mid(Q, 1, Len(Q) - 1)
        End If

        Firma = UCase(Trim(Q & "\___ARCHIV"))

        suche = UTILITY_VBREG_BABSY32_Init
        surname = "ARCHIV"
        ProgIni = Utility_ProgPfadDaten & "BABSY32.INI"

        Call UTILITYLeseINIT(ProgIni, suche, surname, "", RL)

        ' TRUE means another run has set the flag, so this call closes the log and returns at
        ' once, without clearing the flag or updating LastArchivLauf.
        If UCase(Trim(RL)) = "TRUE" Then
            FileClose(Fnr3)
            Exit Function
        End If

        Call UTILITYSchreibeINIT(ProgIni, suche, surname,
                               "TRUE")

        If System.IO.Directory.Exists(Firma) = False Then
            FileClose(Fnr3)
            GoTo Arch_ExitSub
        End If

        suche = "AUSNAHMEARCHIV"
        ProgIni = Utility_ProgPfadDaten & "BABSY32.INI"
        ' Loads the excluded folder names from keys 00 to 99 of section AUSNAHMEARCHIV. Missing
        ' keys become empty strings, which never equal a real folder name.
        For wiederholen = 0 To UBound(archivieren)
            surname = Format(wiederholen, "00")
            Call UTILITYLeseINIT(ProgIni, suche, surname, "", RL)
            archivieren(wiederholen) = UCase(Trim(RL))
        Next wiederholen

        Utility_ErrPos = "04:DatenordnerArchivieren"

        Try

            Dim QdirInfo As New IO.DirectoryInfo(Q)

            Dim foundDirs() As IO.DirectoryInfo = QdirInfo.GetDirectories()
            Dim I As Integer

            PBar1.Minimum = 0
            PBar1.Maximum = foundDirs.Length - 1
            PBar1.Value = 0

            qdate1 = Now

            For I = 0 To foundDirs.Length - 1

                PBar1.Value = I

                quelldir = foundDirs(I).Name

                Quellpfad = UCase(Trim(Q & "\" & quelldir))
                Zielpfad = Firma & "\" & quelldir
                qdate = System.IO.Directory.GetLastWriteTime(Quellpfad)
                datquell = System.IO.Directory.GetLastAccessTime(Quellpfad)
                ' Whole days between the last write time and the scan's start time. For example, a
                ' folder last written 400 days ago against a limit of 365 is archived, while one
                ' at exactly 365 days is only listed, because the test is strictly greater.
                datdif = DateDiff("d", qdate, qdate1)
                ' Zero-padded to three digits for the log, so 7 days becomes 007. Values of 1000
                ' or more simply print wider.
                Tage = Format(datdif, "000")

                MyWait.LabelInfo1.ForeColor = Color.Black
                MyWait.LabelInfo1.Text = Quellpfad
                MyWait.LabelInfo1.Refresh()

                ' Four kinds of folder are skipped: the archive folder itself, folders whose names
                ' start with HOME_, the current user's folder and the INI exclusions.
                If InStr(Quellpfad,
                    Firma) > 0 Then
                    GoTo Weiter1

                End If

                If Mid(UCase(quelldir), 1, 5) = "HOME_" Then GoTo Weiter1

                If Quellpfad = UserDir Then GoTo Weiter1

                For wiederholen = 0 To UBound(archivieren)
                    RL = archivieren(wiederholen)
                    If UCase(quelldir) = RL Then GoTo Weiter1
                Next wiederholen


                'zu archivieren oder nur drucken
                If datdif > startwiederholen Then

                    Try

                        Utility_ErrPos = "05:DatenordnerArchivieren"

                        DatenordnerArchivieren = -1
                        ' Quelle keeps the upper-cased path as the move source; Windows paths
                        ' ignore case. Quellpfad is then rebuilt in its original case for the
                        ' owner lookup and the log line.
                        Quelle = Quellpfad
                        MyWait.LabelInfo1.ForeColor = Color.Red
                        MyWait.LabelInfo1.Text = Quellpfad
                        MyWait.LabelInfo1.Refresh()

                        Quellpfad = Q & "\" & quelldir

                        Call LeseOrdnerBesitzer(Quellpfad,
                                              Typ, dateiliste)

                        Utility_ErrPos = "06:DatenordnerArchivieren"

                        ' The owner type is padded or cut to 35 characters so the log has fixed
                        ' columns. The path is padded to 81 characters here and to 95 characters
                        ' in the list-only branch. Because "ARCHIVIERT -> " adds 14 characters (81
                        ' + 14 = 95), the bracketed columns line up in both kinds of line.
                        Typ = Mid(Typ & Space(35), 1, 35)
                        Quellpfad = Mid(Quellpfad & Space(81), 1, 81) & "[" & Typ & "]-"

                        Whostr3 = "ARCHIVIERT -> " & Tage & "-" & Quellpfad & "[GetLastWriteTime=" & qdate & "]-" & Tage & " Tage , LastAccsessTime=" & datquell

                        Utility_Titel = MDIALOG(1, 7) & "[" & Utility_ErrPos & "]"
                        Utility_Meldung = "Folgender DatenOrdner wird Archiviert:" & Utility_NL
                        Utility_Meldung = Utility_Meldung & ">>> " & Quelle

                        ' An information box is shown before each move, so the run waits for the
                        ' user once per archived folder.
                        Utility_Antwort = MsgBox(Utility_Meldung,
                                               vbInformation, Utility_Titel)

                        InfoLB8_2.Items().Add(Whostr3)
                        PrintLine(Fnr3, Whostr3)

                        ' Directory.Move fails if the target already exists. A name clash is
                        ' therefore first passed to ArchivBestimmen, and the Zielpfad it receives
                        ' is then used as the target.
                        If System.IO.Directory.Exists(Zielpfad) = False Then
                            System.IO.Directory.Move(Quelle, Zielpfad)
                        Else

                            'hier gleichen DatenOrner archivieren und archivnamen 
                            'global ändern
                            Call ArchivBestimmen(Zielpfad)
                            System.IO.Directory.Move(Quelle, Zielpfad)

                        End If

                    Catch ex As Exception

                        ' A failed move is reported and the loop goes on with the next folder. The
                        ' return value stays -1.
                        Utility_Titel = MDIALOG(1, 0) & "[" & Utility_ErrPos & "]"
                        Utility_Meldung = MDIALOG(1, 122) & Utility_NL
                        Utility_Meldung = Utility_Meldung & Zielpfad & Utility_NL

                        Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number) & Utility_NL
                        Utility_Meldung = Utility_Meldung & ex.Message
                        Utility_Antwort = MsgBox(Utility_Meldung,
                                               vbCritical, Utility_Titel)
                    End Try

                Else

                    ' Folders that are younger than the limit are only listed and logged, not
                    ' moved.
                    Quellpfad = Q & "\" & quelldir

                    Call LeseOrdnerBesitzer(Quellpfad,
                                          Typ, dateiliste)

                    Typ = Mid(Typ & Space(35), 1, 35)
                    Quellpfad = Mid(Quellpfad & Space(95), 1, 95) & "[" & Typ & "]-"

                    Whostr3 = Tage & "-" & Quellpfad & "[GetLastWriteTime=" & qdate & "]-" & Tage & " Tage , LastAccsessTime=" & datquell

                    InfoLB8_2.Items().Add(Whostr3)
                    PrintLine(Fnr3, Whostr3)

                End If
Weiter1:    'Next satz

            Next I

            PBar1.Value = 0

        Catch ex As Exception

            Utility_Titel = MDIALOG(1, 0) & "[" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(1, 122) & Utility_NL
            Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number) & Utility_NL
            Utility_Meldung = Utility_Meldung & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung,
                               vbCritical, Utility_Titel)

        End Try

        Utility_ErrPos = "07:UTILITYWORDVorhanden"
        Tage = Format(Now, "dd.MM.yyyy")

        ' The day is stored after the scan, even if some folders failed, so the once-a-day check
        ' blocks further runs today.
        RL = Tage
        Call UTILITYSchreibeVBREG("", "ARCHIV", "LastArchivLauf", RL)

        Utility_ErrPos = "08:UTILITYWORDVorhanden"

        Try

            FileClose(Fnr3)

        Catch ex As Exception

        End Try

Arch_ExitSub:

        Utility_ErrPos = "99:DatenordnerArchivieren"

        ProgIni = Utility_ProgPfadDaten & "BABSY32.INI"
        suche = UTILITY_VBREG_BABSY32_Init
        surname = "ARCHIV"
        Call UTILITYSchreibeINIT(ProgIni, suche, surname,
                               "")
        MyWait.LabelInfo1.ForeColor = Color.Black

    End Function
	
	
	''' <summary>
	''' Enter in TreeView1 opens the node the same way a double click does. Setting Handled stops
	''' the key from also being processed as a normal key press.
	''' </summary>
	Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
		
		Utility_ErrPos = "01:TreeView1_KeyPress"
		
		Dim name As String
		' Late-bound access to the control's name works because Option Strict is off.
		name = sender.name
		name = name.ToUpper
		
		If name = "TREEVIEW1" Then
			If e.KeyChar = Chr(13) Then
				e.Handled = True
				TreeView1_DoubleClick(sender, e)
			End If
		End If
		
	End Sub
	
	
	''' <summary>
	''' A subitem's Tag holds a dialog text number for its tooltip. Tags that are empty, zero or not
	''' numeric give an empty tooltip, and a position outside any subitem shows text 162.
	''' </summary>
	Private Sub LVReport2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LVReport2.MouseMove
		
		Dim rowObject2 As System.Windows.Forms.ListViewHitTestInfo
		rowObject2 = CType(sender, System.Windows.Forms.ListView).HitTest(e.Location)
		
        Dim ItemToolTip As System.Windows.Forms.ListViewItem.ListViewSubItem
		
		Dim nr1 As Integer
		Dim Tooltipinf As String
		Tooltipinf = ""
		
		If Not IsNothing(rowObject2.SubItem) Then
			
			ItemToolTip = rowObject2.SubItem
			
            Tooltipinf = ""
			
			If Not IsNothing(rowObject2.SubItem.Tag) Then
				
				nr1 = Val(Trim(rowObject2.SubItem.Tag.ToString()))
				
				If nr1 > 0 Then
					Tooltipinf = MDIALOG(1, nr1)
				End If
			End If
			
			ItemToolTip = Nothing
			
		Else
            Tooltipinf = MDIALOG(1, 162)
			
		End If
		
		With ToolTip1
			
			' The tooltip is set only when its text changes, so mouse moves within the same cell
			' don't restart it.
			If .GetToolTip(sender) <> Tooltipinf Then
				.InitialDelay = 0
				.SetToolTip(sender, Tooltipinf)
			End If
			
		End With
		
		
	End Sub
	
	
	''' <summary>
	''' Builds TreeView2 from the data folders on the window's thread: bgw_DoWork hands it there and
	''' waits. It passes status text to ReportProgress as "INFO00|path" and "INFO01|text".
	''' </summary>
	Private Sub VorhandeneDatenDirs_BGW()
		
		Dim Ini_pfad1 As String
		Dim Ini_pfad2 As String
		Dim Ini_pfad3 As String
		Dim Ini_key As String
		Dim i As Integer
		Dim nodepfad As TreeNode = Nothing
		
		Utility_ErrPos = "01:VorhandeneDatenDirs_BGW"
		
		TreeView2.Nodes.Clear()
		
		Utility_ErrPos = "02:VorhandeneDatenDirs_BGW"
		
		' Ini_pfad2 keeps the trailing backslash for the existence check, and Ini_pfad1 drops it
		' to become the root node's text.
		Ini_pfad2 = Trim(Utility_DefaultKomPfadDaten)
		Ini_pfad1 = Ini_pfad2
		If Mid(Ini_pfad2, Len(Ini_pfad2), 1) = "\" Then
			Ini_pfad1 = Mid(Ini_pfad2, 1, Len(Ini_pfad2) - 1)
		End If
		
		Utility_ErrPos = "03:VorhandeneDatenDirs_BGW"
		
		If System.IO.Directory.Exists(Ini_pfad2) = False Then
			TreeView2.Enabled = False
			Exit Sub
		End If
		
        BGW.ReportProgress(0, "INFO00|" & Ini_pfad1)

        'bei vielen DatenOrdnern: welcher kommt zuerst
		Utility_ErrPos = "04:VorhandeneDatenDirs_BGW"
		
		i = 0
		Ini_key = "0"
		Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init,
		"LetzterDatenOrdner", "0", Ini_key)
		Ini_key = Trim(UCase(Ini_key))
		
		' A LetzterDatenOrdner value of 0 makes the user's own data folder the root, with i = -1
		' marking that choice. If that folder is missing, the default data path is restored and
		' used instead.
		If Ini_key = "0" Then
			Ini_pfad3 = Ini_pfad2
			Ini_pfad2 = Trim(Utility_KomPfadDaten)
			Ini_pfad1 = Ini_pfad2
			If Mid(Ini_pfad2, Len(Ini_pfad2), 1) = "\" Then
				Ini_pfad1 = Mid(Ini_pfad2, 1, Len(Ini_pfad2) - 1)
			End If
			If System.IO.Directory.Exists(Ini_pfad2) Then
				nodepfad = New TreeNode(Ini_pfad1, 0, 1)
				TreeView2.Nodes.Add(nodepfad)
				i = -1
			Else
				Ini_pfad2 = Ini_pfad3
			End If
			
		End If
		
		Utility_ErrPos = "05:VorhandeneDatenDirs_BGW"
		' One of the two branches always adds a root node, so nodepfad is never Nothing when it
		' reaches AddDirectories.
		If i <> -1 Then
			nodepfad = New TreeNode(Ini_pfad1, 0, 1)
			TreeView2.Nodes.Add(nodepfad)
		End If
		
		Utility_ErrPos = "06:VorhandeneDatenDirs_BGW"
		Call AddDirectories(nodepfad)
		
		Utility_ErrPos = "07:VorhandeneDatenDirs_BGW"
		
		Global_DatenordnerAnzeigen = "ALLE"
		InfoLB8.Items.Clear()
		InfoLB8.Sorted = True
		
		Dim tn As TreeNode
		For Each tn In TreeView2.Nodes
			
			Call PrintRecursive2(tn, Ini_pfad2)
			
		Next tn
		
        Ini_pfad1 = MDIALOG(1, 189) & Global_DatenordnerAnzeigen
		' i is still -1 only when the user's folder became the root, and then the display mode is
		' reported as LASTAKTIV instead of ALLE.
		If i = -1 Then
			Global_DatenordnerAnzeigen = "LASTAKTIV"
			Ini_pfad1 = MDIALOG(1, 189) & Global_DatenordnerAnzeigen
		End If
		
        BGW.ReportProgress(0, "INFO01|" & Ini_pfad1)

        'Datenordner ausgewählt
        Utility_ErrPos = "08:VorhandeneDatenDirs_BGW"
		
		Dim node1 As TreeNode = Nothing
		Dim node2 As TreeNode = Nothing
		' i is reset and passed to PrintRecursive with node2. If the walk leaves i at -1, node2
		' becomes the selection; otherwise the root node is selected.
		i = 0
		
		For Each node1 In TreeView2.Nodes
			Call PrintRecursive(node1, i, node2)
		Next node1
		
		If i = -1 Then
			TreeView2.SelectedNode = node2
		Else
			TreeView2.SelectedNode = nodepfad
		End If
		
		Utility_ErrPos = "09:VorhandeneDatenDirs_BGW"
		
		' A missing selection makes this throw, and the error is ignored. The selected node's two
		' image indices are otherwise set to image 2.
		Try
			node1 = TreeView2.SelectedNode
			node1.ImageIndex = 2
			node1.SelectedImageIndex = 2
		Catch ex As Exception
		End Try
		
		Utility_ErrPos = "10:VorhandeneDatenDirs_BGW"
		
		'wieder freigeben
		nodepfad = Nothing
		node1 = Nothing
		node2 = Nothing
		tn = Nothing
		
		' The tree is 300 pixels wide for ALLE and 600 pixels wide for the other display modes.
		If Global_DatenordnerAnzeigen = "ALLE" Then
			TreeView2.Width = 300
			
		ElseIf Global_DatenordnerAnzeigen = "LAST20" Then 
			TreeView2.Width = 600
			
		ElseIf Global_DatenordnerAnzeigen = "LASTAKTIV" Then 
			TreeView2.Width = 600
			
		End If
    End Sub

    Private Sub SucheNachUpdatesImInternet(ByVal woher As String,
                                         ByVal URL As String)

        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse = Nothing

        Dim Cookies As New System.Net.CookieContainer
        Dim A1 As String = ""
        Dim A2 As String = ""
        Dim gefunden As Boolean = False
        Dim Q2 As String = ""
        Dim Q1 As String = ""
        Dim Q3 As String = ""
        Dim Q4 As String = ""

        woher = UCase(Trim(woher))

        ' Checks whether the URL is reachable. If it is not, a start-up call (LOAD) ends silently
        ' and any other caller sees dialog text 26/5 with the URL in place of #.
        If UTILITYCheckURL(URL) Then GoTo ES21_Check
        If woher = "LOAD" Then GoTo Exit_ES21

ES21_Load:

        A1 = UDIALOG(26, 5)
        Call UTILITYStringReplace("#", URL, A1)

        Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = A1

        Utility_Antwort = MsgBox(Utility_Meldung,
                               vbInformation + vbMsgBoxSetForeground,
                               Utility_Titel)

        GoTo Exit_ES21

ES21_Check:

        Utility_ErrPos = "01:SucheNachUpdatesImInternet"

        Try
            ' LastInstall is read from the registry, and any read error is ignored. If it is
            ' empty, the program file's write time is used for the comparison instead.
            Call UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init,
            "LastInstall", "",
                                Q2)

            If Trim(Q2) <> "" Then
                Q4 = Trim(Q2)
            End If

        Catch ex As Exception

        End Try

        Try

            Utility_ErrPos = "02:SucheNachUpdatesImInternet"

            request = System.Net.WebRequest.Create(URL)

            request.CookieContainer = Cookies
            request.Proxy = System.Net.WebRequest.DefaultWebProxy
            request.Credentials = System.Net.CredentialCache.DefaultCredentials
            request.KeepAlive = True
            request.Method = "GET"
            request.MaximumAutomaticRedirections = 4
            request.AllowAutoRedirect = True

            Utility_ErrPos = "03:SucheNachUpdatesImInternet"

            response = CType(request.GetResponse(),
            System.Net.HttpWebResponse)

            ' Ziel jedesmal auf Gültigkeit prüfen..
            Utility_ErrPos = "04:SucheNachUpdatesImInternet"

            Dim QUri As String = request.RequestUri.ToString
            Dim QAdr As String = request.Address.ToString

            ' After redirects, Address holds the URI that actually answered. A difference from
            ' RequestUri shows the message and treats the download as not found.
            If QUri <> QAdr Then

                gefunden = False

                A1 = UDIALOG(26, 5)
                Call UTILITYStringReplace("#", QUri, A1)

                Utility_Titel = UDIALOG(0, 1) & " [" & Utility_ErrPos & "]"
                Utility_Meldung = A1

                Utility_Antwort = MsgBox(Utility_Meldung,
                                       vbInformation + vbMsgBoxSetForeground,
                                       Utility_Titel)

            Else
                ' The server's Last-Modified time as text, which later serves as the download
                ' date.
                A2 = response.LastModified
                gefunden = True
            End If

            Try

                Utility_ErrPos = "05:SucheNachUpdatesImInternet"

                ' Cleanup errors are ignored so they can't replace the result already reached.
                response.Close()
                request.Abort()

                request = Nothing

            Catch ex As Exception

            End Try

        Catch ex As Exception

            Utility_Antwort = MsgBox(ex.Message,
                                   vbCritical, Utility_ErrPos)

            gefunden = False
        End Try

        Utility_ErrPos = "10:SucheNachUpdatesImInternet"

        If gefunden = False Then GoTo Exit_ES21

        If Q4 <> "" Then

            Utility_ErrPos = "11:SucheNachUpdatesImInternet"
            Q1 = ""
            ' Turns a stored YYYY-MM-DD prefix into DD.MM.YYYY by taking characters 9–10, 6–7 and
            ' 1–4.
            Q1 = Mid(Q4, 9, 2) & "."
            Q1 = Q1 & Mid(Q4, 6, 2) & "."

            Q1 = Q1 & Mid(Q4, 1, 4)

            Utility_ErrPos = "12:SucheNachUpdatesImInternet"

            ' A result of -1 from UTILITYDatumVergleich clears gefunden, and any other result sets
            ' it. Q3 is built from dialog text 26/6, with # replaced by the installed date and *
            ' by the server date.
            If UTILITYDatumVergleich("", A2, Q1, 0) = -1 Then
                gefunden = False
            Else
                gefunden = True
            End If

            Q3 = UDIALOG(26, 6)
            Call UTILITYStringReplace("#", Q1, Q3)
            Call UTILITYStringReplace("*", A2, Q3)

        Else

            Utility_ErrPos = "13:SucheNachUpdatesImInternet"

            A1 = Utility_ProgPfad & "BABSY32.EXE"

            If UTILITYFindeDatei(A1, "") Then
                ' Without a LastInstall value, the EXE's last write time is the comparison date.
                ' If the file is not found, the method ends without showing a dialog.
                Q1 = File.GetLastWriteTime(A1)
            Else
                GoTo Exit_ES21
            End If

            Utility_ErrPos = "14:SucheNachUpdatesImInternet"

            If UTILITYDatumVergleich("", A2, Q1, 0) = -1 Then
                gefunden = False
            Else
                gefunden = True
            End If

            Q3 = UDIALOG(26, 7)
            Call UTILITYStringReplace("&", A1, Q3)
            Call UTILITYStringReplace("#", Q1, Q3)
            Call UTILITYStringReplace("*", A2, Q3)

        End If

        ' At start-up the download dialog appears only when gefunden is set. Manual calls always
        ' show it, with TRUE or FALSE in LabelDownloadAktion.
        If woher = "LOAD" Then
            If gefunden = False Then GoTo Exit_ES21
        End If

        Utility_ErrPos = "15:SucheNachUpdatesImInternet"

        Dim DL As New FormDownload

        DL.LabelURL.Text = URL
        DL.LabelDownloadAktion.Text = gefunden.ToString.ToUpper
        DL.LabelVergleich.Text = Q3

        Utility_Result = DL.ShowDialog

        DL.Dispose()

Exit_ES21:

        Utility_ErrPos = "99:SucheNachUpdatesImInternet"

    End Sub
	
	Private Sub BSortUnDo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSortUnDo.Click
		
		Dim Ordnername1 As String
		Dim datei As String = ""
		
		Ordnername1 = InfoLabel3.Text
		
		' InfoLabel3 holds the folder prefix, and the name is joined to it directly. The custom
		' sort file is deleted if it exists, and then the data view is reloaded.
		datei = Ordnername1 & "__BenutzerdefiniertesSortieren.ini"
		
		If UTILITYFindeDatei(datei, "") = True Then
			Kill(datei)
		End If
		
        Call VorhandeneDaten("BSortUnDo_Click", 0)
		
	End Sub
	
	Private Sub bgw_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW.DoWork
		
		' Not Invoke: under Mono it runs the call on this thread while START_Load has not returned.
		Me.EndInvoke(Me.BeginInvoke(New MethodInvoker(AddressOf VorhandeneDatenDirs_BGW)))
		
		BGW.ReportProgress(100)
		
	End Sub
End Class
