' Code-behind for a form with four paired input boxes (Text1_0 with Text1_2, Text1_1 with
' Text1_3), a checkbox that shows minimum and maximum values in RTB1, and Button1, which starts
' the calculation. Key, delete and validation handlers filter and check entries through the
' per-box tables erlaubt1 and efelder1. Any accepted change empties the partner box and resets the
' results through ErgebnisClear. Button1 reads the fields with Auslesen and checks the inputs for
' the mode in bau.form27_m_oder_v. It then empties the box to be derived, reads again, computes
' MinMaxHub and runs one of two SDIN calculations. NichtAusfuehren lets the program change
' controls without these handlers reacting.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


Partial Public Class sdinhubblock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the result state: sets Global_FormModify to -1, empties RTB1 and sets
    ''' bau.form1_iHubblock_OK back to 0. Woher and aktion are only upper-cased, so the reset is the
    ''' same for every caller.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")
        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper
        aktion = aktion.ToUpper
        Utility_ErrPos = "02:ErgebnisClear"

        Global_FormModify = -1
        RTB1.Clear()

        bau.form1_iHubblock_OK = 0

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Stays "" if no mode branch sets it, and then the calculation falls through to
        ' SDIN_Berechnen3.
        Dim qm_oder_hub As String = ""
        'Programm-Kerne--------------------------------------------------------------------------------
        'ggfs. Ergebnisse loeschen.

        Auslesen("BUTTON1")

        ' Mode 1 works on werte1 entries 0 and 2. If both equal MDEF, it shows an error, puts
        ' focus on Text1_0 and returns before any calculation.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Text1_0.Focus()
                Exit Sub
            End If
            ' One box of the pair is emptied according to bau.form27_qm_oder_hub. With 2, Text1_0
            ' is emptied and the QMAUSHUB path is chosen. With 1, Text1_2 is emptied and the HUB
            ' path is chosen.
            If bau.form27_qm_oder_hub = 2 Then
                qm_oder_hub = "QMAUSHUB"
                Text1_0.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then
                qm_oder_hub = "HUB"
                Text1_2.Text = ""
            End If

        End If

        ' Mode 2 does the same with entries 1 and 3 and the boxes Text1_1 and Text1_3.
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Text1_1.Focus()
                Exit Sub
            End If
            If bau.form27_qm_oder_hub = 2 Then
                qm_oder_hub = "QMAUSHUB"
                Text1_1.Text = ""
            End If
            If bau.form27_qm_oder_hub = 1 Then
                qm_oder_hub = "HUB"
                Text1_3.Text = ""
            End If

        End If

        ' Auslesen runs a second time after the boxes are emptied, so it sees the cleared box.
        Auslesen("BUTTON1A")

        ErgebnisClear("", "")

        ' MinMaxHub always runs before either calculation. Example: mode 2 with qm_oder_hub 1
        ' empties Text1_3, then runs MinMaxHub and then SDIN_Berechnen3.
        SDIN_Berechnen3MinMaxHub("Button1_Click") 'MinMaxHub berechnen

        If qm_oder_hub = "QMAUSHUB" Then
            SDIN_Berechnen3QausHub("Button1_Click")
        Else

            SDIN_Berechnen3("Button1_Click")
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Enables GroupBox1 only while Check1 is checked and clears the results on every user change.
    ''' </summary>
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged

        Dim inhalt As String = ""

        Utility_ErrPos = "01:Check1_CheckedChanged"

        'CheckedChanged kann durch Programmlauf oder Anwender ausgelöst worden sein.
        'Hier erkennen:
        If NichtAusfuehren = True Then Exit Sub

        If Check1.Checked = True Then
            GroupBox1.Enabled = True
        Else
            GroupBox1.Enabled = False
        End If
        ErgebnisClear("", "")
        'Daten Linken Frame--------------------
        If Check1.Checked = True Then
            RTB1.Clear()

            ' RTB1 is writable only while the two info lines are inserted and is locked again at
            ' the end.
            RTB1.ReadOnly = False


            ' Each line is dialog text with '#' replaced by the formatted minimum (then maximum)
            ' value. It is preceded by INFO.BMP from the temp directory and written in black
            ' Courier New 8.
            inhalt = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            UTILITYStringReplace("#", UNITra, inhalt)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black ' Set the color
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = inhalt & vbCr

            inhalt = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)

            UTILITYStringReplace("#", UNITra, inhalt)
            UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black ' Set the color
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = inhalt & vbCr & vbCr

            RTB1.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Looks up the format string (EFELDER) or the allowed characters (ERLAUBT) by box name, using
    ''' index 0 to 3 of the matching array. An unknown name or action leaves v1 unchanged.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ' In this method it is 0 for every box and action.
        ZusatzNachkommanStelle = 0 'Nachkommastelle aufgrund der Decimalpoint bzw. dem Decimalcomma
        'Wird bei den Textboxen 1 und 2 in Abhängigkeit vom Messsystem gesetzt wegen der Obergrenze
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"

        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then v1 = erlaubt1(0)
            If TextboxName = "TEXT1_1" Then v1 = erlaubt1(1)
            If TextboxName = "TEXT1_2" Then v1 = erlaubt1(2)
            If TextboxName = "TEXT1_3" Then v1 = erlaubt1(3)
        End If

        Utility_ErrPos = "04:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then v1 = efelder1(0)
            If TextboxName = "TEXT1_1" Then v1 = efelder1(1)
            If TextboxName = "TEXT1_2" Then v1 = efelder1(2)
            If TextboxName = "TEXT1_3" Then v1 = efelder1(3)
        End If

    End Sub

    ''' <summary>
    ''' Delete in any box empties its partner (0 with 2, 1 with 3) and the results. Unlike the other
    ''' handlers, this one does not check NichtAusfuehren.
    ''' </summary>
    Private Sub Text1_0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text1_0.KeyDown, _
    Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown
        Dim wert As String = ""
        wert = sender.name
        wert = wert.ToUpper

        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            'Ergebnisfeld löschen
            If wert = "TEXT1_0" Then Text1_2.Text = ""
            If wert = "TEXT1_1" Then Text1_3.Text = ""
            If wert = "TEXT1_2" Then Text1_0.Text = ""
            If wert = "TEXT1_3" Then Text1_1.Text = ""
            ErgebnisClear("", "")
        End If
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress, _
    Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress
        Dim ipos As Integer
        Dim Nachkommastelle As Integer
        Dim strRight As String = "" 'rechtsstehendes Zeichen
        Dim name As String = ""
        Dim efelder As String = ""
        Dim erlaubt As String = ""
        Dim char1D As String = ""
        Dim char2D As String = ""
        '-----------------------------------------------------------------------
        If NichtAusfuehren = True Then Exit Sub 'False = Führe das Programm aus

        ' Return is swallowed and turned into a Tab, so Enter moves to the next control.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then 'tab
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If
        'Stimmt das Zeichen D=Dezimal,N=Numerisch,P=Plus,M=Minus
        'Wandle auch einen Keyboarder in richtige Decimalpointflage
        '      um z.B. DP und Anwender drückt das Komma denn es wird ein Punkt
        DatenZurTextboxErmitteln("EFELDER", sender.name, efelder, Nachkommastelle)
        ' The first character of the box's format string selects the handling. For "N", a typed
        ' '.' or ',' is swapped to Utility_sdecimal. Example: with "," as separator, typing "."
        ' inserts ",".
        strRight = Mid(efelder, 1, 1)

        If strRight = "N" Then
            char2D = e.KeyChar
            If char2D = "." And Utility_sdecimal = "," Then
                e.KeyChar = Utility_sdecimal
            ElseIf char2D = "," And Utility_sdecimal = "." Then
                e.KeyChar = Utility_sdecimal
            End If
        End If

        'Erlaubte Zeichen ermitteln

        name = sender.name
        name = name.ToUpper
        DatenZurTextboxErmitteln("ERLAUBT", name, erlaubt, Nachkommastelle)
        ' An empty allowed list means no filtering, but the partner box and results are still
        ' cleared.
        If erlaubt = "" Then GoTo FerlaubtL0

        char1D = e.KeyChar
        ' A character missing from the allowed list, for example "a" against digits only, gives
        ' IndexOf -1. The key then beeps and is discarded, and the partner box stays unchanged.
        ipos = erlaubt.IndexOf(char1D) 'Ist das Zeichen in erlaubt enthalten
        If ipos = -1 Then
            Beep()
            e.Handled = True
            Exit Sub
        End If
        '-----------------------------------------------------------------------
