' Code-behind for the START form's startup, tab switching and shutdown. Load runs a long, ordered
' sequence: it writes guarantee text files, sets up the UI from the registry and permission
' checks, shows progress in MyWait, decides which update options appear, then starts the
' background worker BGW and, for network installs, a one-shot update timer. Utility_ErrPos is
' overwritten with a "NN:START_Load" marker before most steps, so its value shows how far loading
' got. NichtAusfuehren stays True for most of Load so the tab handler ignores tab changes made
' there. Closing sets shared abort flags and waits on myAutoResetEvent, which other threads must
' signal.
Imports System
Imports System.Runtime.InteropServices

Imports System.Diagnostics
Imports System.Data
Imports System.Threading
Imports System.Management
Imports System.IO

Imports System.ComponentModel


Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to SetWindowLong as the extended window style; 32 is 0x20, the Win32
    ''' WS_EX_TRANSPARENT flag, and the value passed becomes the whole extended style.
    ''' </summary>
    Const Transparent = 32

    ''' <summary>
    ''' Set True early in Load and back to False near its end; while True,
    ''' TabControl1_SelectedIndexChanged returns at once, so the page removal and SelectedTab change
    ''' in Load run none of its per-tab logic.
    ''' </summary>
    Private NichtAusfuehren As Boolean

    ''' <summary>
    ''' Attached in Load to LVReport, LVReport1 and TreeView2, in that order.
    ''' </summary>
    Private ContextMenu1, ContextMenu2, ContextMenu3 As System.Windows.Forms.ContextMenu

    ''' <summary>
    ''' Load resets both arrays to one element each (index 0, value Nothing) before anything else
    ''' runs.
    ''' </summary>
    Private efelder1(), erlaubt1() As String

    ''' <summary>
    ''' Win32 import used only in Load to change the extended style of RTBGarantie.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "User32.Dll" Alias "SetWindowLong" (ByVal hWnd As IntPtr, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents PBNobody As System.Windows.Forms.PictureBox
    Friend WithEvents TabPageKommissionsDaten As System.Windows.Forms.TabPage
    Friend WithEvents Text1_1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The abort flags are set before waiting so worker threads can see them and finish. WaitOne
    ''' with a 1 ms timeout is polled while Application.DoEvents keeps the UI responsive, and
    ''' closing only proceeds once another thread sets myAutoResetEvent.
    ''' </summary>
    Protected Overloads Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        Utility_abbruch = True
        myAbortAllThreads = True

        Do Until myAutoResetEvent.WaitOne(1, True) = True
            Application.DoEvents()

        Loop

    End Sub

    Private Sub START_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackgroundImageChanged


    End Sub

    ''' <summary>
    ''' Step order matters: NichtAusfuehren must be True before controls and tabs are changed,
    ''' MyWait is updated and then closed, and BGW starts only after all UI setup is done.
    ''' </summary>
    Private Sub START_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ReDim efelder1(0 To 0)
        ReDim erlaubt1(0 To 0)

        If Utility_VorhandeneDatenSort = True Then
            GB2.Visible = True
        End If

        'erweiterte Initialisierung

        Dim Daten As String = ""

        Utility_ErrPos = "00:START_Load"

        '**********************************
        'erweiterte Initialisierung
        '**********************************

        Cursor.Current = Cursors.WaitCursor

        '**********************************
        'Garantietext in temp-Directory auslagern
        '**********************************
        If Utility_WelvenorNetz = False Then

            ' Only when Utility_WelvenorNetz is False, the German guarantee resource is written as
            ' an RTF file into the help folder, overwriting any existing copy; write errors are
            ' swallowed so startup continues.
            Try
                Dim DateinameGross As String = ""

                DateinameGross = My.Resources.BABSY32_DE_Garantie

                Daten = Utility_ProgPfadSystemHilfe & "BABSY32_DE_Garantie.RTF"

                System.IO.File.WriteAllText(Daten, DateinameGross)

            Catch ex As Exception

            End Try

        End If

        '**********************************
        'Garantietext in temp-Directory auslagern
        '**********************************

        If Utility_WelvenorNetz = False Then

            ' Same step for the English guarantee text, under the same condition.
            Try
                Dim DateinameGross As String = ""

                DateinameGross = My.Resources.BABSY32_EN_Garantie

                Daten = Utility_ProgPfadSystemHilfe & "BABSY32_EN_Garantie.RTF"

                System.IO.File.WriteAllText(Daten, DateinameGross)

            Catch ex As Exception

            End Try

        End If

        'transparent

        Utility_ErrPos = "01:START_Load"

        Try
            ' Index -20 is GWL_EXSTYLE, the extended-style slot.
            SetWindowLong(RTBGarantie.Handle, -20, Transparent)
        Catch

        End Try

        Utility_ErrPos = "02:START_Load"


        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei

        Utility_ErrPos = "03:START_Load"

        NichtAusfuehren = True

        Utility_ErrPos = "04:START_Load"

        Me.KeyPreview = True

        Utility_ErrPos = "05:START_Load"

        RB1_0.Checked = True

        FormBeschriftung()

        Utility_ErrPos = "06:START_Load"

        ' For example, a data file "A.DAT" with WORD file "B.DOC" shows as "A.DAT [B.DOC]"; the
        ' bracket part is added only when the WORD file name is not empty.
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)

        If Utility_AktuelleWORDDatendatei <> "" Then

            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If

        Utility_ErrPos = "07:START_Load"

        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern

        StatusBarPanelModulversion.ToolTipText = "Version:" & Utility_ModulVersionKomplett

        Utility_ErrPos = "08:START_Load"


        MyWait.LabelInfo.Text = MDIALOG(1, 22)
        MyWait.LabelInfo.Refresh()

        ' Reads the icon size into Daten with "75" as the default. Only "100", "75" and "50" pick
        ' an image list; any other value leaves TreeView1.ImageList unchanged.
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "VMIconSizeInProzent", "75", Daten)

        'Module Icons 100%

        If Daten = "100" Then

            TreeView1.ImageList = ImageList6_100Prozent

        End If

        If Daten = "75" Then

            TreeView1.ImageList = ImageList6_75Prozent

        End If

        If Daten = "50" Then

            TreeView1.ImageList = ImageList6_50Prozent

        End If

        '***************************************************

        VorhandeneModule("LOAD")

        Utility_ErrPos = "09:START_Load"

        MyWait.LabelInfo.Text = MDIALOG(1, 23)
        MyWait.LabelInfo.Refresh()

        VorhandeneDaten("AKTUALISIEREN_09:START_Load", 0)

        MyWait.LabelInfo.Text = MDIALOG(1, 478)
        MyWait.LabelInfo.Refresh()

        LetzteGewaehlteDatenordner("", Utility_KomPfadDaten)

        MyWait.LabelInfo.Text = "Status = Ende/Exit"
        MyWait.LabelInfo.Refresh()

        MyWait.LabelInfo1.Text = ""
        MyWait.LabelInfo1.Refresh()

        LabelInfo1_0.BorderStyle = BorderStyle.None
        LabelInfo1_1.BorderStyle = BorderStyle.None
        LabelInfo1_2.BorderStyle = BorderStyle.None
        LabelInfo1_3.BorderStyle = BorderStyle.None
        LabelInfo1_4.BorderStyle = BorderStyle.None
        LabelInfo1_5.BorderStyle = BorderStyle.None
        LabelInfo1_6.BorderStyle = BorderStyle.None
        LabelInfo1_7.BorderStyle = BorderStyle.None
        LabelInfo1_8.BorderStyle = BorderStyle.None
        LabelInfo1_9.BorderStyle = BorderStyle.None

        Utility_ErrPos = "10:START_Load"

        LVReport.ContextMenu = ContextMenu1
        LVReport1.ContextMenu = ContextMenu2
        TreeView2.ContextMenu = ContextMenu3

        Utility_ErrPos = "11:START_Load"

        If FormMitWertenBelegen("LOAD") = False Then
        End If

        Utility_ErrPos = "12:START_Load"


        FormPosition()

        Utility_ErrPos = "13:START_Load"

        ToolStripFAQ.Visible = False

        ' The FAQ item needs both the permission and Excel being present; otherwise it stays
        ' hidden from the line above.
        If UTILITYErlaubteFunktionen("BABSY32_FORM1", "FAQ") = True Then
            If Utility_EXCELVorhanden = True Then
                ToolStripFAQ.Visible = True
            End If
        End If

        Utility_ErrPos = "14:START_Load"

        ' Only 0 hides the report controls; any other value shows them.
        If Utility_Deckblatterlaubt = 0 Then
            cbReporterstellung.Visible = False
            Button6.Visible = False
        Else
            cbReporterstellung.Visible = True
            Button6.Visible = True
        End If

        Utility_ErrPos = "15:START_Load"

        'BABSY32_FORM1,MATERIAL_ERZEUGEN
        Trace.WriteLine(String.Format("UTILITYErlaubteFunktionen: {0}", UTILITYErlaubteFunktionen("BABSY32_FORM1", "MaterialErzeugen")))
        If UTILITYErlaubteFunktionen("BABSY32_FORM1", "MaterialErzeugen") = False Then
            ToolStripMATERIALERSTELLEN.Visible = False
        End If
        ' When News is allowed, the item stays visible and UTILITYVorbelegungLokal runs; the news
        ' dialog further down depends on this visibility.
        If UTILITYErlaubteFunktionen("BABSY32_FORM1", "News") = False Then
            ToolStripNEWS.Visible = False
        Else

            UTILITYVorbelegungLokal("NEWSERLAUBT")

        End If

        If UTILITYErlaubteFunktionen("BABSY32_FORM1", "VAX") = False Then
            ' Removing this page lowers the index of every page after it, which changes what the
            ' index-based branches in TabControl1_SelectedIndexChanged refer to.
            TabControlBABSY.TabPages.Remove(TabPageKommissionsDaten)
        End If

        ToolStripLIZENZ.Visible = True

        Utility_ErrPos = "16:START_Load"

        TabControlBABSY.SelectedTab = TabPageModule


        Utility_ErrPos = "17:START_Load"

        'Send Mail
        ToolStripMAIL.Visible = False

        ToolStripSeparator4.Visible = False

        Utility_ErrPos = "18:START_Load"

        MyWait.Close()

        Utility_ErrPos = "19:START_Load"

        'Free-PDF Installation
        Utility_FreePDFVersion = "3"

        ' Tries version "3" first; if the returned directory is blank, switches to "4" and asks
        ' again. If both are blank, the directory stays empty and the version stays "4".
        Utility_FreePDFOutputDir = xFREEPDFVorhanden()

        If Trim(Utility_FreePDFOutputDir) = "" Then

            Utility_FreePDFVersion = "4"

            Utility_FreePDFOutputDir = xFREEPDFVorhanden()

        End If

        Utility_ErrPos = "20:START_Load"

        If Utility_WelvenorNetz = False Then

            ' The BMP is written from PBNobody's image only when the file does not already exist.
            If UTILITYFindeDatei(Utility_ProgPfadSystem & "NOBODY.BMP", "") = False Then

                PBNobody.Image.Save(Utility_ProgPfadSystem & "NOBODY.BMP")

            End If
        End If

        Utility_ErrPos = "22:START_Load"

        If DatenordnerArchivieren("LOAD") = True Then

            VorhandeneDatenDirs("", "LOAD")

        End If

        Utility_ErrPos = "23:START_Load"

        If UTILITYZeigeGarantietext(RTBGarantie, "BABSY32") = True Then
            RTBGarantie.Visible = True
        End If

        Utility_ErrPos = "24:START_Load"

        'UPDATE
        ToolStripUpdateInternet.Visible = False
        ToolStripUpdateNetz.Visible = False

        '** je nach dem Ort, ob Internet oder UNC

        MyBase.Show()
        Me.Refresh()

        Utility_ErrPos = "25:START_Load"

        If Utility_WelvenorNetz = True Then

            'bleibt auf invisible

        Else
            ' With Utility_WelvenorNetz False and internet updates allowed, the internet update
            ' item becomes visible and its tooltip shows the server address.
            If Utility_UserUpdateViaInternet = True Then

                ToolStripUpdateInternet.Visible = True

                Update_UpdateServer = "https://updates.example/documents/automation/"

                ToolStripUpdateInternet.ToolTipText = MDIALOG(1, 482) & " " & Update_UpdateServer
            End If
        End If


        Utility_ErrPos = "26:START_Load"

        If Utility_WelvenorNetz = True Then
            'bleibt auf invisible

        Else
            ' A non-blank UNC path overrides the step above: the internet item is hidden whether
            ' or not the network item is shown, so at most one update item is visible.
            If Trim(Utility_BABSY32_UNC_WelvenorNetz) <> "" Then

                If Utility_UserUpdateViaNetzwerk Then

                    ToolStripUpdateNetz.Visible = True

                End If

                ToolStripUpdateInternet.Visible = False

            End If

        End If

        Utility_ErrPos = "27:START_Load"

        ' An automatic internet check runs only when the internet item is visible and the registry
        ' value "UpdateAuto" is "0", which is also the default when the value is missing.
        If ToolStripUpdateInternet.Visible = True Then
            UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "UpdateAuto", "0", Daten)
            If Trim(UCase(Daten)) = "0" Then
                SucheNachUpdatesImInternet("LOAD", Update_UpdateServer & DefaultZipFilename)
            End If
        End If

        Utility_ErrPos = "96:START_Load"

        MyWait.Close()

        Utility_ErrPos = "97:START_Load"

        ' From here on, tab changes run their handler logic.
        NichtAusfuehren = False

        Utility_ErrPos = "98:START_Load"

        Cursor.Current = Cursors.Default

        Utility_ErrPos = "99:START_Load"

        If ToolStripNEWS.Visible = True Then
            If UTILITYBabsy32News("BABSY32") = True Then

                MyBase.Show()

                ' Setting TopMost and then clearing it brings the form to the front once, without
                ' keeping it above other windows.
                Me.TopMost = True
                Me.Refresh()
                Me.TopMost = False

                Dim InfoNewsDialog As New InfoNews

                Utility_Result = InfoNewsDialog.ShowDialog()

                If Utility_Result = Windows.Forms.DialogResult.No Then

                    'wird getan
                End If

                If Utility_Result = Windows.Forms.DialogResult.Yes Then

                    'wird getan
                End If

                InfoNewsDialog.Dispose()
            End If
        End If

        Utility_ErrPos = "100:START_Load"

        HomeKomPfadDaten("LOAD")

        Utility_ErrPos = "101:START_Load"

        '**********************************
        'Background working to fill the empty Datafields
        '**********************************
        MyBase.Show()
        Application.DoEvents()

        ' These controls are disabled before BGW starts; the worker receives the current
        ' Utility_ErrPos value "101:START_Load" as its argument.
        TreeView2.Visible = False
        Button11.Enabled = False
        Button12.Enabled = False
        Button17.Enabled = False
        ButtonAModus.Enabled = False
        ButtonAModus1.Enabled = False
        TBSuchText.Enabled = False

        BGW.WorkerReportsProgress = True
        BGW.WorkerSupportsCancellation = True
        BGW.RunWorkerAsync(Utility_ErrPos)

        Utility_ErrPos = "102:START_Load"

        MyBase.Show()
        Application.DoEvents()

        ' The timer is started only when both flags are True, and it fires once after 1000 ms.
        If (Utility_UserUpdateViaNetzwerk = True) And (Utility_WelvenorNetz = True) Then
            TimerErweitertesUpdateNetzwerk.Interval = 1000
            TimerErweitertesUpdateNetzwerk.Start()
        End If

        MyBase.Show()

    End Sub

    Private Sub TimerErweitertesUpdateNetzwerk_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerErweitertesUpdateNetzwerk.Tick

        Dim MythUpdateNetzlaufwerk As Threading.Thread
        Dim myThrdWordAndExcel As Thread

        ' Stopping first makes the tick a one-shot, so each thread below is started only once.
        TimerErweitertesUpdateNetzwerk.Stop()
        MythUpdateNetzlaufwerk = New Threading.Thread(AddressOf Module1.ErweitertesUpdateNetzwerk)
        MythUpdateNetzlaufwerk.Name = "BABSY32ErweitertesUpdateNetzlaufwerk"
        MythUpdateNetzlaufwerk.Start()

        myThrdWordAndExcel = New Threading.Thread(AddressOf Utility.UtilityCheckWordAndEXCEL)
        myThrdWordAndExcel.Name = "BABSY32_CHECK_WORD_AND_EXCEL"
        myThrdWordAndExcel.Start()

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlBABSY.SelectedIndexChanged

        If NichtAusfuehren = True Then

            'wird nicht ausgefuehrt beim 1maligere Laden
            Exit Sub
        End If

        Utility_ErrPos = "01:TabControl1_SelectedIndexChanged"

        ' Index 0 focuses the module tree and resets CB10–CB13 to only CB10 checked, and index 1
        ' does the same for LVReport. Each time index 2 is selected, VorhandeneDaten runs again
        ' before the list gets focus.
        If TabControlBABSY.SelectedIndex = 0 Then

            TreeView1.Focus()
            RTB1.Clear()


            CB10.Checked = True
            CB11.Checked = False
            CB12.Checked = False
            CB13.Checked = False

            LVReport1.CheckBoxes = False

        ElseIf TabControlBABSY.SelectedIndex = 1 Then

            LVReport.Select()
            RTB1.Clear()


            CB10.Checked = True
            CB11.Checked = False
            CB12.Checked = False
            CB13.Checked = False

            LVReport1.CheckBoxes = False

        ElseIf TabControlBABSY.SelectedIndex = 2 Then

            VorhandeneDaten("TabControl1_SelectedIndexChanged", 0)

            LVReport1.Select()
            RTB1.Clear()


            SchreibeAufRTB1(9999, "", "")

        ElseIf TabControlBABSY.SelectedIndex = 3 Then

            ' Indexes 3 and 4 only move focus. If the permission check in Load removed
            ' TabPageKommissionsDaten, these indexes point to different pages than in the full tab
            ' layout.
            Text1_0.Focus()

        ElseIf TabControlBABSY.SelectedIndex = 4 Then

            Text1_1.Focus()

        End If


    End Sub
End Class
