' Lets the user pick valve accessories and checks the chosen material and accessories against
' restriction lists. Changing any of the eight C2_ checkboxes rebuilds the eight LabelZube labels,
' first from the selected List2_1 entries and then from the checkbox/textbox pairs that remain
' enabled and checked. The NichtAusfuehren flag keeps that rebuild from re-entering the checkbox
' handler. Other routines compare codes held in bau with List2_0a and List2_1a, set flags in bau
' and show messages. A bellows check tests the outlet pressure against a temperature-dependent
' burst limit. Both lists draw entries that also appear in their companion list in red, and Enter
' in several controls moves focus like Tab.
Option Explicit On
Option Compare Binary
Option Strict Off
Option Infer Off


Partial Public Class sdindaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All eight C2_ checkboxes share this handler, so any change in any box triggers one full
    ''' rebuild of the accessory labels.
    ''' </summary>
    Private Sub C2_0_CheckedChanged(sender As Object, e As EventArgs) Handles C2_0.CheckedChanged,
                                                                              C2_1.CheckedChanged,
                                                                              C2_2.CheckedChanged,
                                                                              C2_3.CheckedChanged,
                                                                              C2_4.CheckedChanged,
                                                                              C2_5.CheckedChanged,
                                                                              C2_6.CheckedChanged,
                                                                              C2_7.CheckedChanged
        Dim AktControl As String
        Utility_ErrPos = "01:C2_0_CheckedChanged"


        ' zube_ventilbez unchecks checkboxes itself, which raises CheckedChanged again; this early
        ' exit stops that nested event from starting another rebuild while the first is still
        ' running.
        If NichtAusfuehren = True Then
            Exit Sub
        End If


        AktControl = sender.name
        AktControl = AktControl.ToUpper


        ' The flag stays True only for the length of the rebuild, so later user clicks are handled
        ' normally again.
        NichtAusfuehren = True
        zube_ventilbez()
        NichtAusfuehren = False

        ErgebnisClear("", "")

    End Sub

    ''' <summary>
    ''' Fills LabelZube1 to LabelZube8 in order, always into the first empty label. Entries from the
    ''' selected List2_1 items come first, then entries from the checkbox/textbox pairs. Once all
    ''' eight labels hold text, any further entries are dropped.
    ''' </summary>
    Private Sub zube_ventilbez()
        Dim i1 As Int32
        Dim ret_ventil As String = ""
        Dim wieviel As Int32
        Dim SucheObjekt As String = ""
        Dim CheckObjektBox As CheckBox = Nothing
        Dim TextObjektBox As TextBox = Nothing


        Utility_ErrPos = "01:zube_ventilbez"

        ' The labels are cleared first so that the first-empty search starts again at LabelZube1
        ' and no entry from an earlier rebuild is kept.
        LabelZube1.Text = ""
        LabelZube2.Text = ""
        LabelZube3.Text = ""
        LabelZube4.Text = ""
        LabelZube5.Text = ""
        LabelZube6.Text = ""
        LabelZube7.Text = ""
        LabelZube8.Text = ""
        For i1 = 0 To List2_1.Items.Count - 1
            ' Only the first five characters of an item, trimmed, form the accessory number, so
            ' any text after column five is ignored.
            ret_ventil = Trim(Mid(List2_1.Items(i1).ToString, 1, 5))
            If List2_1.GetSelected(i1) = True Then 'es wurde markiert
                If LabelZube1.Text = "" Then
                    LabelZube1.Text = ret_ventil
                ElseIf LabelZube2.Text = "" Then
                    LabelZube2.Text = ret_ventil
                ElseIf LabelZube3.Text = "" Then
                    LabelZube3.Text = ret_ventil
                ElseIf LabelZube4.Text = "" Then
                    LabelZube4.Text = ret_ventil
                ElseIf LabelZube5.Text = "" Then
                    LabelZube5.Text = ret_ventil
                ElseIf LabelZube6.Text = "" Then
                    LabelZube6.Text = ret_ventil
                ElseIf LabelZube7.Text = "" Then
                    LabelZube7.Text = ret_ventil
                ElseIf LabelZube8.Text = "" Then
                    LabelZube8.Text = ret_ventil
                End If
            End If
        Next i1

        ' The number of selected list items decides how many checkbox slots the list already uses.
        wieviel = 0
        For i1 = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(i1) = True Then 'es wurde markiert
                wieviel = wieviel + 1
            End If
        Next i1

        Utility_ErrPos = "02:zube_ventilbez"

        ' All boxes are enabled again first, so that slots freed by a smaller selection become
        ' usable again before the first wieviel boxes are locked.
        C2_0.Enabled = True
        C2_1.Enabled = True
        C2_2.Enabled = True
        C2_3.Enabled = True
        C2_4.Enabled = True
        C2_5.Enabled = True
        C2_6.Enabled = True
        C2_7.Enabled = True

        ' With three selected items, C2_0, C2_1 and C2_2 are unchecked and disabled, leaving five
        ' free slots. The list entries plus the checkbox entries then never exceed eight labels.
        ' With more than eight selections, names like C2_8 match no box and all eight end up
        ' disabled.
        For i1 = 0 To wieviel - 1
            SucheObjekt = "C2_" & i1

            If SucheObjekt = "C2_0" Then
                C2_0.Checked = False
                C2_0.Enabled = False
            End If
            If SucheObjekt = "C2_1" Then
                C2_1.Checked = False
                C2_1.Enabled = False
            End If
            If SucheObjekt = "C2_2" Then
                C2_2.Checked = False
                C2_2.Enabled = False
            End If
            If SucheObjekt = "C2_3" Then
                C2_3.Checked = False
                C2_3.Enabled = False
            End If
            If SucheObjekt = "C2_4" Then
                C2_4.Checked = False
                C2_4.Enabled = False
            End If
            If SucheObjekt = "C2_5" Then
                C2_5.Checked = False
                C2_5.Enabled = False
            End If
            If SucheObjekt = "C2_6" Then
                C2_6.Checked = False
                C2_6.Enabled = False
            End If
            If SucheObjekt = "C2_7" Then
                C2_7.Checked = False
                C2_7.Enabled = False
            End If

        Next

        Utility_ErrPos = "03:zube_ventilbez"

        ' Maps the index to its checkbox and textbox pair, so that one block of code can handle
        ' all eight slots.
        For i1 = 0 To 7
            If i1 = 0 Then
                CheckObjektBox = C2_0
                TextObjektBox = Text2_0
            End If
            If i1 = 1 Then
                CheckObjektBox = C2_1
                TextObjektBox = Text2_1
            End If
            If i1 = 2 Then
                CheckObjektBox = C2_2
                TextObjektBox = Text2_2
            End If
            If i1 = 3 Then
                CheckObjektBox = C2_3
                TextObjektBox = Text2_3
            End If
            If i1 = 4 Then
                CheckObjektBox = C2_4
                TextObjektBox = Text2_4
            End If
            If i1 = 5 Then
                CheckObjektBox = C2_5
                TextObjektBox = Text2_5
            End If
            If i1 = 6 Then
                CheckObjektBox = C2_6
                TextObjektBox = Text2_6
            End If
            If i1 = 7 Then
                CheckObjektBox = C2_7
                TextObjektBox = Text2_7
            End If

            ' Boxes disabled above were also unchecked, so only the free slots that the user
            ' ticked add an entry. A textbox holding "  A12  X" gives "A12", because only the
            ' first five characters are kept before trimming.
            If CheckObjektBox.Enabled = True And CheckObjektBox.Checked = True Then
                ret_ventil = Trim(Mid(TextObjektBox.Text, 1, 5))
                'wurde markiert
                If LabelZube1.Text = "" Then
                    LabelZube1.Text = ret_ventil
                ElseIf LabelZube2.Text = "" Then
                    LabelZube2.Text = ret_ventil
                ElseIf LabelZube3.Text = "" Then
                    LabelZube3.Text = ret_ventil
                ElseIf LabelZube4.Text = "" Then
                    LabelZube4.Text = ret_ventil
                ElseIf LabelZube5.Text = "" Then
                    LabelZube5.Text = ret_ventil
                ElseIf LabelZube6.Text = "" Then
                    LabelZube6.Text = ret_ventil
                ElseIf LabelZube7.Text = "" Then
                    LabelZube7.Text = ret_ventil
                ElseIf LabelZube8.Text = "" Then
                    LabelZube8.Text = ret_ventil
                End If
            End If
        Next i1

    End Sub

    ''' <summary>
    ''' Runs only when bau.form2_BereichSpezial is -1 and List2_0a has entries. The first match
    ''' stops the search, so at most one message appears. If nothing matches,
    ''' bau.EndAus_SpezialVentilMatZube is left unchanged.
    ''' </summary>
    Private Sub AuswertenSpezialVentilMaterial()
        Dim iRead As Int32
        Dim AktMaterialabfrage As String
        Dim AktMaterial As String


        'Test ob aus dem Hauptmenue heraus unter spezieller Ventilauswahl aufgerufen
        If bau.form2_BereichSpezial <> -1 Then
            Exit Sub
        End If


        If List2_0a.Items.Count < 1 Then
            Exit Sub
        End If


        AktMaterialabfrage = bau.EndAus_MatCode
        For iRead = 0 To List2_0a.Items.Count - 1
            ' Only the first two characters of each entry are compared. With material code "12",
            ' an entry "12 xyz" matches once both sides are trimmed.
            AktMaterial = Mid(List2_0a.Items(iRead).ToString, 1, 2)

            If Trim(AktMaterialabfrage) = Trim(AktMaterial) Then
                'Nicht zulässig, Warnmeldung
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(34, 64) & AktMaterialabfrage
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)

                bau.EndAus_SpezialVentilMatZube = -1
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Checks each of the eight accessory numbers in bau against the five-character prefix of every
    ''' List2_1a entry. There is no Exit For here, so every match shows its own message. Each match
    ''' sets bau.EndAus_SpezialVentilMatZube to -1.
    ''' </summary>
    Private Sub AuswertenSpezialVentilZubehoer()
        Dim iZubeh As Int32
        Dim iRead As Int32
        Dim ZubehAktuell As String = ""
        Dim ZubehAbfrage As String = ""

        'Test ob aus dem Hauptmenue heraus unter spezieller Ventilauswahl aufgerufen
        If bau.form2_BereichSpezial <> -1 Then
            Exit Sub
        End If


        If List2_1a.Items.Count < 1 Then
            Exit Sub
        End If

        For iZubeh = 1 To 8
            If iZubeh = 1 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer1
            If iZubeh = 2 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer2
            If iZubeh = 3 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer3
            If iZubeh = 4 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer4
            If iZubeh = 5 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer5
            If iZubeh = 6 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer6
            If iZubeh = 7 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer7
            If iZubeh = 8 Then ZubehAbfrage = bau.EndAus_ZubehoerNummer8

            For iRead = 0 To List2_1a.Items.Count - 1
                ZubehAktuell = Mid(List2_1a.Items(iRead).ToString, 1, 5)

                If Trim(ZubehAbfrage) = Trim(ZubehAktuell) Then
                    'Nicht zulässig, Warnmeldung
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(34, 49) & ZubehAbfrage
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)

                    bau.EndAus_SpezialVentilMatZube = -1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when AusWert is found among the List2_1 entries and AusMark is -1, and returns -1
    ''' in every other case, including an empty list.
    ''' </summary>
    Private Function AuswertenManuellesZubehoer(ByVal AusWert As String, ByVal AusMark As Int32, Optional ByVal woher As String = "") As Int32
        Dim Irc As Int32
        Dim iRead As Int32
        Dim AktZubehoer As String
        Dim Meldung As String

        Utility_ErrPos = "01:AuswertenManuellesZubehoer"

        woher = Trim(woher.ToUpper)

        Irc = -1

        ' Padding with five spaces and then cutting to five characters brings AusWert to the same
        ' form as the list prefixes. "AB" becomes "AB", and "ABCDEFG" becomes "ABCDE".
        AusWert = AusWert & Space(5)
        AusWert = Trim(Mid(AusWert, 1, 5))

        For iRead = 0 To List2_1.Items.Count - 1
            ' AusMark is tested inside the loop. For any value other than -1 the loop finds
            ' nothing and the result stays -1.
            If AusMark = -1 Then 'markiert
                AktZubehoer = Trim(Mid(List2_1.Items(iRead).ToString, 1, 5))
                If AktZubehoer = AusWert Then
                    Meldung = MDIALOG(34, 43)
                    ' UTILITYStringReplace receives "#" and the searched value, so that the value
                    ' is put into the message text held in Meldung.
                    UTILITYStringReplace("#", AusWert, Meldung)

                    Irc = 0
                    Utility_Titel = UDIALOG(0, 0)
                    Utility_Meldung = Meldung
                    Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)

                    ' Only the first matching entry produces a message and sets the result to 0.
                    Exit For
                End If
            End If
        Next

        AuswertenManuellesZubehoer = Irc
    End Function

    ''' <summary>
    ''' Sets bau.EndAus_sdin_special_faltenbalg to -1 when a bellows valve's outlet pressure is
    ''' above the allowed burst pressure. The limit is the burst pressure times a factor that A_FALT
    ''' derives from temperature and material group.
    ''' </summary>
    Private Sub FaltenbalgAbminderung()
        Dim iRead As Int32
        Dim ipos As Int32
        Dim Tdruck As Single
        Dim aktG As String = ""
        Dim aktwcode As String = ""
        Dim maxBerst As Single
        Dim Eindruck As Single
        Dim iFaltenbalg As Int32
        Dim psv As Single
        Dim Fehler As Int32
        Dim aktMaterial As String = ""

        Utility_ErrPos = "01:FaltenbalgAbminderung"

        'Temperatur
        BestimmteWerteAufbereiten("", Tdruck)
        ' The temperature is converted from Celsius to Kelvin before A_FALT uses it, for example
        ' 200 becomes 473.15.
        Tdruck = Tdruck + 273.15

        Eindruck = bau.form9_ueberdruck_austritt
        maxBerst = bau.form9_pamax_b_20 'Berstdruck

        'Wandstärke bestimmen, welche maßgeblich ist
        iFaltenbalg = CType(Val(bau.EndAus_MatCode), Int32)
        ' iAnsi selects the material table. For any value other than 0 or -1, aktwcode stays
        ' empty, and then no material group can match.
        If iAnsi = 0 Then
            aktwcode = sdin_wcode(CType(Val(iFaltenbalg), Int32), 4)
        End If

        If iAnsi = -1 Then
            aktwcode = sdin_wcode_ANSI(CType(Val(iFaltenbalg), Int32), 4)
        End If

        'Materialnummer erstellen
        For iRead = 0 To UBound(sdin_material_faltenbalg)
            'Freigabegruppe aus Material 2. Tabelle
            ipos = InStr(sdin_material_faltenbalg(iRead), "|")
            aktMaterial = Trim(Mid(sdin_material_faltenbalg(iRead), 1, ipos - 1))

            'Ob aktueller Faltenbalg im Bezugsmaterial vorhanden ist
            If InStr(aktwcode, aktMaterial) > 0 Then
                aktG = sdin_material_faltenbalg(iRead)
            End If
        Next iRead

        ' The flag is reset before the valve type check, so valves without hood type "B" always
        ' leave here with a flag of 0.
        bau.EndAus_sdin_special_faltenbalg = 0
        If Trim(bau.form1_VentilHaube) <> "B" Then
            'Einfache Ventilausführung
            Exit Sub
        End If

        'erlaubter Berstdruck bestimmen
        Call A_FALT(Tdruck, aktG, psv, Fehler)
        If Fehler = 0 Then
            ' With psv 0.8 and burst pressure 50, the limit is 40. An outlet pressure of 45 sets
            ' the flag and shows the warning.
            If Eindruck > (psv * maxBerst) Then 'Berstdruck entspricht nicht den Vorschriften
                bau.EndAus_sdin_special_faltenbalg = -1
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(34, 51)
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
            End If
        Else
            'Maximaltemperatur wurde überschritten
            aktMaterial = MDIALOG(34, 100)
            ' The material code is inserted into the message in place of "#". The flag stays 0 in
            ' this branch.
            UTILITYStringReplace("#", Trim(aktwcode), aktMaterial)
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = aktMaterial
            Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
        End If
    End Sub


    ''' <summary>
    ''' Draws a List2_0 entry in red when List2_0a holds an entry that starts with the same text,
    ''' because FindString matches by prefix without regard to case. Other entries are drawn in
    ''' black, or in white when selected.
    ''' </summary>
    Private Sub List2_0_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles List2_0.DrawItem
        Dim AktItem As String
        Dim indexTab As Int32
        Dim FarbeBack As System.Drawing.Brush = System.Drawing.Brushes.Black
        Dim FarbeCode As Int32

        List2_0.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        e.DrawBackground()
        ' The background is drawn before this exit, so an empty list still gets its area cleared.
        If e.Index < 0 Then Exit Sub

        AktItem = List2_0.Items(e.Index).ToString
        indexTab = List2_0a.FindString(AktItem)

        FarbeCode = 0
        If indexTab >= 0 Then
            'Markierte -> Rot
            FarbeBack = System.Drawing.Brushes.Red
            FarbeCode = -1
        End If

        ' Selection turns normal text white, which stays readable on the selection background. Red
        ' entries stay red, so a marked entry can still be told apart while it is selected.
        If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
            FarbeBack = System.Drawing.Brushes.White
            If FarbeCode = -1 Then
                'Markierte -> Rot
                FarbeBack = System.Drawing.Brushes.Red
            End If
        End If

        e.Graphics.DrawString(CStr(List2_0.Items(e.Index)), e.Font, FarbeBack, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Works like the List2_0 drawing, but checks List2_1 entries against List2_1a.
    ''' </summary>
    Private Sub List2_1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles List2_1.DrawItem
        Dim AktItem As String
        Dim indexTab As Int32
        Dim FarbeBack As System.Drawing.Brush = System.Drawing.Brushes.Black
        Dim FarbeCode As Int32

        List2_1.DrawMode = Windows.Forms.DrawMode.OwnerDrawFixed
        e.DrawBackground()
        If e.Index < 0 Then Exit Sub

        AktItem = List2_1.Items(e.Index).ToString
        indexTab = List2_1a.FindString(AktItem)

        FarbeCode = 0
        If indexTab >= 0 Then
            'Markierte -> Rot
            FarbeBack = System.Drawing.Brushes.Red
            FarbeCode = -1
        End If

        If ((e.State And DrawItemState.Selected) = DrawItemState.Selected) Then
            FarbeBack = System.Drawing.Brushes.White
            If FarbeCode = -1 Then
                'Markierte -> Rot
                FarbeBack = System.Drawing.Brushes.Red
            End If
        End If

        e.Graphics.DrawString(CStr(List2_1.Items(e.Index)), e.Font, FarbeBack, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' All the listed option buttons, checkboxes and lists share this handler, so Enter behaves the
    ''' same way across the form.
    ''' </summary>
    Private Sub option1_0_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
                                                                    option1_0.KeyPress,
                                                                    option1_1.KeyPress,
                                                    Check1.KeyPress,
                                                    Check2.KeyPress,
                                                    List1_0.KeyPress,
                                                    List1_1.KeyPress,
                                                    List1_2.KeyPress,
                                                    List2_0.KeyPress,
                                                    List2_1.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key as handled stops the control's own Enter processing. A Tab is then
            ' sent, so focus moves to the next control in tab order.
            e.Handled = True
            System.Windows.Forms.SendKeys.SendWait("{TAB}")       'Sende TAB
        Else
        End If

    End Sub

End Class