FerlaubtL0:
        ' Each accepted key empties the partner box, using the same pairing as Delete, and resets
        ' the results.
        If name = "TEXT1_0" Then Text1_2.Text = ""
        If name = "TEXT1_1" Then Text1_3.Text = ""
        If name = "TEXT1_2" Then Text1_0.Text = ""
        If name = "TEXT1_3" Then Text1_1.Text = ""
        ErgebnisClear("", "")
        Exit Sub
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter, _
    Text1_1.Enter, Text1_2.Enter, Text1_3.Enter
        ' Selects the whole text on entry so that typing replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

    End Sub

    Private Sub Text1_0_Validating(ByVal sender As System.Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating
        Dim Meldungstext As String = ""
        Dim efelder As String = ""
        Dim Textbox As Integer
        Dim Inhalt1 As String = ""
        Dim inhalt As String = ""
        Dim name As String = ""
        Dim ZusatzNachkommastelle As Integer

        name = sender.name
        name = name.ToUpper
        DatenZurTextboxErmitteln("EFELDER", name, efelder, ZusatzNachkommastelle)
        inhalt = sender.Text
        ' The result is read from Textbox after EingabeKontrolle. 1 empties the box and rejects
        ' it, 2 keeps the text and rejects it, and any other value replaces the text with Inhalt1
        ' right-trimmed.
        EingabeKontrolle(Textbox, Meldungstext, efelder, inhalt, Inhalt1, ZusatzNachkommastelle, 0)
        If Textbox = 1 Then
            sender.Text = ""
            ' Cancelling Validating keeps focus in the box until a valid entry is made.
            e.Cancel = True
            'e.Cancel = will ReenterControl durchführen beim Abschalten des Form
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldungstext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        ElseIf Textbox = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = Meldungstext
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            sender.Text = RTrim(Inhalt1)
        End If

    End Sub

End Class
