' Manages a form's block of four input fields, Text1_0 to Text1_3, which work as two pairs (0 with
' 2, 1 with 3), where one value in a pair is computed from the other. Any accepted keystroke, or
' Delete, in one field blanks its partner and calls ErgebnisClear, so no stale result stays
' visible. Per-field rules come from erlaubt1 and efelder1 through DatenZurTextboxErmitteln: they
' filter keystrokes, swap decimal separators and feed EingabeKontrolle on validation. Button1
' checks the active pair, blanks the field to be computed, then runs the min/max calculation
' followed by the chosen main calculation.
Option Explicit On

Imports System.Array
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.ComponentModel
Imports P0100V04.Utility
Imports P0100V04.[Global]
Imports P0100V04.Variablen1
Imports P0100V04.Db
Imports P0100V04.Einheiten
Imports P0100V04.GlobalBufferV4

Partial Public Class vsehubblock
    Inherits System.Windows.Forms.Form


#Region "MODUL ERGEBNIS CLEAR"
    ''' <summary>
    ''' Resets result state by setting Global_FormModify to -1, emptying RTB1 and zeroing
    ''' bau.form1_iHubblock_OK; every input change and each calculation run calls it first.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()

        Utility_ErrPos = "02:ErgebnisClear"
        Global_FormModify = -1
        RTB1.Clear()

        bau.form1_iHubblock_OK = 0

    End Sub
#End Region

#Region "BUTTON1_CLICK"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim deh As String

        Auslesen("BUTTON1")


        deh = ""
        ' Mode 1 works on werte1 indices 0 and 2; if both hold MDEF there is no input to compute
        ' from, so an error is shown, focus goes to Text1_0 and no calculation runs.
        If bau.form27_m_oder_v = 1 Then
            If bau.form27_werte1(0) = MDEF And bau.form27_werte1(2) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Me.Text1_0.Focus()
                Exit Sub
            End If

            ' In a single-line If, the statement after the colon is also conditional: qm_oder_hub
            ' 2 blanks Text1_0 and selects QMAUSHUB, while 1 blanks Text1_2 and selects HUB.
            If bau.form27_qm_oder_hub = 2 Then deh = "QMAUSHUB" : Text1_0.Text = ""
            If bau.form27_qm_oder_hub = 1 Then deh = "HUB" : Text1_2.Text = ""
        End If
        ' Mode 2 repeats the check and blanking on indices 1 and 3, with Text1_1 and Text1_3.
        If bau.form27_m_oder_v = 2 Then
            If bau.form27_werte1(1) = MDEF And bau.form27_werte1(3) = MDEF Then
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = MDIALOG(27, 11)
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
                Me.Text1_1.Focus()
                Exit Sub
            End If

            If bau.form27_qm_oder_hub = 2 Then deh = "QMAUSHUB" : Text1_1.Text = ""
            If bau.form27_qm_oder_hub = 1 Then deh = "HUB" : Text1_3.Text = ""
        End If

        ' Runs after the blanking above, so this second Auslesen pass sees the field that was just
        ' emptied.
        Call Auslesen("BUTTON1A")
        Call ErgebnisClear("", "")
        Call VSE_Berechnen3MinMaxHub()

        ' Only QMAUSHUB takes the QausHub path; HUB, or a mode or selector outside 1 and 2 (which
        ' leaves deh empty), runs VSE_Berechnen3.
        If deh = "QMAUSHUB" Then Call VSE_Berechnen3QausHub() Else Call VSE_Berechnen3()

    End Sub
#End Region

#Region "CHECK1_CHECKCHANGED"
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged

        Utility_ErrPos = "01:Check1_CheckedChanged"
        ' When NichtAusfuehren is set, the checkbox change neither toggles GroupBox1 nor clears
        ' results.
        If NichtAusfuehren Then Exit Sub
        If Check1.Checked Then
            Me.GroupBox1.Enabled = True
        Else
            Me.GroupBox1.Enabled = False
        End If

        Call ErgebnisClear("", "")


        ' Writes two hint lines into RTB1, each led by INFO.BMP, with "#" in messages 27/22 and
        ' 27/23 replaced by the formatted minimum and maximum. The box is made writable only for
        ' this insertion and is set read-only again afterwards.
        If Check1.Checked Then
            RTB1.Clear()
            RTB1.ReadOnly = False
            Dim mOder As String = MDIALOG(27, 22)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Min, Utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, mOder)
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = mOder & vbCr

            mOder = MDIALOG(27, 23)
            UNITRcode = UnitAufbereiten(21, 2, bau.form27_HubblockInMM_Max, Utility_sdecimal, UNITra, 0)
            Call UTILITYStringReplace("#", UNITra, mOder)
            Call UTILITYBitmapEinfuegen(RTB1, Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            RTB1.SelectionColor = Color.Black
            RTB1.SelectionFont = New Font("Courier New", 8)
            RTB1.SelectedText = mOder & vbCr & vbCr
            RTB1.ReadOnly = True

        End If


    End Sub
#End Region

#Region "DATEN ZUR TEXTBOX ERMITTELN"
    ''' <summary>
    ''' Looks up the entry at the field's index (0 to 3) in erlaubt1 or efelder1; an unknown action
    ''' or name leaves v1 unchanged, and ZusatzNachkommanStelle is always returned as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, _
                                         ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0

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
#End Region

#Region "_KEYDOWN"
    Private Sub Text1_0_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Text1_0.KeyDown, Text1_1.KeyDown, Text1_2.KeyDown, Text1_3.KeyDown

        Dim nam As String = ""
        nam = CStr(sender.name)
        nam = nam.ToUpper()
        ' Delete blanks the partner field, not the field itself, then clears results.
        If (e.KeyCode = Keys.Delete) Then
            If nam = "TEXT1_0" Then Text1_2.Text = "" : GoTo z1
            If nam = "TEXT1_1" Then Text1_3.Text = "" : GoTo z1
            If nam = "TEXT1_2" Then Text1_0.Text = "" : GoTo z1
            If nam = "TEXT1_3" Then Text1_1.Text = "" : GoTo z1
z1:
            ErgebnisClear("", "")
        End If
    End Sub
#End Region

#Region "_KEYPRESS"
    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text1_0.KeyPress, Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress
        Dim ak As String = ""
        Dim SecondText As String = ""
        Dim nam As String = ""
        Dim zeichen As String = ""
        Dim nn As Integer
        Dim i As Integer

        If NichtAusfuehren Then Exit Sub
        ' Return is swallowed and turned into a Tab, moving focus on and triggering validation.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        ' For fields whose efelder1 entry starts with "N", the typed separator is swapped to the
        ' local one: with Utility_sdecimal "," a typed "." is entered as ",".
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, SecondText, nn)
        ak = Mid(SecondText, 1, 1)
        If ak = "N" Then
            zeichen = CStr(e.KeyChar)
            If zeichen = "." And Utility_sdecimal = "," Then e.KeyChar = Utility_sdecimal : GoTo x0
            If zeichen = "," And Utility_sdecimal = "." Then e.KeyChar = Utility_sdecimal : GoTo x0
        End If
