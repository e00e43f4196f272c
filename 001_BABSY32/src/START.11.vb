' Matches fixed-width text records and plain strings against a space-separated search string on
' the START form. TextGefundenVAX cuts each record into 23 fields and returns them to the caller
' by reference. It then applies one of two rules. When no CB2_ check box is ticked, every word
' must appear somewhere in the joined record. When some boxes are ticked, each ticked field must
' contain at least one word. TextGefunden1 applies the all-words rule to one string, and both
' functions return -1 for a match, 0 otherwise and -1 for a blank search.
Partial Public Class START
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lesen is passed ByVal, so cutting it down inside the blank-search branch never changes the
    ''' caller's string. The 23 ByRef parameters are filled on both paths, so the caller gets the
    ''' parsed fields whether or not the record matches.
    ''' </summary>
    Private Function TextGefundenVAX(ByVal lesen As String, ByVal SuchText As String, ByRef KomPos As String, ByRef projekt As String,
                                    ByRef doku_nr As String, ByRef sempell_typ As String, ByRef spezifikation As String, ByRef kompos_auslte As String,
                                    ByRef kompos_ausldr As String, ByRef kompos_pruedr As String, ByRef besteller As String, ByRef kunden_typ As String,
                                    ByRef akz As String, ByRef owner As String, ByRef datlb As String, ByRef freigeber As String, ByRef datfr As String,
                                    ByRef sperrer As String, ByRef titel As String, ByRef bestell_kunde As String, ByRef anfor_stufe As String,
                                    ByRef pruefgruppe As String, ByRef werk_nr As String, ByRef nennweite As String, ByRef ordner As String) As Integer

        Dim T As Integer
        Dim lsuch As String = ""
        Dim lVergleich As String = ""
        Dim actpos As Integer
        Dim NrLanges As Integer
        Dim i, j, k, z As Integer
        Dim S As String = ""

        Utility_ErrPos = "01:TextGefundenVAX"

        ' 0 is the default no-match result. Only the blank search, a full word hit in whole-record
        ' mode or a hit in every ticked field overwrite it with -1.
        TextGefundenVAX = 0

        ' Keeps an uncut copy because the blank branch shortens lesen itself before slicing the
        ' fields.
        lsuch = lesen

        Utility_ErrPos = "02:TextGefundenVAX"
        ' A blank search accepts every record after filling the fields. KomPos keeps its original
        ' case here, while the search path below returns it uppercased.
        If Trim(SuchText) = "" Then
            ' KomPos is the first 32 characters, and the offsets below count from position 33 of
            ' the record. For example, projekt is record positions 33 to 62, titel runs from
            ' 314+32 = 346 to 413, and ordner is 495 to 498. A shorter record leaves the trailing
            ' fields empty, because Mid past the end returns an empty string.
            KomPos = Trim(Mid(lesen, 1, 32))
            lesen = Mid(lesen, 33)
            projekt = Trim(Mid(lesen, 1, 30))
            doku_nr = Trim(Mid(lesen, 31, 30))
            sempell_typ = Trim(Mid(lesen, 61, 30))
            spezifikation = Trim(Mid(lesen, 91, 30))
            kompos_auslte = Trim(Mid(lesen, 121, 7))
            kompos_ausldr = Trim(Mid(lesen, 128, 7))
            kompos_pruedr = Trim(Mid(lesen, 135, 7))
            besteller = Trim(Mid(lesen, 142, 30))
            kunden_typ = Trim(Mid(lesen, 172, 30))
            akz = Trim(Mid(lesen, 202, 30))
            owner = Trim(Mid(lesen, 232, 12))
            datlb = Trim(Mid(lesen, 244, 23))
            freigeber = Trim(Mid(lesen, 267, 12))
            datfr = Trim(Mid(lesen, 279, 23))
            sperrer = Trim(Mid(lesen, 302, 12))
            titel = Trim(Mid(lesen, 314, 68))
            bestell_kunde = Trim(Mid(lesen, 382, 30))
            anfor_stufe = Trim(Mid(lesen, 412, 7))
            pruefgruppe = Trim(Mid(lesen, 419, 7))
            werk_nr = Trim(Mid(lesen, 426, 30))
            nennweite = Trim(Mid(lesen, 456, 7))
            ordner = Trim(Mid(lesen, 463, 4))

            TextGefundenVAX = -1
            Exit Function
        End If


        Utility_ErrPos = "03:TextGefundenVAX"
        ' The search is uppercased once so that every InStr comparison below is case-insensitive.
        ' Its inner spaces are kept, because they separate the words.
        SuchText = UCase(Trim(SuchText))

        ' Same slicing as the blank branch. The only difference is that KomPos is uppercased, and
        ' the caller receives it in that form.
        KomPos = UCase(Trim(Mid(lsuch, 1, 32)))
        lsuch = Mid(lsuch, 33)
        projekt = Trim(Mid(lsuch, 1, 30))
        doku_nr = Trim(Mid(lsuch, 31, 30))
        sempell_typ = Trim(Mid(lsuch, 61, 30))
        spezifikation = Trim(Mid(lsuch, 91, 30))
        kompos_auslte = Trim(Mid(lsuch, 121, 7))
        kompos_ausldr = Trim(Mid(lsuch, 128, 7))
        kompos_pruedr = Trim(Mid(lsuch, 135, 7))
        besteller = Trim(Mid(lsuch, 142, 30))
        kunden_typ = Trim(Mid(lsuch, 172, 30))
        akz = Trim(Mid(lsuch, 202, 30))
        owner = Trim(Mid(lsuch, 232, 12))
        datlb = Trim(Mid(lsuch, 244, 23))
        freigeber = Trim(Mid(lsuch, 267, 12))
        datfr = Trim(Mid(lsuch, 279, 23))
        sperrer = Trim(Mid(lsuch, 302, 12))
        titel = Trim(Mid(lsuch, 314, 68))
        bestell_kunde = Trim(Mid(lsuch, 382, 30))
        anfor_stufe = Trim(Mid(lsuch, 412, 7))
        pruefgruppe = Trim(Mid(lsuch, 419, 7))
        werk_nr = Trim(Mid(lsuch, 426, 30))
        nennweite = Trim(Mid(lsuch, 456, 7))
        ordner = Trim(Mid(lsuch, 463, 4))


        Utility_ErrPos = "04:TextGefundenVAX"
        ' lVergleich is the whole record as one uppercase string, used by the no-checkbox mode.
        ' Only KomPos, projekt and doku_nr lose their spaces, so "DN 16" inside those fields
        ' matches "DN16". The fields are joined with no separator, so a word can hit text that
        ' spans two neighbouring fields. For example, projekt ending in "AB" and doku_nr starting
        ' with "12" lets "AB12" match.
        lVergleich = ""

        S = KomPos
        UTILITYStringReplace(" ", "", S)
        lVergleich = lVergleich & UCase(S)


        S = projekt
        UTILITYStringReplace(" ", "", S)
        lVergleich = lVergleich & UCase(S)

        S = doku_nr
        UTILITYStringReplace(" ", "", S)
        lVergleich = lVergleich & UCase(S)

        lVergleich = lVergleich & UCase(sempell_typ)
        lVergleich = lVergleich & UCase(spezifikation)
        lVergleich = lVergleich & UCase(kompos_auslte)
        lVergleich = lVergleich & UCase(kompos_ausldr)
        lVergleich = lVergleich & UCase(kompos_pruedr)
        lVergleich = lVergleich & UCase(besteller)
        lVergleich = lVergleich & UCase(kunden_typ)
        lVergleich = lVergleich & UCase(akz)
        lVergleich = lVergleich & UCase(owner)
        lVergleich = lVergleich & UCase(datlb)
        lVergleich = lVergleich & UCase(freigeber)
        lVergleich = lVergleich & UCase(datfr)
        lVergleich = lVergleich & UCase(sperrer)
        lVergleich = lVergleich & UCase(titel)
        lVergleich = lVergleich & UCase(bestell_kunde)
        lVergleich = lVergleich & UCase(anfor_stufe)
        lVergleich = lVergleich & UCase(pruefgruppe)
        lVergleich = lVergleich & UCase(werk_nr)
        lVergleich = lVergleich & UCase(nennweite)
        lVergleich = lVergleich & UCase(ordner)


        Utility_ErrPos = "05:TextGefundenVAX"
        ' NrLanges becomes -1 as soon as any of the 23 boxes is ticked. It only chooses between
        ' whole-record and per-field matching; the exact count is taken separately as z.
        NrLanges = 0
        If (CB2_0.Checked = True) Then NrLanges = -1
        If (CB2_1.Checked = True) Then NrLanges = -1
        If (CB2_2.Checked = True) Then NrLanges = -1
        If (CB2_3.Checked = True) Then NrLanges = -1
        If (CB2_4.Checked = True) Then NrLanges = -1
        If (CB2_5.Checked = True) Then NrLanges = -1
        If (CB2_6.Checked = True) Then NrLanges = -1
        If (CB2_7.Checked = True) Then NrLanges = -1
        If (CB2_8.Checked = True) Then NrLanges = -1
        If (CB2_9.Checked = True) Then NrLanges = -1
        If (CB2_10.Checked = True) Then NrLanges = -1
        If (CB2_11.Checked = True) Then NrLanges = -1
        If (CB2_12.Checked = True) Then NrLanges = -1
        If (CB2_13.Checked = True) Then NrLanges = -1
        If (CB2_14.Checked = True) Then NrLanges = -1
        If (CB2_15.Checked = True) Then NrLanges = -1
        If (CB2_16.Checked = True) Then NrLanges = -1
        If (CB2_17.Checked = True) Then NrLanges = -1
        If (CB2_18.Checked = True) Then NrLanges = -1
        If (CB2_19.Checked = True) Then NrLanges = -1
        If (CB2_20.Checked = True) Then NrLanges = -1
        If (CB2_21.Checked = True) Then NrLanges = -1
        If (CB2_22.Checked = True) Then NrLanges = -1


        Utility_ErrPos = "06:TextGefundenVAX"
        ' Whole-record mode. Split on a single space keeps empty entries, so "PUMP  16" with two
        ' spaces gives three words, one of them empty. VB's InStr returns 1 for a zero-length
        ' search string, so an empty word always counts as a hit.
        If NrLanges = 0 Then
            Dim A() As String
            A = Split(SuchText, " ")

            j = 0
            k = UBound(A) + 1
            ' Every word is tested; there is no early exit. Matching is by substring, so "16" also
            ' hits "160" or "2016".
            For i = 1 To k
                lsuch = UCase(Trim(A(i - 1)))
                actpos = InStr(lVergleich, lsuch)
                If actpos > 0 Then
                    j = j + 1
                End If
            Next i

            ' All words must hit (AND). For example, with "PUMP 16", k = 2. A record containing
            ' "PUMP" and "DN 16" gives j = 2 and matches. A record without 16 gives j = 1 and is
            ' rejected.
            If j = k Then
                TextGefundenVAX = -1
            End If

        Else

            Utility_ErrPos = "07:TextGefundenVAX"
            ' z is the number of ticked boxes, which is the hit count the record must reach below.
            z = 0
            If (CB2_0.Checked = True) Then z = z + 1
            If (CB2_1.Checked = True) Then z = z + 1
            If (CB2_2.Checked = True) Then z = z + 1
            If (CB2_3.Checked = True) Then z = z + 1
            If (CB2_4.Checked = True) Then z = z + 1
            If (CB2_5.Checked = True) Then z = z + 1
            If (CB2_6.Checked = True) Then z = z + 1
            If (CB2_7.Checked = True) Then z = z + 1
            If (CB2_8.Checked = True) Then z = z + 1
            If (CB2_9.Checked = True) Then z = z + 1
            If (CB2_10.Checked = True) Then z = z + 1
            If (CB2_11.Checked = True) Then z = z + 1
            If (CB2_12.Checked = True) Then z = z + 1
            If (CB2_13.Checked = True) Then z = z + 1
            If (CB2_14.Checked = True) Then z = z + 1
            If (CB2_15.Checked = True) Then z = z + 1
            If (CB2_16.Checked = True) Then z = z + 1
            If (CB2_17.Checked = True) Then z = z + 1
            If (CB2_18.Checked = True) Then z = z + 1
            If (CB2_19.Checked = True) Then z = z + 1
            If (CB2_20.Checked = True) Then z = z + 1
            If (CB2_21.Checked = True) Then z = z + 1
            If (CB2_22.Checked = True) Then z = z + 1

            Dim A() As String
            ' Field mode uses the same words without empty ones, and the rule differs: each ticked
            ' field needs at least one of the words, not all of them. For example, with words "PUMP 16" and boxes
            ' CB2_1 and CB2_16 ticked, z = 2. projekt "PUMP A" hits on PUMP and titel "DN 16
            ' VALVE" hits on 16, so j = 2 and the record matches. A titel containing neither word
            ' leaves j = 1 and the record is rejected.
            A = SuchText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' k is at least 1, because SuchText is non-blank after Trim and empty entries are
            ' dropped.
            j = 0
            k = UBound(A) + 1


            ' Boxes map to fields in record order: CB2_0 is KomPos, CB2_1 is projekt, and so on up
            ' to CB2_22 for ordner. Each block uppercases the field and removes all of its spaces.
            ' Exit For stops after the first hit, so one field adds at most 1 to j and j can never
            ' exceed z.
            If (CB2_0.Checked = True) Then
                lsuch = UCase(KomPos)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    ' Removing spaces from the word changes nothing here, since the split already
                    ' cut the search at spaces. Only the field side actually loses spaces.
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_1.Checked = True) Then
                lsuch = UCase(projekt)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_2.Checked = True) Then
                lsuch = UCase(doku_nr)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_3.Checked = True) Then
                lsuch = UCase(sempell_typ)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            ' spezifikation, record positions 123 to 152, compared with its spaces removed like
            ' every field in this mode.
            If (CB2_4.Checked = True) Then
                lsuch = UCase(spezifikation)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_5.Checked = True) Then
                lsuch = UCase(kompos_auslte)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_6.Checked = True) Then
                lsuch = UCase(kompos_ausldr)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            ' kompos_pruedr is only 7 characters wide. A search word longer than 7 characters can
            ' therefore never hit this field.
            If (CB2_7.Checked = True) Then
                lsuch = UCase(kompos_pruedr)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_8.Checked = True) Then
                lsuch = UCase(besteller)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_9.Checked = True) Then
                lsuch = UCase(kunden_typ)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_10.Checked = True) Then
                lsuch = UCase(akz)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_11.Checked = True) Then
                lsuch = UCase(owner)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            ' datlb is compared as plain text with its spaces removed. A word like a date fragment
            ' must match the stored characters exactly, apart from case.
            If (CB2_12.Checked = True) Then
                lsuch = UCase(datlb)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_13.Checked = True) Then
                lsuch = UCase(freigeber)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_14.Checked = True) Then
                lsuch = UCase(datfr)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_15.Checked = True) Then
                lsuch = UCase(sperrer)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            ' titel is the widest field at 68 characters. Because its spaces are removed before
            ' comparison, a word can hit text that spans two words of the title, such as "VALVEDN"
            ' in "VALVE DN 16".
            If (CB2_16.Checked = True) Then
                lsuch = UCase(titel)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_17.Checked = True) Then
                lsuch = UCase(bestell_kunde)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If
            If (CB2_18.Checked = True) Then
                lsuch = UCase(anfor_stufe)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_19.Checked = True) Then
                lsuch = UCase(pruefgruppe)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_20.Checked = True) Then
                lsuch = UCase(werk_nr)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            If (CB2_21.Checked = True) Then
                lsuch = UCase(nennweite)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            ' ordner holds only 4 characters, so any search word of 5 or more characters cannot
            ' match it. Ticking CB2_22 together with such a word rejects the record even if it
            ' were the only word.
            If (CB2_22.Checked = True) Then
                lsuch = UCase(ordner)
                UTILITYStringReplace(" ", "", lsuch)
                For i = 1 To k
                    S = UCase(Trim(A(i - 1)))
                    UTILITYStringReplace(" ", "", S)
                    actpos = InStr(lsuch, S)
                    If actpos > 0 Then
                        j = j + 1
                        Exit For
                    End If
                Next i
            End If

            Utility_ErrPos = "08:TextGefundenVAX"
            ' Since each ticked field contributes at most one hit, j = z means that every ticked
            ' field contained at least one search word. With no hits at all, j = 0 and the record
            ' is rejected whenever z is at least 1.
            If j = z Then
                TextGefundenVAX = -1
            End If


        End If


    End Function

    ''' <summary>
    ''' Applies the whole-record all-words rule to a single string bez and returns -1 or 0. Unlike
    ''' the field mode of TextGefundenVAX, no spaces are removed from bez.
    ''' </summary>
    Private Function TextGefunden1(ByVal SuchText As String, ByVal bez As String) As Integer

        Dim T As Integer
        Dim i, j, k As Integer
        Dim lsuch As String = ""
        Dim lVergleich As String = ""

        Utility_ErrPos = "01:TextGefunden1"

        TextGefunden1 = 0

        ' A blank search matches every string, the same as in TextGefundenVAX.
        If Trim(SuchText) = "" Then
            TextGefunden1 = -1
            Exit Function
        End If

        Utility_ErrPos = "02:TextGefunden1"
        SuchText = UCase(Trim(SuchText))
        ' Both sides are uppercased so the comparison ignores case. Spaces inside bez are kept, so
        ' a word cannot match across a space in bez.
        bez = UCase(Trim(bez))

        Utility_ErrPos = "04:TextGefunden"
        lVergleich = bez

        Utility_ErrPos = "03:TextGefunden1"

        Dim A() As String
        ' Splitting on a single space keeps empty entries, for example from a double space. InStr
        ' returns 1 for an empty search word, so such entries count as hits and do not block the
        ' match.
        A = Split(SuchText, " ")

        j = 0
        k = UBound(A) + 1
        For i = 1 To k
            lsuch = UCase(Trim(A(i - 1)))
            T = InStr(lVergleich, lsuch)
            If T > 0 Then
                j = j + 1
            End If
        Next i

        ' Every word must be a substring of bez. For example, bez "Pressure valve DN 16" with
        ' "valve 16" gives k = 2 and j = 2, so -1. With "valve 25", j = 1, so 0.
        If j = k Then
            TextGefunden1 = -1
        End If


    End Function

End Class
