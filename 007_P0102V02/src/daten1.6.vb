' Copies the state of the daten1 form's controls into the shared GlobalBufferV2.bau record in one
' pass, so that later code can work from that record. Text boxes are handed to WertAuslesen, and
' radio buttons and the check box are stored as booleans. List box entries are split at a "|" into
' a text part and a numeric code taken from the four characters after it. The chosen norm (DIN or
' ASTM) decides which list box supplies each connection text, and the left connection text is
' stored before the right side, since one right option copies it. The EN flags for both sides are
' derived last from those stored texts and then matched between the sides.
Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic

Imports System.Runtime.InteropServices
Imports System.Drawing.Printing

Imports System.Security.Permissions

Imports DatenLibrary
Imports ADLabelEx
Imports ADLabelEx.cls_crypt

Partial Public Class daten1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills GlobalBufferV2.bau from top to bottom, and the order matters. form2_Norm is set from
    ''' the radio buttons before any connection list is chosen by it. The left connection text is
    ''' stored before the right side can copy it.
    ''' </summary>
    Public Sub Auslesen(Optional ByVal woher As String = "")
        ' A statement that throws is skipped and reading carries on with the next statement.
        ' Examples are ToString on a list box with no selected item, or a Substring that runs past
        ' the end of the item. One failing control therefore does not stop the remaining fields
        ' from being read.
        On Error Resume Next

        ' Stores a position label in the shared Utility_ErrPos field before any reading starts.
        Utility_ErrPos = "01:Auslesen"

        woher = woher.ToUpper

        ' Each call pairs one text box with its GlobalBufferV2.bau field; the conversion itself
        ' happens inside WertAuslesen.
        WertAuslesen(Text1_0, GlobalBufferV2.bau.form2_temp)
        WertAuslesen(Text1_1, GlobalBufferV2.bau.form2_druck)
        WertAuslesen(Text1_2, GlobalBufferV2.bau.form2_EAussenD)
        WertAuslesen(Text1_3, GlobalBufferV2.bau.form2_EInnenD)
        WertAuslesen(Text1_4, GlobalBufferV2.bau.form2_EWandst)
        WertAuslesen(Text1_5, GlobalBufferV2.bau.form2_AAussenD)
        WertAuslesen(Text1_6, GlobalBufferV2.bau.form2_AInnenD)
        WertAuslesen(Text1_7, GlobalBufferV2.bau.form2_AWandst)

        WertAuslesen(Text1_8, GlobalBufferV2.bau.form2_Dichte)
        WertAuslesen(Text1_9, GlobalBufferV2.bau.form2_Massenstrom)
        WertAuslesen(Text1_10, GlobalBufferV2.bau.form2_Betriebstemp)
        WertAuslesen(Text1_11, GlobalBufferV2.bau.form2_Betriebsdruck)

        ' Both radio states are kept. form2_Norm becomes "DIN" or "ASTM" from whichever is checked
        ' and keeps its earlier value if neither is. This value later picks the list boxes used
        ' for the connections.
        GlobalBufferV2.bau.form2_iwstnrnorm(0) = RB1_0.Checked
        GlobalBufferV2.bau.form2_iwstnrnorm(1) = RB1_1.Checked
        If GlobalBufferV2.bau.form2_iwstnrnorm(0) = True Then
            GlobalBufferV2.bau.form2_Norm = "DIN"
        Else
            If GlobalBufferV2.bau.form2_iwstnrnorm(1) = True Then
                GlobalBufferV2.bau.form2_Norm = "ASTM"
            End If
        End If

        ' List items hold a text and a code separated by "|". The code is the four characters
        ' after the pipe, trimmed and passed through Val; the text is everything before the pipe,
        ' trimmed. Example: for "ABC | 12 " the pipe is at index 4, Substring(5, 4) gives " 12 ",
        ' Trim gives "12" and Val gives 12, while form2_wstnr(0) becomes "ABC". The code is reset
        ' to 0 first, so an item without a pipe leaves 0. form2_wstnr(0) is not reset.
        GlobalBufferV2.bau.form2_iwstnr(0) = 0
        Dim s As String

        s = LB1_0.SelectedItem.ToString
        Dim temp As Int32 = s.IndexOf("|")
        If temp >= 0 Then
            ' Val reads only the leading number, so a code field such as "7a" yields 7 and a
            ' non-numeric one yields 0.
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_iwstnr(0) = Val(s)
            ' s now holds the code part, so the item is read again to get the text before the
            ' pipe.
            s = LB1_0.SelectedItem.ToString
            s = Trim(s.Substring(0, temp))
            GlobalBufferV2.bau.form2_wstnr(0) = s
        End If

        GlobalBufferV2.bau.form2_100000std = CB1_0.Checked

        ' Same split as the first material list, filling the second entry of form2_iwstnr and
        ' form2_wstnr.
        GlobalBufferV2.bau.form2_iwstnr(1) = 0
        s = LB1_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_iwstnr(1) = Val(s)
            s = LB1_1.SelectedItem.ToString
            s = Trim(s.Substring(0, temp))
            GlobalBufferV2.bau.form2_wstnr(1) = s
        End If

        ' Only the code is taken from this list; its text part is not stored.
        GlobalBufferV2.bau.form2_itabtyp = 0
        s = LB1_2.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_itabtyp = Val(s)
        End If

        GlobalBufferV2.bau.form2_iausleg(0) = RB2_0.Checked
        GlobalBufferV2.bau.form2_iausleg(1) = RB2_1.Checked

        ' Here the text before the pipe is numeric too. form2_ids_druckstufe gets the code and
        ' form2_ds_druckstufe gets Val of the text. Without a pipe both keep their reset values, 0
        ' and 3.0E+33.
        GlobalBufferV2.bau.form2_ids_druckstufe = 0
        GlobalBufferV2.bau.form2_ds_druckstufe = 3.0E+33
        s = LB2_0.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ids_druckstufe = Val(s)
            s = LB2_0.SelectedItem.ToString
            s = Trim(s.Substring(0, temp))
            GlobalBufferV2.bau.form2_ds_druckstufe = Val(s)
        End If

        ' Same pattern for the class list, with the same two reset values.
        GlobalBufferV2.bau.form2_ids_class = 0
        GlobalBufferV2.bau.form2_ds_class = 3.0E+33
        s = LB2_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ids_class = Val(s)
            s = LB2_1.SelectedItem.ToString
            s = Trim(s.Substring(0, temp))
            GlobalBufferV2.bau.form2_ds_class = Val(s)
        End If

        ' The six left connection options are stored in order. The If chain below acts on the
        ' first checked index and ignores any later ones.
        GlobalBufferV2.bau.form2_ianschlussL(0) = RB3_0.Checked
        GlobalBufferV2.bau.form2_ianschlussL(1) = RB3_1.Checked
        GlobalBufferV2.bau.form2_ianschlussL(2) = RB3_2.Checked
        GlobalBufferV2.bau.form2_ianschlussL(3) = RB3_3.Checked
        GlobalBufferV2.bau.form2_ianschlussL(4) = RB3_4.Checked
        GlobalBufferV2.bau.form2_ianschlussL(5) = RB3_5.Checked

        ' lbor is pointed at the list box that holds the connection text for the checked option
        ' and the current norm: DIN uses the first list of each pair, ASTM the second.
        Dim lbor As ListBox
        ' Options 0 and 5 carry no list text, so the text is cleared. Options 1 to 4 take the
        ' trimmed text before the pipe from the LB3, LB4, LB5 or LB6 pair respectively.
        If GlobalBufferV2.bau.form2_ianschlussL(0) = True Then
            GlobalBufferV2.bau.form2_anschlusstextL = ""
        Else
            If GlobalBufferV2.bau.form2_ianschlussL(1) = True Then
                GlobalBufferV2.bau.form2_anschlusstextL = ""
                ' If form2_Norm is neither "DIN" nor "ASTM", neither assignment runs and lbor
                ' keeps whatever it held before.
                If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB3_0
                If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB3_1
                s = lbor.SelectedItem.ToString
                temp = s.IndexOf("|")
                If temp >= 0 Then
                    s = Trim(s.Substring(0, temp))
                    GlobalBufferV2.bau.form2_anschlusstextL = s
                End If
                ' For DIN, option 1 counts as EN only when its text starts with "EN", which is
                ' what Mid of the first two characters tests. Option 4 further down uses InStr and
                ' accepts "EN" anywhere. Both flags are cleared again further down before being
                ' rebuilt.
                If GlobalBufferV2.bau.form2_Norm = "DIN" Then
                    If Mid(GlobalBufferV2.bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then GlobalBufferV2.bau.form2_NormENL = "EN"
                End If
            Else
                If GlobalBufferV2.bau.form2_ianschlussL(2) = True Then
                    GlobalBufferV2.bau.form2_anschlusstextL = ""
                    If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB4_0
                    If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB4_1
                    s = lbor.SelectedItem.ToString
                    temp = s.IndexOf("|")
                    If temp >= 0 Then
                        s = Trim(s.Substring(0, temp))
                        GlobalBufferV2.bau.form2_anschlusstextL = s
                    End If
                Else
                    If GlobalBufferV2.bau.form2_ianschlussL(3) = True Then
                        GlobalBufferV2.bau.form2_anschlusstextL = ""
                        If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB5_0
                        If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB5_1
                        s = lbor.SelectedItem.ToString
                        temp = s.IndexOf("|")
                        If temp >= 0 Then
                            s = Trim(s.Substring(0, temp))
                            GlobalBufferV2.bau.form2_anschlusstextL = s
                        End If
                    Else
                        If GlobalBufferV2.bau.form2_ianschlussL(4) = True Then
                            GlobalBufferV2.bau.form2_anschlusstextL = ""
                            If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB6_0
                            If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB6_1
                            s = lbor.SelectedItem.ToString
                            temp = s.IndexOf("|")
                            If temp >= 0 Then
                                s = Trim(s.Substring(0, temp))
                                GlobalBufferV2.bau.form2_anschlusstextL = s
                            End If
                            If GlobalBufferV2.bau.form2_Norm = "DIN" Then
                                If InStr(GlobalBufferV2.bau.form2_anschlusstextL, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENL = "EN"
                            End If
                        Else
                            If GlobalBufferV2.bau.form2_ianschlussL(5) = True Then
                                GlobalBufferV2.bau.form2_anschlusstextL = ""
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The right side has seven options. The first six mirror the left side using the
        ' LB3_2/LB3_3 to LB6_2/LB6_3 lists, and option 6 has no list of its own.
        GlobalBufferV2.bau.form2_ianschlussR(0) = RB4_0.Checked
        GlobalBufferV2.bau.form2_ianschlussR(1) = RB4_1.Checked
        GlobalBufferV2.bau.form2_ianschlussR(2) = RB4_2.Checked
        GlobalBufferV2.bau.form2_ianschlussR(3) = RB4_3.Checked
        GlobalBufferV2.bau.form2_ianschlussR(4) = RB4_4.Checked
        GlobalBufferV2.bau.form2_ianschlussR(5) = RB4_5.Checked
        GlobalBufferV2.bau.form2_ianschlussR(6) = RB4_6.Checked

        If GlobalBufferV2.bau.form2_ianschlussR(0) = True Then
            GlobalBufferV2.bau.form2_anschlusstextR = ""
        Else
            If GlobalBufferV2.bau.form2_ianschlussR(1) = True Then
                GlobalBufferV2.bau.form2_anschlusstextR = ""
                If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB3_2
                If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB3_3
                s = lbor.SelectedItem.ToString
                temp = s.IndexOf("|")
                If temp >= 0 Then
                    s = Trim(s.Substring(0, temp))
                    GlobalBufferV2.bau.form2_anschlusstextR = s
                End If
                If GlobalBufferV2.bau.form2_Norm = "DIN" Then
                    If Mid(GlobalBufferV2.bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then GlobalBufferV2.bau.form2_NormENR = "EN"
                End If
            Else
                If GlobalBufferV2.bau.form2_ianschlussR(2) = True Then
                    GlobalBufferV2.bau.form2_anschlusstextR = ""
                    If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB4_2
                    If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB4_3
                    s = lbor.SelectedItem.ToString
                    temp = s.IndexOf("|")
                    If temp >= 0 Then
                        s = Trim(s.Substring(0, temp))
                        GlobalBufferV2.bau.form2_anschlusstextR = s
                    End If
                Else
                    If GlobalBufferV2.bau.form2_ianschlussR(3) = True Then
                        GlobalBufferV2.bau.form2_anschlusstextR = ""
                        If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB5_2
                        If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB5_3
                        s = lbor.SelectedItem.ToString
                        temp = s.IndexOf("|")
                        If temp >= 0 Then
                            s = Trim(s.Substring(0, temp))
                            GlobalBufferV2.bau.form2_anschlusstextR = s
                        End If
                    Else
                        If GlobalBufferV2.bau.form2_ianschlussR(4) = True Then
                            GlobalBufferV2.bau.form2_anschlusstextR = ""
                            If GlobalBufferV2.bau.form2_Norm = "DIN" Then lbor = LB6_2
                            If GlobalBufferV2.bau.form2_Norm = "ASTM" Then lbor = LB6_3
                            s = lbor.SelectedItem.ToString
                            temp = s.IndexOf("|")
                            If temp >= 0 Then
                                s = Trim(s.Substring(0, temp))
                                GlobalBufferV2.bau.form2_anschlusstextR = s
                            End If
                            If GlobalBufferV2.bau.form2_Norm = "DIN" Then
                                If InStr(GlobalBufferV2.bau.form2_anschlusstextR, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENR = "EN"
                            End If
                        Else
                            If GlobalBufferV2.bau.form2_ianschlussR(5) = True Then
                                GlobalBufferV2.bau.form2_anschlusstextR = ""
                            Else
                                If GlobalBufferV2.bau.form2_ianschlussR(6) = True Then
                                    ' Option 6 copies the left connection text as it stands, which
                                    ' is why the left side is read first. A cleared left text
                                    ' gives a cleared right text.
                                    GlobalBufferV2.bau.form2_anschlusstextR = GlobalBufferV2.bau.form2_anschlusstextL
                                    If GlobalBufferV2.bau.form2_Norm = "DIN" Then
                                        If InStr(GlobalBufferV2.bau.form2_anschlusstextR, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENR = "EN"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Both EN flags are cleared here and rebuilt only from the stored option flags and texts,
        ' replacing whatever the chains above set. Outside DIN they stay empty.
        GlobalBufferV2.bau.form2_NormENL = ""
        GlobalBufferV2.bau.form2_NormENR = ""
        ' Left side: option 1 needs the text to start with "EN", and option 4 needs "EN" anywhere.
        ' Example: the text "ABEN" sets the flag under option 4, since InStr returns 3. It does
        ' not set it under option 1, since the first two characters are "AB". Options 0, 2, 3 and
        ' 5 never set the flag here.
        If GlobalBufferV2.bau.form2_Norm = "DIN" Then
            If GlobalBufferV2.bau.form2_ianschlussL(0) = True Then
            Else
                If GlobalBufferV2.bau.form2_ianschlussL(1) = True Then
                    If Mid(GlobalBufferV2.bau.form2_anschlusstextL, 1, Len("EN")) = "EN" Then GlobalBufferV2.bau.form2_NormENL = "EN"
                Else
                    If GlobalBufferV2.bau.form2_ianschlussL(2) = True Then
                    Else
                        If GlobalBufferV2.bau.form2_ianschlussL(3) = True Then
                        Else
                            If GlobalBufferV2.bau.form2_ianschlussL(4) = True Then
                                If InStr(GlobalBufferV2.bau.form2_anschlusstextL, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENL = "EN"
                            Else
                                If GlobalBufferV2.bau.form2_ianschlussL(5) = True Then
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The right side follows the same rules. Option 6, holding the copied left text, is tested
        ' with InStr, so "EN" anywhere in the copy counts even when the left side itself used
        ' option 1.
        If GlobalBufferV2.bau.form2_Norm = "DIN" Then
            If GlobalBufferV2.bau.form2_ianschlussR(0) = True Then
            Else
                If GlobalBufferV2.bau.form2_ianschlussR(1) = True Then
                    If Mid(GlobalBufferV2.bau.form2_anschlusstextR, 1, Len("EN")) = "EN" Then GlobalBufferV2.bau.form2_NormENR = "EN"
                Else
                    If GlobalBufferV2.bau.form2_ianschlussR(2) = True Then
                    Else
                        If GlobalBufferV2.bau.form2_ianschlussR(3) = True Then
                        Else
                            If GlobalBufferV2.bau.form2_ianschlussR(4) = True Then
                                If InStr(GlobalBufferV2.bau.form2_anschlusstextR, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENR = "EN"
                            Else
                                If GlobalBufferV2.bau.form2_ianschlussR(5) = True Then
                                Else
                                    If GlobalBufferV2.bau.form2_ianschlussR(6) = True Then
                                        If InStr(GlobalBufferV2.bau.form2_anschlusstextR, "EN") > 0 Then GlobalBufferV2.bau.form2_NormENR = "EN"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' When only the left side is EN, the right side takes the flag too if its option is 0 or
        ' 3; other options leave the sides different. Example: left option 1 with a text starting
        ' "EN" and right option 3 give NormENL = "EN" and NormENR = "" at this point, so NormENR
        ' is set to "EN".
        If GlobalBufferV2.bau.form2_Norm = "DIN" Then
            If GlobalBufferV2.bau.form2_NormENL = "EN" And GlobalBufferV2.bau.form2_NormENR = "" Then
                If GlobalBufferV2.bau.form2_ianschlussR(0) = True Then
                    GlobalBufferV2.bau.form2_NormENR = "EN"

                Else
                    If GlobalBufferV2.bau.form2_ianschlussR(3) = True Then
                        GlobalBufferV2.bau.form2_NormENR = "EN"
                    End If
                End If
            Else
                ' Mirror case: the right side is EN and the left is empty, so left option 0 or 3
                ' takes the flag.
                If GlobalBufferV2.bau.form2_NormENL = "" And GlobalBufferV2.bau.form2_NormENR = "EN" Then

                    If GlobalBufferV2.bau.form2_ianschlussL(0) = True Then
                        GlobalBufferV2.bau.form2_NormENL = "EN"

                    Else
                        If GlobalBufferV2.bau.form2_ianschlussL(3) = True Then
                            GlobalBufferV2.bau.form2_NormENL = "EN"
                        End If
                    End If
                End If
            End If
        End If

        ' From here the code of every connection list is read, for both norms and both sides,
        ' whatever option or norm is active. The LB3 lists belong to option 1. Each code is reset
        ' to 0 first, so an item without a pipe leaves 0.
        GlobalBufferV2.bau.form2_din_iflanschL = 0
        s = LB3_0.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_iflanschL = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_iflanschL = 0
        s = LB3_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_iflanschL = Val(s)
        End If

        GlobalBufferV2.bau.form2_din_iflanschR = 0
        s = LB3_2.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_iflanschR = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_iflanschR = 0
        s = LB3_3.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_iflanschR = Val(s)
        End If

        ' Codes from the LB4 lists, the pair used for connection option 2.
        GlobalBufferV2.bau.form2_din_isendenormL = 0
        s = LB4_0.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_isendenormL = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_isendenormL = 0
        s = LB4_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_isendenormL = Val(s)
        End If

        GlobalBufferV2.bau.form2_din_isendenormR = 0
        s = LB4_2.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_isendenormR = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_isendenormR = 0
        s = LB4_3.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_isendenormR = Val(s)
        End If

        ' Codes from the LB5 lists, the pair used for connection option 3.
        GlobalBufferV2.bau.form2_din_inennweiteL = 0
        s = LB5_0.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_inennweiteL = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_inennweiteL = 0
        s = LB5_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_inennweiteL = Val(s)
        End If

        GlobalBufferV2.bau.form2_din_inennweiteR = 0
        s = LB5_2.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_inennweiteR = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_inennweiteR = 0
        s = LB5_3.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_inennweiteR = Val(s)
        End If

        ' Codes from the LB6 lists, the pair used for connection option 4.
        GlobalBufferV2.bau.form2_din_imuffeL = 0
        s = LB6_0.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_imuffeL = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_imuffeL = 0
        s = LB6_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_imuffeL = Val(s)
        End If

        GlobalBufferV2.bau.form2_din_imuffeR = 0
        s = LB6_2.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_din_imuffeR = Val(s)
        End If

        GlobalBufferV2.bau.form2_ansi_imuffeR = 0
        s = LB6_3.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ansi_imuffeR = Val(s)
        End If

        ' Both parts of the medium item are kept. The text is taken before s is overwritten with
        ' the code part, since both come from the same item string.
        GlobalBufferV2.bau.form2_imedium = 0
        GlobalBufferV2.bau.form2_mediumtext = ""
        s = LB7_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            GlobalBufferV2.bau.form2_mediumtext = Trim(s.Substring(0, temp))
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_imedium = Val(s)
        End If


        ' Only the code is stored for the construction list, reset to 0 first like the others.
        GlobalBufferV2.bau.form2_ikonstruktion = 0
        s = LB8_1.SelectedItem.ToString
        temp = s.IndexOf("|")
        If temp >= 0 Then
            s = Trim(s.Substring(temp + 1, 4))
            GlobalBufferV2.bau.form2_ikonstruktion = Val(s)
        End If

    End Sub

End Class
