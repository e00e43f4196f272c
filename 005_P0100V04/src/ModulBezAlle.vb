' Lets the user view and edit a 1600-character string held in bau.ModulBezeichnungAlle as text
' boxes, and writes it back to that string and its UTF-16 byte copy. On Load the form sizes the
' per-box arrays, sets captions from dialog group 22, then FormMitWertenBelegen splits the string
' into the boxes, fills RTB1 with help lines and enables only the boxes listed in the
' DruckSprachen INI entry. KeyPress and Validating get each box's mask and allowed-character
' string through DatenZurTextboxErmitteln, and a typed key marks the data as edited through
' ErgebnisClear. The first toolbar button calls Auslesen and then sets DialogResult, which is the
' only state the Closing handler lets through. Option Strict Off is what lets the handlers call
' late-bound members such as sender.name and sender.Text.
Option Strict Off
Option Explicit On 

Imports System.Windows.Forms

''' <summary>
''' Dialog that edits twenty 80-character name slots, one per text box Text1_1 to Text1_20. The
''' slots are held together in bau.ModulBezeichnungAlle and its Unicode byte copy.
''' </summary>
Public Class ModulBezAlle
    Inherits System.Windows.Forms.Form
    'Window-NICHTSichtbar
    Private Const Transparent As Integer = &H20

    ''' <summary>
    ''' Win32 SetWindowLong, used in Load with index -20 (the extended window style) to set RTB1's
    ''' extended style to the Transparent constant.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("User32.Dll", EntryPoint:="SetWindowLong")>
    Private Shared Function SetWindowLong(ByVal hWnd As System.IntPtr,
                                      ByVal nIndex As Integer,
                                      ByVal dwNewLong As Integer) As Integer
    End Function

    Private Const eanz1 As Short = 20
    ''' <summary>
    ''' Per-box mask (efelder1) and allowed-character string (erlaubt1), indexed 1 to 20 by box
    ''' number. Index 0 is never used. Both stay Nothing until Load ReDims them, so
    ''' FormMitWertenBelegen and DatenZurTextboxErmitteln need Load to run first.
    ''' </summary>
    Private efelder1(), erlaubt1() As String

    ''' <summary>
    ''' True while Load fills the controls, so the KeyPress handler ignores input in that phase.
    ''' Load clears it after FormMitWertenBelegen.
    ''' </summary>
    Dim NichtAusfuehren As Boolean = True

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#Region "ToolBar1"

    ''' <summary>
    ''' Only button index 0 is handled. Auslesen runs before DialogResult is set, so the strings are
    ''' written back before the Closing handler lets the form close.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Button As Integer = ToolBar1.Buttons.IndexOf(e.Button)
        Select Case Button
            Case 0 ' Beenden
                Auslesen()
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub

#End Region

    Private Sub ModulBezAlle_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close request is cancelled here, including Alt+F4. The form only goes away through
        ' the DialogResult that ToolBar1_ButtonClick sets after Auslesen.
        e.Cancel = Me.DialogResult <> DialogResult.OK
    End Sub

    Private Sub ModulBezAlle_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

    End Sub

    Public Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim i1, i2, i3, i4, i5, i6, i7, i8, i9, i10 As String
        Dim i11, i12, i13, i14, i15, i16, i17, i18, i19, i20 As String
        Dim i As Integer
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"

        ' The first character is the type code that KeyPress checks. With "A" it is not "N", so
        ' none of these boxes get the decimal-separator swap. The whole mask is also passed to
        ' Module1.EingabeKontrolle in Validating.
        efelder1(1) = "A-          -          -  -  " ' Name
        efelder1(2) = "A-          -          -  -  " ' Name
        efelder1(3) = "A-          -          -  -  " ' Name
        efelder1(4) = "A-          -          -  -  " ' Name
        efelder1(5) = "A-          -          -  -  " ' Name
        efelder1(6) = "A-          -          -  -  " ' Name
        efelder1(7) = "A-          -          -  -  " ' Name
        efelder1(8) = "A-          -          -  -  " ' Name
        efelder1(9) = "A-          -          -  -  " ' Name
        efelder1(10) = "A-          -          -  -  " ' Name
        efelder1(11) = "A-          -          -  -  " ' Name
        efelder1(12) = "A-          -          -  -  " ' Name
        efelder1(13) = "A-          -          -  -  " ' Name
        efelder1(14) = "A-          -          -  -  " ' Name
        efelder1(15) = "A-          -          -  -  " ' Name
        efelder1(16) = "A-          -          -  -  " ' Name
        efelder1(17) = "A-          -          -  -  " ' Name
        efelder1(18) = "A-          -          -  -  " ' Name
        efelder1(19) = "A-          -          -  -  " ' Name
        efelder1(20) = "A-          -          -  -  " ' Name

        Utility.Utility_ErrPos = "02:FormMitWertenBelegen"

        ' While an entry is empty, the KeyPress filter is skipped for that box. Putting characters
        ' here limits typed keys to those characters.
        erlaubt1(1) = ""
        erlaubt1(2) = ""
        erlaubt1(3) = ""
        erlaubt1(4) = ""
        erlaubt1(5) = ""
        erlaubt1(6) = ""
        erlaubt1(7) = ""
        erlaubt1(8) = ""
        erlaubt1(9) = ""
        erlaubt1(10) = ""
        erlaubt1(11) = ""
        erlaubt1(12) = ""
        erlaubt1(13) = ""
        erlaubt1(14) = ""
        erlaubt1(15) = ""
        erlaubt1(16) = ""
        erlaubt1(17) = ""
        erlaubt1(18) = ""
        erlaubt1(19) = ""
        erlaubt1(20) = ""

        Utility.Utility_ErrPos = "03:FormMitWertenBelegen"


        ' The utility is handed the byte copy and the string. The slices below read only the
        ' string.
        Utility.UTILITYUnicode_AufString(bau.ModulBezeichnungAlleUnicode, bau.ModulBezeichnungAlle)

        ' Slot n starts at 1 + (n-1)*80, so slot 20 covers characters 1521 to 1600. Mid returns a
        ' shorter or empty piece when the string is shorter, so a short stored string only leaves
        ' the later boxes blank.
        i1 = Mid(bau.ModulBezeichnungAlle, 1, 80) ' 1
        i2 = Mid(bau.ModulBezeichnungAlle, 81, 80) ' 2
        i3 = Mid(bau.ModulBezeichnungAlle, 161, 80) ' 3
        i4 = Mid(bau.ModulBezeichnungAlle, 241, 80) ' 4
        i5 = Mid(bau.ModulBezeichnungAlle, 321, 80) ' 5
        i6 = Mid(bau.ModulBezeichnungAlle, 401, 80) ' 6
        i7 = Mid(bau.ModulBezeichnungAlle, 481, 80) ' 7
        i8 = Mid(bau.ModulBezeichnungAlle, 561, 80) ' 8
        i9 = Mid(bau.ModulBezeichnungAlle, 641, 80) ' 9
        i10 = Mid(bau.ModulBezeichnungAlle, 721, 80) ' 10
        i11 = Mid(bau.ModulBezeichnungAlle, 801, 80) ' 11
        i12 = Mid(bau.ModulBezeichnungAlle, 881, 80) ' 12
        i13 = Mid(bau.ModulBezeichnungAlle, 961, 80) ' 13
        i14 = Mid(bau.ModulBezeichnungAlle, 1041, 80) ' 14
        i15 = Mid(bau.ModulBezeichnungAlle, 1121, 80) ' 15
        i16 = Mid(bau.ModulBezeichnungAlle, 1201, 80) ' 16
        i17 = Mid(bau.ModulBezeichnungAlle, 1281, 80) ' 17
        i18 = Mid(bau.ModulBezeichnungAlle, 1361, 80) ' 18
        i19 = Mid(bau.ModulBezeichnungAlle, 1441, 80) ' 19
        i20 = Mid(bau.ModulBezeichnungAlle, 1521, 80) ' 20

        ' Trim removes the space padding that Auslesen adds, so a box shows only the text itself.
        Text1_1.Text = Trim(i1) ' 1
        Text1_2.Text = Trim(i2) ' 2
        Text1_3.Text = Trim(i3) ' 3
        Text1_4.Text = Trim(i4) ' 4
        Text1_5.Text = Trim(i5) ' 5
        Text1_6.Text = Trim(i6) ' 6
        Text1_7.Text = Trim(i7) ' 7
        Text1_8.Text = Trim(i8) ' 8
        Text1_9.Text = Trim(i9) ' 9
        Text1_10.Text = Trim(i10) ' 10
        Text1_11.Text = Trim(i11) ' 11
        Text1_12.Text = Trim(i12) ' 12
        Text1_13.Text = Trim(i13) ' 13
        Text1_14.Text = Trim(i14) ' 14
        Text1_15.Text = Trim(i15) ' 15
        Text1_16.Text = Trim(i16) ' 16
        Text1_17.Text = Trim(i17) ' 17
        Text1_18.Text = Trim(i18) ' 18
        Text1_19.Text = Trim(i19) ' 19
        Text1_20.Text = Trim(i20) ' 20

        Dim i21 As Integer
        Dim buf As String = ""

        ' RTB1 is opened for writing only while the help lines are inserted. Setting SelectionFont
        ' before each SelectedText makes every inserted line Arial 10. Entries 50 to 53 of dialog
        ' group 22 each end with vbCr.
        RTB1.ReadOnly = False
        RTB1.Clear()

        For i = 50 To 53
            buf = Utility.UDIALOG(22, i)
            RTB1.SelectionFont = New Font("Arial", 10)
            RTB1.SelectedText = buf & vbCr
        Next i
        RTB1.ReadOnly = True

        ' Every box starts disabled. The loop below turns on only the numbers found in the INI
        ' list.
        Text1_1.Enabled = False
        Text1_2.Enabled = False
        Text1_3.Enabled = False
        Text1_4.Enabled = False
        Text1_5.Enabled = False
        Text1_6.Enabled = False
        Text1_7.Enabled = False
        Text1_8.Enabled = False
        Text1_9.Enabled = False
        Text1_10.Enabled = False
        Text1_11.Enabled = False
        Text1_12.Enabled = False
        Text1_13.Enabled = False
        Text1_14.Enabled = False
        Text1_15.Enabled = False
        Text1_16.Enabled = False
        Text1_17.Enabled = False
        Text1_18.Enabled = False
        Text1_19.Enabled = False
        Text1_20.Enabled = False


        ' The list of enabled box numbers is the "|"-separated DruckSprachen entry in BABSY32.INI
        ' under the program's data path.
        Dim Section As String = Utility.UTILITY_VBREG_BABSY32_Init
        Dim Eintrag As String = "DruckSprachen"
        Dim Datei As String = Utility.Utility_ProgPfadDaten & "BABSY32.INI"

        Utility.UTILITYLeseINIT(Datei, Section, Eintrag, "", buf)
        buf = Trim(buf)
        ' An empty entry is replaced by "1|2|" and written back, so the file holds that default
        ' from then on.
        If buf = "" Then
            buf = "1|2|"
            Utility.UTILITYSchreibeINIT(Datei, Section, Eintrag, buf)
        End If
        ' Box 10 is appended to whatever the INI holds. For example "1|2|" becomes "1|2|10|",
        ' which splits into "1","2","10","" and enables boxes 1, 2 and 10.
        buf = buf & "10|"


        ' Val reads the leading number of each piece. The trailing empty piece and non-numeric
        ' pieces give 0, which matches no box. Numbers outside 1 to 20 are ignored, and a repeated
        ' number only enables the same box again.
        Dim auswahl() As String = Split(buf, "|")
        i21 = UBound(auswahl)
        For i = 0 To i21
            If Val(auswahl(i)) = 1 Then
                Text1_1.Enabled = True
            End If
            If Val(auswahl(i)) = 2 Then
                Text1_2.Enabled = True
            End If
            If Val(auswahl(i)) = 3 Then
                Text1_3.Enabled = True
            End If
            If Val(auswahl(i)) = 4 Then
                Text1_4.Enabled = True
            End If
            If Val(auswahl(i)) = 5 Then
                Text1_5.Enabled = True
            End If
            If Val(auswahl(i)) = 6 Then
                Text1_6.Enabled = True
            End If
            If Val(auswahl(i)) = 7 Then
                Text1_7.Enabled = True
            End If
            If Val(auswahl(i)) = 8 Then
                Text1_8.Enabled = True
            End If
            If Val(auswahl(i)) = 9 Then
                Text1_9.Enabled = True
            End If
            If Val(auswahl(i)) = 10 Then
                Text1_10.Enabled = True
            End If
            If Val(auswahl(i)) = 11 Then
                Text1_11.Enabled = True
            End If
            If Val(auswahl(i)) = 12 Then
                Text1_12.Enabled = True
            End If
            If Val(auswahl(i)) = 13 Then
                Text1_13.Enabled = True
            End If
            If Val(auswahl(i)) = 14 Then
                Text1_14.Enabled = True
            End If
            If Val(auswahl(i)) = 15 Then
                Text1_15.Enabled = True
            End If
            If Val(auswahl(i)) = 16 Then
                Text1_16.Enabled = True
            End If
            If Val(auswahl(i)) = 17 Then
                Text1_17.Enabled = True
            End If
            If Val(auswahl(i)) = 18 Then
                Text1_18.Enabled = True
            End If
            If Val(auswahl(i)) = 19 Then
                Text1_19.Enabled = True
            End If
            If Val(auswahl(i)) = 20 Then
                Text1_20.Enabled = True
            End If
        Next i


        Return FormMitWertenBelegen
    End Function

    ''' <summary>
    ''' With On Error Resume Next, a failing line is skipped silently and the later lines still run.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")

        On Error Resume Next

        Utility.Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        Dim l1, l2, l3, l4, l5, l6, l7, l8, l9, l10 As String
        Dim l11, l12, l13, l14, l15, l16, l17, l18, l19, l20 As String
        Dim eck As String

        ' Each box is trimmed, padded with 80 spaces and cut to 80 characters. "Abc" becomes "Abc"
        ' plus 77 spaces, and text longer than 80 characters is cut off. This keeps every slot at
        ' the offset FormMitWertenBelegen reads from.
        l1 = Mid(Trim(Text1_1.Text) & Space(80), 1, 80) ' 1 Text1_1
        l2 = Mid(Trim(Text1_2.Text) & Space(80), 1, 80) ' 2 Text1_2
        l3 = Mid(Trim(Text1_3.Text) & Space(80), 1, 80) ' 3 Text1_3
        l4 = Mid(Trim(Text1_4.Text) & Space(80), 1, 80) ' 4 Text1_4
        l5 = Mid(Trim(Text1_5.Text) & Space(80), 1, 80) ' 5 Text1_5
        l6 = Mid(Trim(Text1_6.Text) & Space(80), 1, 80) ' 6 Text1_6
        l7 = Mid(Trim(Text1_7.Text) & Space(80), 1, 80) ' 7 Text1_7
        l8 = Mid(Trim(Text1_8.Text) & Space(80), 1, 80) ' 8 Text1_8
        l9 = Mid(Trim(Text1_9.Text) & Space(80), 1, 80) ' 9 Text1_9
        l10 = Mid(Trim(Text1_10.Text) & Space(80), 1, 80) ' 10 Text1_10
        l11 = Mid(Trim(Text1_11.Text) & Space(80), 1, 80) ' 11 Text1_11
        l12 = Mid(Trim(Text1_12.Text) & Space(80), 1, 80) ' 12 Text1_12
        l13 = Mid(Trim(Text1_13.Text) & Space(80), 1, 80) ' 13 Text1_13
        l14 = Mid(Trim(Text1_14.Text) & Space(80), 1, 80) ' 14 Text1_14
        l15 = Mid(Trim(Text1_15.Text) & Space(80), 1, 80) ' 15 Text1_15
        l16 = Mid(Trim(Text1_16.Text) & Space(80), 1, 80) ' 16 Text1_16
        l17 = Mid(Trim(Text1_17.Text) & Space(80), 1, 80) ' 17 Text1_17
        l18 = Mid(Trim(Text1_18.Text) & Space(80), 1, 80) ' 18 Text1_18
        l19 = Mid(Trim(Text1_19.Text) & Space(80), 1, 80) ' 19 Text1_19
        l20 = Mid(Trim(Text1_20.Text) & Space(80), 1, 80) ' 20 Text1_20

        ' Twenty 80-character pieces give a 1600-character string.
        eck = l1 & l2 & l3 & l4 & l5 & l6 & l7 & l8 & l9 & l10 & l11 & l12 & l13 & l14 & l15 & l16 & l17 & l18 & l19 & l20
        bau.ModulBezeichnungAlle = eck
        Dim nUTF8 As New System.Text.UnicodeEncoding()
        ReDim bau.ModulBezeichnungUnicode(3200)
        ' UnicodeEncoding.GetBytes writes UTF-16 little-endian without a byte order mark, two
        ' bytes per character, so the 1600 characters become a new 3200-byte array.
        bau.ModulBezeichnungAlleUnicode = nUTF8.GetBytes(bau.ModulBezeichnungAlle)

    End Sub

    ''' <summary>
    ''' Maps a box name, compared case-insensitively, to its index and returns that entry of
    ''' erlaubt1 (aktion "ERLAUBT") or efelder1 (aktion "EFELDER") in v1. When the action or the
    ''' name matches nothing, v1 keeps the caller's value, because it is ByRef and is not reset.
    ''' ZusatzNachkommanStelle always comes back as 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)

        Utility.Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0


        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_1" Then
                v1 = erlaubt1(1)
            End If
            If TextboxName = "TEXT1_2" Then
                v1 = erlaubt1(2)
            End If
            If TextboxName = "TEXT1_3" Then
                v1 = erlaubt1(3)
            End If
            If TextboxName = "TEXT1_4" Then
                v1 = erlaubt1(4)
            End If
            If TextboxName = "TEXT1_5" Then
                v1 = erlaubt1(5)
            End If
            If TextboxName = "TEXT1_6" Then
                v1 = erlaubt1(6)
            End If
            If TextboxName = "TEXT1_7" Then
                v1 = erlaubt1(7)
            End If
            If TextboxName = "TEXT1_8" Then
                v1 = erlaubt1(8)
            End If
            If TextboxName = "TEXT1_9" Then
                v1 = erlaubt1(9)
            End If
            If TextboxName = "TEXT1_10" Then
                v1 = erlaubt1(10)
            End If
            If TextboxName = "TEXT1_11" Then
                v1 = erlaubt1(11)
            End If
            If TextboxName = "TEXT1_12" Then
                v1 = erlaubt1(12)
            End If
            If TextboxName = "TEXT1_13" Then
                v1 = erlaubt1(13)
            End If
            If TextboxName = "TEXT1_14" Then
                v1 = erlaubt1(14)
            End If
            If TextboxName = "TEXT1_15" Then
                v1 = erlaubt1(15)
            End If
            If TextboxName = "TEXT1_16" Then
                v1 = erlaubt1(16)
            End If
            If TextboxName = "TEXT1_17" Then
                v1 = erlaubt1(17)
            End If
            If TextboxName = "TEXT1_18" Then
                v1 = erlaubt1(18)
            End If
            If TextboxName = "TEXT1_19" Then
                v1 = erlaubt1(19)
            End If
            If TextboxName = "TEXT1_20" Then
                v1 = erlaubt1(20)
            End If

        End If

        Utility.Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_1" Then
                v1 = efelder1(1)
            End If
            If TextboxName = "TEXT1_2" Then
                v1 = efelder1(2)
            End If
            If TextboxName = "TEXT1_3" Then
                v1 = efelder1(3)
            End If
            If TextboxName = "TEXT1_4" Then
                v1 = efelder1(4)
            End If
            If TextboxName = "TEXT1_5" Then
                v1 = efelder1(5)
            End If
            If TextboxName = "TEXT1_6" Then
                v1 = efelder1(6)
            End If
            If TextboxName = "TEXT1_7" Then
                v1 = efelder1(7)
            End If
            If TextboxName = "TEXT1_8" Then
                v1 = efelder1(8)
            End If
            If TextboxName = "TEXT1_9" Then
                v1 = efelder1(9)
            End If
            If TextboxName = "TEXT1_10" Then
                v1 = efelder1(10)
            End If
            If TextboxName = "TEXT1_11" Then
                v1 = efelder1(11)
            End If
            If TextboxName = "TEXT1_12" Then
                v1 = efelder1(12)
            End If
            If TextboxName = "TEXT1_13" Then
                v1 = efelder1(13)
            End If
            If TextboxName = "TEXT1_14" Then
                v1 = efelder1(14)
            End If
            If TextboxName = "TEXT1_15" Then
                v1 = efelder1(15)
            End If
            If TextboxName = "TEXT1_16" Then
                v1 = efelder1(16)
            End If
            If TextboxName = "TEXT1_17" Then
                v1 = efelder1(17)
            End If
            If TextboxName = "TEXT1_18" Then
                v1 = efelder1(18)
            End If
            If TextboxName = "TEXT1_19" Then
                v1 = efelder1(19)
            End If
            If TextboxName = "TEXT1_20" Then
                v1 = efelder1(20)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Position handling is left to the utility. Any error there is ignored, so a failed lookup
    ''' leaves the designer position.
    ''' </summary>
    Private Sub FormPosition()

        On Error Resume Next

        Utility.Utility_ErrPos = "01:FormPosition"

        Call Utility.UTILITYLeseSetze_FormPosition(Me)

    End Sub

    Private Sub ModulBezAlle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must come before FormMitWertenBelegen, which fills indices 1 to 20 of both arrays.
        ReDim efelder1(20)
        ReDim erlaubt1(20)

        Utility.Utility_ErrPos = "01:START"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Utility.Utility_ErrPos = "02:START"

        NichtAusfuehren = True

        ' Reset to "NEIN" on each load. ErgebnisClear sets it to "JA" once a key has been accepted
        ' in a box.
        Utility.Utility_ModulBezAlleBearbeitet = "NEIN"

        Utility.Utility_ErrPos = "03:START"

        Me.KeyPreview = True

        Utility.Utility_ErrPos = "04:START"


        Me.Text = Utility.UDIALOG(22, 0)
        ' Boxes 1 to 10 get captions from entries 2 to 11 of dialog group 22. Boxes 11 to 20 get
        ' the placeholder "-/-" below.
        Label1_1.Text = Utility.UDIALOG(22, 2) ' ~Deutsch
        Label1_2.Text = Utility.UDIALOG(22, 3) ' ~Englisch
        Label1_3.Text = Utility.UDIALOG(22, 4) ' ~Russisch
        Label1_4.Text = Utility.UDIALOG(22, 5) ' ~Schwedisch
        Label1_5.Text = Utility.UDIALOG(22, 6) ' ~Bulgarisch
        Label1_6.Text = Utility.UDIALOG(22, 7) ' ~Französisch
        Label1_7.Text = Utility.UDIALOG(22, 8) ' ~Spanisch
        Label1_8.Text = Utility.UDIALOG(22, 9) ' ~Tschechisch
        Label1_9.Text = Utility.UDIALOG(22, 10) ' ~Niederländisch
        Label1_10.Text = Utility.UDIALOG(22, 11) ' ~Polnisch


        Label1_11.Text = "-/-"
        Label1_12.Text = "-/-"
        Label1_13.Text = "-/-"
        Label1_14.Text = "-/-"
        Label1_15.Text = "-/-"
        Label1_16.Text = "-/-"
        Label1_17.Text = "-/-"
        Label1_18.Text = "-/-"
        Label1_19.Text = "-/-"
        Label1_20.Text = "-/-"

        Utility.Utility_ErrPos = "05:START"
        Me.ToolBarButton1.ToolTipText = Utility.UDIALOG(22, 1) ' Zurück

        Utility.Utility_ErrPos = "06:START"

        Call FormPosition()

        Utility.Utility_ErrPos = "07:START"


        FormMitWertenBelegen("LOAD")

        Utility.Utility_ErrPos = "08:START"

        NichtAusfuehren = False

        Utility.Utility_ErrPos = "01:START_Load"



        ' If the SetWindowLong call fails, the exception is swallowed and loading continues.
        Try

            SetWindowLong(RTB1.Handle, -20, Transparent)

        Catch

        End Try


        Utility.Utility_ErrPos = "09:START"
        TopMost = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' The only lasting effect is marking the data as edited in Utility_ModulBezAlleBearbeitet.
    ''' </summary>
    Private Sub ErgebnisClear(Optional ByVal Woher As String = "", Optional ByVal aktion As String = "")

        Utility.Utility_ErrPos = "01:ErgebnisClear"

        Woher = Woher.ToUpper
        aktion = aktion.ToUpper

        Utility.Utility_ErrPos = "02:ErgebnisClear"

        Utility.Utility_ModulBezAlleBearbeitet = "JA"


    End Sub

#Region "KeyPress"

    ''' <summary>
    ''' Shared by all twenty boxes. Each box's settings are found by passing sender.name to
    ''' DatenZurTextboxErmitteln.
    ''' </summary>
    Private Sub Text1_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_1.KeyPress, Text1_2.KeyPress, Text1_3.KeyPress, Text1_5.KeyPress, Text1_6.KeyPress, Text1_7.KeyPress, Text1_4.KeyPress, Text1_8.KeyPress, Text1_9.KeyPress, Text1_10.KeyPress, Text1_11.KeyPress, Text1_12.KeyPress, Text1_13.KeyPress, Text1_14.KeyPress, Text1_15.KeyPress, Text1_16.KeyPress, Text1_17.KeyPress, Text1_18.KeyPress, Text1_19.KeyPress, Text1_20.KeyPress

        Dim i15 As String = ""
        Dim z As Integer
        Dim eFeldName As String = ""
        Dim zeichen As String = ""
        Dim ZusatzNachkommaStelle As Integer


        If NichtAusfuehren Then Exit Sub
        ' Enter (character 13) is swallowed and sent on as a Tab, which moves focus to the next
        ' control and triggers Validating on the box being left.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
            Exit Sub
        End If

        '** EFELDER
        Call DatenZurTextboxErmitteln("EFELDER", sender.name, eFeldName, ZusatzNachkommaStelle)

        Dim incharmit As String = Mid(eFeldName, 1, 1) ' Kennung für N or C 

        ' Only "N" masks get the swap. Typing "." when the system decimal separator is "," turns
        ' the key into ",", and the reverse applies for ".".
        If incharmit = "N" Then
            zeichen = e.KeyChar
            '** bei N
            If zeichen = "." And Utility.Utility_sdecimal = "," Then
                e.KeyChar = Utility.Utility_sdecimal
            Else
                If zeichen = "," And Utility.Utility_sdecimal = "." Then
                    e.KeyChar = Utility.Utility_sdecimal
                End If
            End If
        End If

        '** ERLAUBT
        i15 = sender.name
        i15 = i15.ToUpper
        Call DatenZurTextboxErmitteln("ERLAUBT", i15, eFeldName, ZusatzNachkommaStelle)
        If eFeldName <> "" Then
            ' ** kReaktion auf die Felder mit  NNN... plus EventArgs überprüfen
            zeichen = e.KeyChar
            ' The allowed string is searched for the typed character. For example, with
            ' "0123456789" the key "x" gives -1, so it beeps and is swallowed. Control characters
            ' such as Backspace are checked too, so they pass only if they are in the string.
            z = eFeldName.IndexOf(zeichen)
            If z = -1 Then
                Beep()
                e.Handled = True
                Exit Sub
            End If
        End If

        ' aufgrund  ist Eingabe in Textbox erfolgt
        ErgebnisClear("", "")


    End Sub

#End Region


    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_1.Enter, Text1_2.Enter, Text1_3.Enter, Text1_4.Enter, Text1_5.Enter, Text1_6.Enter, Text1_7.Enter, Text1_8.Enter, Text1_9.Enter, Text1_10.Enter, Text1_11.Enter, Text1_12.Enter, Text1_13.Enter, Text1_14.Enter, Text1_15.Enter, Text1_16.Enter, Text1_17.Enter, Text1_18.Enter, Text1_19.Enter, Text1_20.Enter

        ' Selecting the whole text on entry means the first typed key replaces the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)

    End Sub

    ''' <summary>
    ''' Sends the box text and its mask through Module1.EingabeKontrolle. A result of 1 clears the
    ''' box. A result of 2 keeps the text. In both cases e.Cancel keeps focus in the box and
    ''' ergebei1 is shown as an error. Any other result writes the converted text back.
    ''' </summary>
    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Text1_1.Validating, Text1_2.Validating, Text1_3.Validating, Text1_4.Validating, Text1_5.Validating, Text1_6.Validating, Text1_7.Validating, Text1_8.Validating, Text1_9.Validating, Text1_10.Validating, Text1_11.Validating, Text1_12.Validating, Text1_13.Validating, Text1_14.Validating, Text1_15.Validating, Text1_16.Validating, Text1_17.Validating, Text1_18.Validating, Text1_19.Validating, Text1_20.Validating

        Dim ergebei1 As String = ""
        Dim eFeldname As String = ""
        Dim ergebe1 As String = ""


        Dim outpos15 As Integer
        Dim eingabe15 As String = ""
        Dim ausgabe15 As String = ""
        Dim ZusatzNachkommaStelle As Integer


        eFeldname = sender.name
        Call DatenZurTextboxErmitteln("EFELDER", eFeldname, ergebe1, ZusatzNachkommaStelle)
        eingabe15 = sender.text

        Call Module1.EingabeKontrolle(outpos15, ergebei1, ergebe1, eingabe15, ausgabe15, ZusatzNachkommaStelle, -1)


        If outpos15 = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) ' Fehlermeldung
            Utility.Utility_Meldung = ergebei1
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)

        ElseIf outpos15 = 2 Then
            e.Cancel = True
            Utility.Utility_Titel = Utility.UDIALOG(0, 0) ' Fehlermeldung
            Utility.Utility_Meldung = ergebei1
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)

        Else
            ' RTrim drops trailing padding from the converted output, so the box matches the
            ' trimmed form that Auslesen pads again.
            sender.Text = RTrim(ausgabe15) ' **** Eingabe nach der Konvertierung in das Feld eingeben

        End If

    End Sub

End Class