x0:

        nam = CStr(sender.name)
        nam = nam.ToUpper()
        Call DatenZurTextboxErmitteln("ERLAUBT", nam, SecondText, nn)
        ' A non-empty allowed list rejects any character not in it, checked after the swap above;
        ' the key is discarded with a beep and partner and results stay untouched. An empty list
        ' accepts every key.
        If SecondText <> "" Then zeichen = CStr(e.KeyChar) : i = SecondText.IndexOf(zeichen) : If i = -1 Then Beep() : e.Handled = True : GoTo x1
        ' An accepted key blanks the partner field, since only one value of a pair may be entered.
        If nam = "TEXT1_0" Then Text1_2.Text = "" : GoTo z1
        If nam = "TEXT1_1" Then Text1_3.Text = "" : GoTo z1
        If nam = "TEXT1_2" Then Text1_0.Text = "" : GoTo z1
        If nam = "TEXT1_3" Then Text1_1.Text = "" : GoTo z1
z1:
        Call ErgebnisClear("", "")
x1:
    End Sub
#End Region

#Region "_ENTER"
    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Text1_0.Enter, Text1_1.Enter, Text1_2.Enter, Text1_3.Enter
        ' Selects the whole text on entry, so typing replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = (Len(sender.Text))
    End Sub
#End Region

#Region "_VALIDATING"
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Text1_0.Validating, Text1_1.Validating, Text1_2.Validating, Text1_3.Validating

        Dim SecondText As String = ""
        Dim nam As String = ""
        Dim errnum As Integer
        Dim errtxt As String = ""
        Dim errsub As String = ""
        Dim zs As Integer

        nam = CStr(sender.name)
        nam = nam.ToUpper()
        Call DatenZurTextboxErmitteln("EFELDER", nam, SecondText, zs)

        ' errnum 1 empties the field and keeps focus there, and errnum 2 keeps the text but also
        ' keeps focus. Any other result replaces the text with errsub, trimmed on the right.
        Call EingabeKontrolle(errnum, errtxt, SecondText, sender.Text, errsub, zs, 0)

        If errnum = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = errtxt
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub

        ElseIf errnum = 2 Then
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = errtxt
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Exit Sub

        End If

        SecondText = RTrim(errsub)
        sender.Text = SecondText

    End Sub
#End Region

End Class
