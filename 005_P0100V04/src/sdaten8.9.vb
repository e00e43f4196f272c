
' Manages the accessory section of a valve data form. It fills eight accessory labels, first from
' the selected List2_1 entries and then from checked free-text fields. It also checks the valve
' material code and the eight accessory numbers against the marker lists List2_0a and List2_1a,
' and tests whether a bellows pressure reduction applies. The owner-draw handlers for List2_0 and
' List2_1 colour an entry red when the matching "a" list contains it, so the same marker lists
' drive both the colouring and the checks. Results and inputs pass through GlobalBufferV4.bau, and
' each routine records its current stage in Utility_ErrPos.
Partial Public Class sdaten8
    Inherits System.Windows.Forms.Form

    '*********************************************************************
    '*   Ventil Auswahl-Prozedur Bereich ZUBEHOER
    '*********************************************************************

    Private Sub zube_ventilbez()

        Dim iindex As Integer
        Dim ibuffer As String = ""
        Dim iselindex As Integer
        Dim iroutine As String = ""
        Dim c_temp As CheckBox = Nothing
        Dim t_temp As TextBox = Nothing


        ' The stage tag is overwritten again at the "02" and "03" points below, so it always names
        ' the last stage this routine reached.
        Utility_ErrPos = "01:zube_ventilbez"

        'die kommenden zuhausuchen gilt nur für neue geranten bezeichnung auf  zubehör zu setzen
        LabelZube1.Text = ""
        ' All eight labels start empty because both fill loops put each value into the first empty
        ' label. Any text left from an earlier call would push new values down the line or crowd
        ' them out.
        LabelZube2.Text = ""
        LabelZube3.Text = ""
        LabelZube4.Text = ""
        LabelZube5.Text = ""
        LabelZube6.Text = ""
        LabelZube7.Text = ""
        LabelZube8.Text = ""

        ' First pass: each selected List2_1 entry contributes its first five characters, trimmed,
        ' in list order. For example, "AB123 text" gives "AB123". Once all eight labels hold a
        ' value, any further selections are ignored.
        For iindex = 0 To List2_1.Items.Count - 1

            ibuffer = Trim$(Mid(List2_1.Items(iindex).ToString, 1, 5))
            If List2_1.GetSelected(iindex) = True Then
                If LabelZube1.Text = "" Then
                    LabelZube1.Text = ibuffer
                ElseIf LabelZube2.Text = "" Then
                    LabelZube2.Text = ibuffer
                ElseIf LabelZube3.Text = "" Then
                    LabelZube3.Text = ibuffer
                ElseIf LabelZube4.Text = "" Then
                    LabelZube4.Text = ibuffer
                ElseIf LabelZube5.Text = "" Then
                    LabelZube5.Text = ibuffer
                ElseIf LabelZube6.Text = "" Then
                    LabelZube6.Text = ibuffer
                ElseIf LabelZube7.Text = "" Then
                    LabelZube7.Text = ibuffer
                ElseIf LabelZube8.Text = "" Then
                    LabelZube8.Text = ibuffer
                End If

            End If
        Next iindex

        ' The selected entries are counted in a separate pass. This count, not the number of
        ' labels filled, decides how many checkboxes are switched off below.
        iselindex = 0
        For iindex = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(iindex) = True Then
                iselindex = iselindex + 1
            End If
        Next iindex

        Utility_ErrPos = "02:zube_ventilbez"
        ' All eight boxes are re-enabled first, so a smaller selection than on the previous call
        ' frees those boxes again.
        Me.C2_0.Enabled = True
        Me.C2_1.Enabled = True
        Me.C2_2.Enabled = True
        Me.C2_3.Enabled = True
        Me.C2_4.Enabled = True
        Me.C2_5.Enabled = True
        Me.C2_6.Enabled = True
        Me.C2_7.Enabled = True

        ' Unchecks and disables the first iselindex boxes, counting up from C2_0. For example,
        ' three selections lock C2_0 to C2_2 and leave C2_3 to C2_7 usable. Above eight, names
        ' such as "C2_8" match no branch. Unchecking matters because the next loop only takes
        ' boxes that are both enabled and checked.
        For iindex = 0 To iselindex - 1
            iroutine = "C2_" & iindex

            If iroutine = "C2_0" Then
                Me.C2_0.Checked = False
                Me.C2_0.Enabled = False
            End If

            If iroutine = "C2_1" Then
                Me.C2_1.Checked = False
                Me.C2_1.Enabled = False
            End If

            If iroutine = "C2_2" Then
                Me.C2_2.Checked = False
                Me.C2_2.Enabled = False
            End If

            If iroutine = "C2_3" Then
                Me.C2_3.Checked = False
                Me.C2_3.Enabled = False
            End If

            If iroutine = "C2_4" Then
                Me.C2_4.Checked = False
                Me.C2_4.Enabled = False
            End If

            If iroutine = "C2_5" Then
                Me.C2_5.Checked = False
                Me.C2_5.Enabled = False
            End If

            If iroutine = "C2_6" Then
                Me.C2_6.Checked = False
                Me.C2_6.Enabled = False
            End If

            If iroutine = "C2_7" Then
                Me.C2_7.Checked = False
                Me.C2_7.Enabled = False
            End If

        Next iindex

        Utility_ErrPos = "03:zube_ventilbez"


        ' Second pass: maps each index to its checkbox and text box, and adds the first five
        ' characters of every enabled, checked field to the next empty label. The first iselindex
        ' boxes are locked, so with at most eight selections the list entries and fields together
        ' never need more than eight labels.
        For iindex = 0 To 7

            If iindex = 0 Then c_temp = C2_0 : t_temp = Text2_0
            If iindex = 1 Then c_temp = C2_1 : t_temp = Text2_1
            If iindex = 2 Then c_temp = C2_2 : t_temp = Text2_2
            If iindex = 3 Then c_temp = C2_3 : t_temp = Text2_3
            If iindex = 4 Then c_temp = C2_4 : t_temp = Text2_4
            If iindex = 5 Then c_temp = C2_5 : t_temp = Text2_5
            If iindex = 6 Then c_temp = C2_6 : t_temp = Text2_6
            If iindex = 7 Then c_temp = C2_7 : t_temp = Text2_7

            If c_temp.Enabled = True And c_temp.Checked = True Then
                ibuffer = Trim$(Mid(t_temp.Text, 1, 5))

                If LabelZube1.Text = "" Then
                    LabelZube1.Text = ibuffer
                ElseIf LabelZube2.Text = "" Then
                    LabelZube2.Text = ibuffer
                ElseIf LabelZube3.Text = "" Then
                    LabelZube3.Text = ibuffer
                ElseIf LabelZube4.Text = "" Then
                    LabelZube4.Text = ibuffer
                ElseIf LabelZube5.Text = "" Then
                    LabelZube5.Text = ibuffer
                ElseIf LabelZube6.Text = "" Then
                    LabelZube6.Text = ibuffer
                ElseIf LabelZube7.Text = "" Then
                    LabelZube7.Text = ibuffer
                ElseIf LabelZube8.Text = "" Then
                    LabelZube8.Text = ibuffer
                End If

            End If
        Next iindex


    End Sub

    ''' <summary>
    ''' Compares the trimmed valve material code with the first two characters of each List2_0a
    ''' entry. On the first match it shows an information message with the code appended, sets
    ''' EndAus_SpezialVentilMatZube to -1 and stops searching. The flag is never set back to 0 here,
    ''' so a -1 from an earlier call remains.
    ''' </summary>
    Private Sub AuswertenSpezialVentilMaterial()
        'BEREICH ZUBEHÖR->
        Dim ikontrolle As Integer
        Dim ivm As String = ""
        Dim ib_mq As String = ""

        ' Nothing is checked unless the special area flag is -1.
        If GlobalBufferV4.bau.form2_BereichSpezial <> -1 Then Exit Sub

        ' The method exits when List2_0a, the list the loop reads, is empty.
        If List2_0a.Items.Count < 1 Then Exit Sub

        ivm = GlobalBufferV4.bau.EndAus_MatCode

        For ikontrolle = 0 To List2_0a.Items.Count - 1

            ' Only two characters are compared after trimming. So a code "5" does not match an
            ' entry starting "05".
            ib_mq = (Mid(List2_0a.Items(ikontrolle).ToString, 1, 2))

            If Trim(ivm) = Trim(ib_mq) Then

                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(9, 64) & ivm
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)

                GlobalBufferV4.bau.EndAus_SpezialVentilMatZube = -1
                Exit For


            End If
        Next ikontrolle

    End Sub

    ''' <summary>
    ''' Checks each of the eight accessory numbers against the first five characters of every
    ''' List2_1a entry. The inner loop does not stop at a match, so every match shows its own
    ''' message, including repeats from duplicate entries. Any match sets
    ''' EndAus_SpezialVentilMatZube to -1.
    ''' </summary>
    Private Sub AuswertenSpezialVentilZubehoer()

        'BEREICH SONDER-ZUBEHÖR
        'NR 1 BIS NR 8

        Dim ialletypen As Integer
        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        If GlobalBufferV4.bau.form2_BereichSpezial <> -1 Then Exit Sub

        If List2_1a.Items.Count < 1 Then Exit Sub

        For ialletypen = 1 To 8


            ' Each pass of the outer loop loads the accessory number for slot 1 to 8 into ibuffer.
            If ialletypen = 1 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer1
            If ialletypen = 2 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer2
            If ialletypen = 3 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer3
            If ialletypen = 4 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer4
            If ialletypen = 5 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer5
            If ialletypen = 6 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer6
            If ialletypen = 7 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer7
            If ialletypen = 8 Then ibuffer = GlobalBufferV4.bau.EndAus_ZubehoerNummer8

            For iindex = 0 To List2_1a.Items.Count - 1
                ib_mq = (Mid(List2_1a.Items(iindex).ToString, 1, 5))
                If Trim(ibuffer) = Trim(ib_mq) Then

                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(9, 49) & ibuffer
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)

                    GlobalBufferV4.bau.EndAus_SpezialVentilMatZube = -1

                End If

            Next iindex
        Next ialletypen

    End Sub

    ''' <summary>
    ''' Returns 0, after a critical message with AusWert in place of "#", when AusWert already
    ''' appears as the code of a List2_1 entry. Otherwise it returns -1. The list is compared only
    ''' when AusMark is -1; any other AusMark returns -1 without comparing.
    ''' </summary>
    Private Function AuswertenManuellesZubehoer(ByVal AusWert As String, ByVal AusMark As Integer, Optional ByVal woher As String = "") As Integer

        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        Utility_ErrPos = "01:AuswertenManuellesZubehoer"
        woher = Trim(woher.ToUpper)

        AuswertenManuellesZubehoer = -1

        ' Padding, cutting to five characters and trimming brings AusWert into the same form as
        ' the list codes. For example, "AB12345" becomes "AB123" and " X" becomes "X".
        AusWert &= Space(5)
        AusWert = Trim(Mid(AusWert, 1, 5))

        For iindex = 0 To List2_1.Items.Count - 1
            If AusMark = -1 Then
                ib_mq = Trim(Mid(List2_1.Items(iindex).ToString, 1, 5))
                If ib_mq = AusWert Then

                    ibuffer = MDIALOG(9, 43)
                    Call UTILITYStringReplace("#", AusWert, ibuffer)
                    AuswertenManuellesZubehoer = 0

                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = ibuffer
                    Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                    Exit For

                End If

            End If
        Next iindex

    End Function

    ''' <summary>
    ''' Decides whether a bellows valve needs a pressure reduction. It looks up the bellows data for
    ''' the valve's material, passes it to A_FALT with the converted value, and compares the result
    ''' against the outlet overpressure.
    ''' </summary>
    Private Sub FaltenbalgAbminderung()
        '***** original basic

        Dim ipar1 As Single

        Dim ideltap As Single
        Dim azscher_idex As Integer

        Dim zposi As Integer
        Dim itext As String

        Dim vormat As Integer
        Dim F_pru As String = ""
        Dim voll_ventil As String = ""
        Dim ibuffer As String = ""

        Dim ideltap_max_abminderung As Single
        Dim special_pamax_b_20 As Single
        Dim ierror As Integer

        Utility_ErrPos = "01:FaltenbalgAbminderung"


        BestimmteWerteAufbereiten("", ipar1)
        ' Adds 273.15, the offset that shifts a Celsius value to kelvin, before the value is
        ' handed to A_FALT.
        ipar1 = CSng(ipar1 + 273.15)

        ideltap_max_abminderung = GlobalBufferV4.bau.form9_ueberdruck_austritt
        special_pamax_b_20 = GlobalBufferV4.bau.form9_pamax_b_20


        vormat = CInt(Val(GlobalBufferV4.bau.EndAus_MatCode))
        ' The full valve text is column 4 of the s_wcode row for the material code. Val turns a
        ' non-numeric code into 0.
        voll_ventil = s_wcode(CInt(Val(vormat)), 4)


        ' Each entry has the form "key|rest". The trimmed key is searched for inside the full
        ' valve text. The loop never stops early, so the last matching entry wins, and F_pru stays
        ' empty if none matches. Every entry must contain "|", because zposi - 1 is used as a
        ' length for Mid.
        For azscher_idex = 0 To UBound(s_material_faltenbalg)

            zposi = InStr(s_material_faltenbalg(azscher_idex), "|")
            ibuffer = Trim$(Mid$(s_material_faltenbalg(azscher_idex), 1, zposi - 1))

            If InStr(voll_ventil, ibuffer) > 0 Then
                F_pru = s_material_faltenbalg(azscher_idex)
            End If

        Next azscher_idex

        ' The flag is reset before the check. This way, a hood other than "B" or an A_FALT error
        ' leaves it at 0.
        GlobalBufferV4.bau.EndAus_s_special_faltenbalg = 0

        If Trim$(GlobalBufferV4.bau.form1_VentilHaube) = "B" Then

            Call A_FALT(ipar1, F_pru, ideltap, ierror)

            If ierror = 0 Then
                ' A reduction applies when the outlet overpressure exceeds ideltap times the pamax
                ' factor. For example, ideltap 10 with factor 1.5 gives a limit of 15: an outlet
                ' value of 16 sets the flag and shows the message, but 15 does not.
                If ideltap_max_abminderung > (ideltap * special_pamax_b_20) Then
                    'abminderung gegeben
                    GlobalBufferV4.bau.EndAus_s_special_faltenbalg = -1
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(9, 51)
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                End If
            Else
                ' When A_FALT reports an error, the message names the full valve text in place of
                ' "#".
                itext = MDIALOG(9, 100)
                Call UTILITYStringReplace("#", Trim(voll_ventil), itext)

                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = itext
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

            End If
        End If


    End Sub

    ''' <summary>
    ''' Draws an entry red when List2_0a.FindString finds a List2_0a entry starting with its full
    ''' text, ignoring case. Other entries are drawn black, or white when selected; marked entries
    ''' stay red even when selected.
    ''' </summary>
    Private Sub List2_0_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles List2_0.DrawItem

        Dim ibrush As System.Drawing.Brush
        Dim iposi As Integer
        Dim ibuffer As String = ""

        ' DrawItem is only raised for an owner-drawn list, so this assignment has no effect unless
        ' the mode is already set that way.
        List2_0.DrawMode = DrawMode.OwnerDrawFixed
        e.DrawBackground()
        ' The background is painted before the index check, so a call with no valid item still
        ' clears its area.
        If e.Index < 0 Then Exit Sub
        ibrush = Brushes.Black

        ibuffer = List2_0.Items(e.Index).ToString
        iposi = List2_0a.FindString(ibuffer)
        Dim imarkiert As Integer = 0
        If Not iposi < 0 Then
            ibrush = Brushes.Red
            imarkiert = -1
        End If

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ibrush = Brushes.White
            If imarkiert = -1 Then ibrush = Brushes.Red
        End If

        e.Graphics.DrawString(CStr(List2_0.Items(e.Index)), e.Font, ibrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Same colouring for List2_1 against List2_1a. Note that AuswertenSpezialVentilZubehoer
    ''' compares only the first five characters with that list, whereas FindString matches the whole
    ''' List2_1 text as a prefix.
    ''' </summary>
    Private Sub List2_1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles List2_1.DrawItem

        Dim ibrush As System.Drawing.Brush
        Dim iposi As Integer
        Dim ibuffer As String = ""

        List2_1.DrawMode = DrawMode.OwnerDrawFixed
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub
        ibrush = Brushes.Black

        ibuffer = List2_1.Items(e.Index).ToString
        iposi = List2_1a.FindString(ibuffer)
        Dim imarkiert As Integer = 0
        If Not iposi < 0 Then
            ibrush = Brushes.Red
            imarkiert = -1
        End If

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ibrush = Brushes.White
            If imarkiert = -1 Then ibrush = Brushes.Red
        End If

        e.Graphics.DrawString(CStr(List2_1.Items(e.Index)), e.Font, ibrush, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()

    End Sub

    ''' <summary>
    ''' Shared handler for the listed lists, options and checkboxes. Enter is swallowed and replaced
    ''' by a Tab, so focus moves to the next control in tab order. SendWait waits until the Tab has
    ''' been processed.
    ''' </summary>
    Private Sub option1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles List1_0.KeyPress, List1_1.KeyPress, List1_2.KeyPress, option1_1.KeyPress, option1_0.KeyPress, List2_0.KeyPress, Check2.KeyPress, List2_1.KeyPress, Check1.KeyPress

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            SendKeys.SendWait("{TAB}")
        End If

    End Sub

End Class
