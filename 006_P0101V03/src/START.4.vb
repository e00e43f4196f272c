' Handles the START form's lifecycle. On load it sizes the paired efelder/erlaubt arrays, prepares
' the two diagrams, positions and labels the form, and fills it with values while NichtAusfuehren
' is True. If an outside request sets Utility_WORDDokumentAnlegenVonOben or
' Utility_BauteilBufferAendernVonOben, it runs that action and exits through
' Schaltknoepfe("EXIT"). Otherwise it shows the status labels and makes the form visible. Closing
' asks for confirmation while Utility_MussModulGespeichertWerden is set, and Closed releases both
' data files before ending the module.
Imports VB = Microsoft.VisualBasic
Partial Public Class START
    Inherits System.Windows.Forms.Form

    'keine Befehle ausgeführt

    Private Sub START_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Repaints the whole form each time it regains focus.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Handles Move as well as Resize, so the stored form geometry follows both position and size
    ''' changes.
    ''' </summary>
    Private Sub START_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize, Me.Move
        UTILITYSchreibe_FormGroesse(Me)
    End Sub

    Private Sub START_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Dummy As String
        ' Keeps the form invisible while it is built; only the interactive path at the end sets it
        ' visible again.
        Opacity = 0.0


        ' Each efelder array is sized together with its erlaubt partner to the same upper bound,
        ' so an index valid in one is valid in the other; ReDim to 13 gives 14 elements, indices 0
        ' to 13.
        ReDim efelder0(0)
        ReDim erlaubt0(0)

        ReDim efelder1(13)
        ReDim erlaubt1(13)


        ReDim efelder2(15)
        ReDim erlaubt2(15)

        ReDim efelder3(21)
        ReDim erlaubt3(21)

        ReDim efelder4(21)
        ReDim erlaubt4(21)

        ReDim efelder5(21)
        ReDim erlaubt5(21)

        ReDim efelder6(20)
        ReDim erlaubt6(20)

        Dim ProgrammPfadName As String = ""
        Dim ProgrammParameter As String = ""
        ' Utility_ErrPos is updated before each step so its value shows the last step that was
        ' reached.
        Utility_ErrPos = "00:START"


        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        DiagrammVorbereiten_OpenAngle("LOAD")

        DiagrammVorbereiten_Zeta("LOAD")

        Utility_ErrPos = "01:START"
        HelpProvider1.HelpNamespace = Utility_ProgPfadSystemHilfe & Utility_HilfeDatei
        Utility_ErrPos = "02:START"
        ' NichtAusfuehren stays True until the form has been filled at step 98, then is reset to
        ' False.
        NichtAusfuehren = True
        Utility_ErrPos = "03:START"
        Call BerechnungsMethode()
        Utility_ErrPos = "04:START"
        KeyPreview = True
        Utility_ErrPos = "05:START"
        FormPosition()      'Grösse und Position des Formulars festlegen

        Utility_ErrPos = "06:START"
        ' Button1 only stays visible when the ROHRLASTEN function is allowed and the module lookup
        ' returns 0; it then shows the two strings as they stand after that call.
        If UTILITYErlaubteFunktionen("P0101", "ROHRLASTEN") = True Then
            If UTILITYModulStarten("", Utility_ProgName, "P0052", ProgrammPfadName, ProgrammParameter) = 0 Then
                Button1.Text = ProgrammPfadName
                LabelModulStarten01.Text = ProgrammParameter
            Else
                Button1.Visible = False
                LabelModulStarten01.Text = ""
            End If
        Else
            Button1.Visible = False
            LabelModulStarten01.Text = ""
        End If

        FormBeschriftung()
        Utility_ErrPos = "07:START"
        StatusBarPanelDateinamen.Text = Trim(Utility_AktuelleDatendatei)
        ' The WORD data file name is appended in brackets only when one is set.
        If Utility_AktuelleWORDDatendatei <> "" Then
            StatusBarPanelDateinamen.Text = StatusBarPanelDateinamen.Text & " [" & Utility_AktuelleWORDDatendatei & "]"
        End If
        Utility_ErrPos = "08:START"
        StatusBarPanelModulversion.Text = Utility_ModulVersionIntern
        Utility_ErrPos = "09:START"
        If FormMitWertenBelegen("LOAD") = True Then
        Else
        End If

        Utility_ErrPos = "96:START"
        If UTILITYZeigeGarantietext(RTB1, "P0101") = True Then
            RTB2.WordWrap = True
            RTB2.Rtf = RTB1.Rtf
        End If
        Utility_ErrPos = "97:START"
        MyWait.Close()
        Utility_ErrPos = "98:START"
        NichtAusfuehren = False
        Utility_ErrPos = "99:START"
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Utility_ErrPos = "100:START"
        Utility_Form1Sichtbar = True
        ' In this mode no window is shown; series 2 skips creating the document, but the form
        ' still exits.
        If (Utility_WORDDokumentAnlegenVonOben = True) Then
            Utility_Form1Sichtbar = False
            Dim size As Drawing.Rectangle
            size.X = 100000
            size.Y = 100000
            If (GlobalBufferV3.bau.form1_GewaehlteSerie = 2) Then
            Else
                WORD_DokumentAnlegen()
            End If
            Schaltknoepfe("EXIT")
        End If
        Utility_ErrPos = "100.01:START"
        ' Component-buffer mode also bypasses the visible form and exits straight after the
        ' change.
        If (Utility_BauteilBufferAendernVonOben = True) Then
            Utility_Form1Sichtbar = False
            Dim size As Drawing.Rectangle
            size.X = 100000
            size.Y = 100000
            BauteilBufferAendern()
            Schaltknoepfe("EXIT")
        End If
        Utility_ErrPos = "101:START"
        LabelRevision.Visible = False
        ' AutoSize is set before the text so that Width matches the new text when the
        ' right-aligned Left is computed; with a 800-wide tool strip and a 120-wide label, Left
        ' becomes 676.
        LabelRevision.AutoSize = True
        LabelVeraltet.Visible = False
        LabelVeraltet.AutoSize = True

        LabelRevision.Top = 5
        LabelVeraltet.Top = 5

        If Utility_WORDDokumentAnlegenVonOben = False Then
            If (UTILITYModulStatus("REVISION", True, Dummy) = True) Then
                LabelRevision.Text = Dummy
                LabelRevision.Left = ToolStrip1.Width - LabelRevision.Width - 4
                LabelRevision.Visible = True
                ' Moves the obsolete-notice label below the revision label so the two do not
                ' overlap.
                LabelVeraltet.Top = 25
            End If
            ' Wenn vom Hersteller die Berechnung gesperrt wurde, wird dies oben rechts angezeigt
            If UTILITYModulStatus("VERALTET", True, Dummy) = True Then
                LabelVeraltet.Text = Dummy
                LabelVeraltet.Left = ToolStrip1.Width - LabelVeraltet.Width - 4
                LabelVeraltet.Visible = True
            End If

            LabelNichtFreiInfo.Left = 0
            LabelNichtFreiInfo.Top = ToolStrip1.Height
            LabelNichtFreiInfo.Width = ToolStrip1.Width

            If UTILITYModulStatus("INFO", False, Dummy) = True Then
                LabelNichtFreiInfo.Text = Dummy
                ' The info label is only shown when its text is not blank after trimming.
                If Trim(Dummy) <> "" Then
                    LabelNichtFreiInfo.Visible = True
                End If
            End If

            Opacity = 100
        End If
    End Sub

    Private Sub START_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        If Utility_ModulAufgerufenDurchBABSY32 = True Then
            UTILITYSchreibeVBREG("", "DATEN", "CreateDATEN", "TRUE")
        End If

        ' Closing the files is wrapped so that a failure, such as a file that was never opened,
        ' does not stop the module from shutting down.
        Try
            FileClose(Utility_AktuelleDatendateiOpenIO)
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleDatendatei)
        Catch
        End Try

        Try
            FileClose(Utility_AktuelleWORDDatendateiOpenIO)
            Call UTILITYDateiImZugriffDatenbank(1, Utility_AktuelleWORDDatendatei)
        Catch
        End Try

        'Es werden die folgenden Temp-Files gelöscht
        UTILITYLoescheLogDateien("START_Closed", Global_Form1_Berechnen, "", "", "", "", "", "", "", "", "")

        'Datenbanken schließen und Modul beenden
        UTILITYModulBeenden("")
    End Sub

    Private Sub START_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Utility_MussModulGespeichertWerden = True Then
            Utility_Titel = UDIALOG(0, 1)
            Utility_Meldung = UDIALOG(0, 20) & Utility_NL
            Utility_Meldung = Utility_Meldung & UDIALOG(0, 21)

            Utility_Result = MessageBox.Show(Me, Utility_Meldung, Utility_Titel, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            ' Answering Yes lets the close go ahead and sets Utility_abbruch; No cancels closing
            ' and keeps the form open.
            If Utility_Result = System.Windows.Forms.DialogResult.Yes Then
                Utility_abbruch = True
                e.Cancel = False
            Else
                Utility_abbruch = False
                e.Cancel = True
            End If
        End If
    End Sub
End Class
