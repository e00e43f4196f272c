Option Strict Off
Option Explicit On

'----------------------------------------------------------------------------------------------
' vdaten1: Prüfungen der Zubehör- und Materialauswahl (Zubehörbezeichnung, Spezialventil,
' manuelles Zubehör, Faltenbalg). Wie sdaten8.8/.9.vb und sdindaten1.10.vb, Texte aus MDIALOG(39, ..).
'----------------------------------------------------------------------------------------------
Partial Public Class vdaten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the LabelZube captions: selected List2_1 keys first, then keys from manual fields
    ''' that are enabled and checked. With two entries selected, C2_0 and C2_1 are unchecked and
    ''' disabled, and a checked Text2_2 fills LabelZube3.
    ''' </summary>
    Private Sub zube_ventilbez()
        Dim iindex As Integer
        Dim ibuffer As String = ""
        Dim iselindex As Integer
        Dim c_temp As CheckBox = Nothing
        Dim t_temp As TextBox = Nothing
        Dim l_temp As Label = Nothing

        Utility_ErrPos = "01:zube_ventilbez"

        ' Cleared first, since ZubeLabelSetzen fills only empty labels.
        LabelZube1.Text = ""
        LabelZube2.Text = ""
        LabelZube3.Text = ""
        LabelZube4.Text = ""
        LabelZube5.Text = ""
        LabelZube6.Text = ""
        LabelZube7.Text = ""
        LabelZube8.Text = ""

        'markierte Listeneinträge, dann die manuellen Einträge in die nächsten freien Labels
        iselindex = 0
        For iindex = 0 To List2_1.Items.Count - 1
            If List2_1.GetSelected(iindex) = True Then
                iselindex = iselindex + 1
                ZubeLabelSetzen(Trim$(Mid(List2_1.Items(iindex).ToString, 1, 5)))
            End If
        Next iindex

        Utility_ErrPos = "02:zube_ventilbez"
        'die ersten N manuellen Felder sind durch die Listenauswahl belegt
        For iindex = 0 To 7
            ZubeFeld(iindex, c_temp, t_temp)
            ' Re-enabled on every run, so deselecting list entries frees the fields again.
            c_temp.Enabled = True
            If iindex < iselindex Then
                ' Unchecked so that the third loop ignores text left in a field now taken by a
                ' list selection.
                c_temp.Checked = False
                c_temp.Enabled = False
            End If
        Next iindex

        Utility_ErrPos = "03:zube_ventilbez"
        For iindex = 0 To 7
            ZubeFeld(iindex, c_temp, t_temp)
            If c_temp.Enabled = True And c_temp.Checked = True Then
                ZubeLabelSetzen(Trim$(Mid(t_temp.Text, 1, 5)))
            End If
        Next iindex

    End Sub

    ''' <summary>
    ''' An index outside 0..7 leaves both ByRef arguments unchanged.
    ''' </summary>
    Private Sub ZubeFeld(ByVal iindex As Integer, ByRef c_temp As CheckBox, ByRef t_temp As TextBox)
        If iindex = 0 Then c_temp = C2_0 : t_temp = Text2_0
        If iindex = 1 Then c_temp = C2_1 : t_temp = Text2_1
        If iindex = 2 Then c_temp = C2_2 : t_temp = Text2_2
        If iindex = 3 Then c_temp = C2_3 : t_temp = Text2_3
        If iindex = 4 Then c_temp = C2_4 : t_temp = Text2_4
        If iindex = 5 Then c_temp = C2_5 : t_temp = Text2_5
        If iindex = 6 Then c_temp = C2_6 : t_temp = Text2_6
        If iindex = 7 Then c_temp = C2_7 : t_temp = Text2_7
    End Sub

    ''' <summary>
    ''' Beyond eight filled labels the value is dropped without notice.
    ''' </summary>
    Private Sub ZubeLabelSetzen(ByVal ibuffer As String)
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
    End Sub

    ''' <summary>
    ''' Trims and pads the number in place. "AB.CD", with its dot in third position, becomes "
    ''' AB.CD", and "1234567" becomes "12345 67"; blank input stays as it is.
    ''' </summary>
    Private Sub zube_syntax(ByRef SWert As String)
        Dim pos As Integer
        Dim Y As String = ""

        Utility_ErrPos = "01:zube_syntax"

        If Trim(SWert) = "" Then Exit Sub

        Y = Trim(SWert)
        pos = InStr(Y, ".", CompareMethod.Binary)
        If pos = 3 Then Y = " " + Y
        If Len(Y) > 6 Then
            If Mid(Y, 6, 1) <> " " Then
                Y = Mid(Y, 1, 5) + " " + Mid(Y, 6)
            End If
        End If

        SWert = Y
    End Sub

    ''' <summary>
    ''' Acts only for the special valve selection and a non-empty List2_0a. Its first match shows a
    ''' notice from MDIALOG(39, 64) and sets the flag; the flag is never reset here.
    ''' </summary>
    Private Sub AuswertenSpezialVentilMaterial()
        Dim ikontrolle As Integer
        Dim ivm As String = ""
        Dim ib_mq As String = ""

        Utility_ErrPos = "01:AuswertenSpezialVentilMaterial"
        'nur aus dem Hauptmenue unter spezieller Ventilauswahl
        If bau.form2_BereichSpezial <> -1 Then Exit Sub
        If List2_0a.Items.Count < 1 Then Exit Sub

        ivm = bau.EndAus_MatCode
        For ikontrolle = 0 To List2_0a.Items.Count - 1
            ib_mq = Mid(List2_0a.Items(ikontrolle).ToString, 1, 2)
            If Trim(ivm) = Trim(ib_mq) Then
                Utility_Titel = UDIALOG(0, 1)
                Utility_Meldung = MDIALOG(39, 64) & ivm
                Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                bau.EndAus_SpezialVentilMatZube = -1
                Exit For
            End If
        Next ikontrolle

    End Sub

    ''' <summary>
    ''' Every accessory number is checked against every List2_1a key, showing a notice per match;
    ''' the flag is only ever set to -1.
    ''' </summary>
    Private Sub AuswertenSpezialVentilZubehoer()
        Dim ialletypen As Integer
        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        Utility_ErrPos = "01:AuswertenSpezialVentilZubehoer"
        If bau.form2_BereichSpezial <> -1 Then Exit Sub
        If List2_1a.Items.Count < 1 Then Exit Sub

        For ialletypen = 1 To 8
            If ialletypen = 1 Then ibuffer = bau.EndAus_ZubehoerNummer1
            If ialletypen = 2 Then ibuffer = bau.EndAus_ZubehoerNummer2
            If ialletypen = 3 Then ibuffer = bau.EndAus_ZubehoerNummer3
            If ialletypen = 4 Then ibuffer = bau.EndAus_ZubehoerNummer4
            If ialletypen = 5 Then ibuffer = bau.EndAus_ZubehoerNummer5
            If ialletypen = 6 Then ibuffer = bau.EndAus_ZubehoerNummer6
            If ialletypen = 7 Then ibuffer = bau.EndAus_ZubehoerNummer7
            If ialletypen = 8 Then ibuffer = bau.EndAus_ZubehoerNummer8

            For iindex = 0 To List2_1a.Items.Count - 1
                ib_mq = Mid(List2_1a.Items(iindex).ToString, 1, 5)
                If Trim(ibuffer) = Trim(ib_mq) Then
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(39, 49) & ibuffer
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                    bau.EndAus_SpezialVentilMatZube = -1
                End If
            Next iindex
        Next ialletypen

    End Sub

    '----------------------------------------------------------------------------------------------
    ' -1 = kein Konflikt, 0 = die manuell eingegebene (AusMark = -1) Nummer steht schon in List2_1.
    '----------------------------------------------------------------------------------------------
    Private Function AuswertenManuellesZubehoer(ByVal AusWert As String, ByVal AusMark As Integer, Optional ByVal woher As String = "") As Integer
        Dim iindex As Integer
        Dim ib_mq As String = ""
        Dim ibuffer As String = ""

        Utility_ErrPos = "01:AuswertenManuellesZubehoer"
        woher = Trim(woher.ToUpper)
        AuswertenManuellesZubehoer = -1

        ' Reduced to the trimmed first five characters, the List2_1 key form.
        AusWert &= Space(5)
        AusWert = Trim(Mid(AusWert, 1, 5))

        ' Compares only when the adjacent checkbox is checked (AusMark = -1); otherwise -1 is
        ' returned.
        If AusMark <> -1 Then Exit Function
        For iindex = 0 To List2_1.Items.Count - 1
            ib_mq = Trim(Mid(List2_1.Items(iindex).ToString, 1, 5))
            If ib_mq = AusWert Then
                ibuffer = MDIALOG(39, 43)
                ' Returning 0 makes the caller's Validating cancel after the critical message.
                Call UTILITYStringReplace("#", AusWert, ibuffer)
                AuswertenManuellesZubehoer = 0
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = ibuffer
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
                Exit For
            End If
        Next iindex

    End Function

    '----------------------------------------------------------------------------------------------
    ' Faltenbalg: zulässiger Gegendruck = Abminderungsfaktor (A_FALT, Temperatur) * Berstdruck bei
    ' 20 °C; darüber ist ein Faltenbalg in Sonderausführung nötig (EndAus_vse_special_faltenbalg = -1).
    ' Serie VSE: Haube "5" = Balg, Balg-Werkstoff in v_wcode(.., 8).
    '----------------------------------------------------------------------------------------------
    Private Sub FaltenbalgAbminderung()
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
        ' Celsius to kelvin: 20 °C gives 293.15.
        ipar1 = CSng(ipar1 + 273.15)

        ideltap_max_abminderung = bau.form9_ueberdruck_austritt
        special_pamax_b_20 = bau.form9_pamax_b_20

        ' A non-numeric code gives row 0; column 8 of v_wcode holds the bellows material name
        ' searched below.
        vormat = CInt(Val(bau.EndAus_MatCode))
        voll_ventil = v_wcode(vormat, 8)

        ' The last matching table entry wins; without a match F_pru stays empty.
        For azscher_idex = 0 To UBound(v_material_faltenbalg)
            zposi = InStr(v_material_faltenbalg(azscher_idex), "|")
            ibuffer = Trim$(Mid$(v_material_faltenbalg(azscher_idex), 1, zposi - 1))
            If InStr(voll_ventil, ibuffer) > 0 Then
                F_pru = v_material_faltenbalg(azscher_idex)
            End If
        Next azscher_idex

        ' Reset first, so any path without the limit being exceeded leaves 0.
        bau.EndAus_vse_special_faltenbalg = 0

        ' Only hood "5" runs the check.
        If Trim$(bau.form1_VentilHaube) = "5" Then
            Call A_FALT(ipar1, F_pru, ideltap, ierror)
            If ierror = 0 Then
                ' Example: ideltap 0.5 and pamax_b_20 of 16 allow 8; an outlet overpressure of 8.5
                ' sets the flag, while 8 does not.
                If ideltap_max_abminderung > (ideltap * special_pamax_b_20) Then
                    'abminderung gegeben
                    bau.EndAus_vse_special_faltenbalg = -1
                    Utility_Titel = UDIALOG(0, 1)
                    Utility_Meldung = MDIALOG(39, 51)
                    Utility_Antwort = MsgBox(Utility_Meldung, vbInformation, Utility_Titel)
                End If
            Else
                ' On an A_FALT error the flag stays 0, and the message names the material through
                ' "#".
                itext = MDIALOG(39, 100)
                Call UTILITYStringReplace("#", Trim(voll_ventil), itext)
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = itext
                Utility_Antwort = MsgBox(Utility_Meldung, vbCritical, Utility_Titel)
            End If
        End If

    End Sub

End Class
