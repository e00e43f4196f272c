' Fills placeholders in the Word document passed as DOCVentil with connection texts from
' GlobalBufferV2.bau and the DRUCKDIALOG table, and for the "muffetext" markers also inserts one
' of three bitmap images. The R methods use "#a…" markers and the tenth character of
' form2_erganschlusskon; the L methods use "#e…" markers and the ninth character. Besides editing
' the document, the methods leave their chosen values in the shared WordUtility fields
' (WORDUtility_Bild, WORDUtility_SWert2, WORDUtility_SWert3, WORDUtility_SWert) for code that runs
' after them. Each WordUtility.WORDErsetzen call here passes the text to insert first and the
' marker to search for second.
Partial Public Module Module1
    ''' <summary>
    ''' Runs the same block once for each of form2_iausleg(0) and form2_iausleg(1) that equals -1,
    ''' the integer value of True in VB. With both flags set, the substitutions run twice and
    ''' AddPicture can be called twice. With neither flag set, the method changes nothing in the
    ''' document or in the WordUtility fields.
    ''' </summary>
    Public Sub Ausgabe_muffetextR(ByVal DOCVentil)

        Dim pfad As String
        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then
            ' The shared WordUtility fields are cleared before the character test. If the
            ' character is not E, O or I, callers then see empty values rather than values left
            ' over from an earlier call.
            pfad = ""
            WordUtility.WORDUtility_Bild = ""
            WordUtility.WORDUtility_SWert2 = ""
            WordUtility.WORDUtility_SWert3 = ""
            ' Mid is 1-based, so 9 + 1 picks the tenth character. For example, "ABCDEFGHIO" yields
            ' "O" and takes the OK.BMP branch with DRUCKDIALOG(5) and (6). If the string is
            ' shorter than ten characters, Mid returns "", no branch matches and pfad stays empty.
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "E" Then
                ' pfad holds the full path needed by AddPicture, while WORDUtility_Bild keeps only
                ' the bare file name for later readers of the field.
                pfad = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                WordUtility.WORDUtility_Bild = "NO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(3)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(4)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#amuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "O" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                WordUtility.WORDUtility_Bild = "OK.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(5)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(6)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#amuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "I" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "INFO.BMP"
                WordUtility.WORDUtility_Bild = "INFO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(7)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(8)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#amuffetext2#", 0, 8, 0, 0, 0)
            End If
            ' This runs whatever the character was. Following the argument order above, it puts
            ' "~" in place of "&07" occurrences.
            WordUtility.WORDErsetzen(DOCVentil, "~", "&07", 0, 8, 0, 0, 0)
            ' A picture is inserted only when a branch set pfad and WORDUtility_NurWerte is 0.
            ' Otherwise the chosen values are exposed only through the WordUtility fields.
            If pfad <> "" Then
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    ' The image goes in at the document's current Selection. It is embedded rather
                    ' than linked, so the saved document does not depend on the bitmap file
                    ' afterwards.
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If

            End If


        End If


        ' This repeats the block above for the second flag. Because the fields are reset again,
        ' the WordUtility values after the call reflect this pass whenever the second flag is set.
        If GlobalBufferV2.bau.form2_iausleg(0 + 1) = -1 Then
            pfad = ""
            WordUtility.WORDUtility_Bild = ""
            WordUtility.WORDUtility_SWert2 = ""
            WordUtility.WORDUtility_SWert3 = ""
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "E" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                WordUtility.WORDUtility_Bild = "NO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(3)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(4)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#amuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "O" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                WordUtility.WORDUtility_Bild = "OK.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(5)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(6)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#amuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 9 + 1, 1) = "I" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "INFO.BMP"
                WordUtility.WORDUtility_Bild = "INFO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(7)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(8)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#amuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#amuffetext2#", 0, 8, 0, 0, 0)
            End If
            WordUtility.WORDErsetzen(DOCVentil, "~", "&07", 0, 8, 0, 0, 0)
            If pfad <> "" Then
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' This mirrors Ausgabe_muffetextR, with three differences: it tests the ninth character (8 +
    ''' 1), fills the "#emuffetext1#" and "#emuffetext2#" markers, and uses "&amp;06" instead of
    ''' "&amp;07". The DRUCKDIALOG indices and image choice per letter are the same.
    ''' </summary>
    Public Sub Ausgabe_muffetextL(ByVal DOCVentil)

        Dim pfad As String
        If GlobalBufferV2.bau.form2_iausleg(0) = -1 Then
            ' The shared fields are reset for the same reason as in the R variant, so a
            ' non-matching character leaves them empty.
            pfad = ""
            WordUtility.WORDUtility_Bild = ""
            WordUtility.WORDUtility_SWert2 = ""
            WordUtility.WORDUtility_SWert3 = ""
            ' This reads the ninth character; a string shorter than nine characters gives "" and
            ' skips every branch.
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "E" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                WordUtility.WORDUtility_Bild = "NO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(3)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(4)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#emuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "O" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                WordUtility.WORDUtility_Bild = "OK.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(5)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(6)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#emuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "I" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "INFO.BMP"
                WordUtility.WORDUtility_Bild = "INFO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(7)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(8)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#emuffetext2#", 0, 8, 0, 0, 0)
            End If
            ' This runs regardless of the matched letter. With the argument order used throughout,
            ' it puts "~" in place of "&06" occurrences.
            WordUtility.WORDErsetzen(DOCVentil, "~", "&06", 0, 8, 0, 0, 0)
            If pfad <> "" Then
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If

            End If


        End If


        ' This is the second-flag pass for the left side; it behaves like the first one and can
        ' add a second picture at the Selection.
        If GlobalBufferV2.bau.form2_iausleg(0 + 1) = -1 Then
            pfad = ""
            WordUtility.WORDUtility_Bild = ""
            WordUtility.WORDUtility_SWert2 = ""
            WordUtility.WORDUtility_SWert3 = ""
            If Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "E" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "NO.BMP"
                WordUtility.WORDUtility_Bild = "NO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(3)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(4)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(3), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(4), "#emuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "O" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "OK.BMP"
                WordUtility.WORDUtility_Bild = "OK.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(5)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(6)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(5), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(6), "#emuffetext2#", 0, 8, 0, 0, 0)
            ElseIf Mid(GlobalBufferV2.bau.form2_erganschlusskon, 8 + 1, 1) = "I" Then
                pfad = Utility.Utility_ProgPfadSystemBilder & "INFO.BMP"
                WordUtility.WORDUtility_Bild = "INFO.BMP"
                WordUtility.WORDUtility_SWert2 = DRUCKDIALOG(7)
                WordUtility.WORDUtility_SWert3 = DRUCKDIALOG(8)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(7), "#emuffetext1#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, DRUCKDIALOG(8), "#emuffetext2#", 0, 8, 0, 0, 0)
            End If
            WordUtility.WORDErsetzen(DOCVentil, "~", "&06", 0, 8, 0, 0, 0)
            If pfad <> "" Then
                If WordUtility.WORDUtility_NurWerte = 0 Then
                    DOCVentil.Selection.InlineShapes.AddPicture(FileName:=pfad, LinkToFile:=False, SaveWithDocument:=True)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the muffetext methods, this checks no form2_iausleg flag. It always writes
    ''' form2_anschlusstextR into "#amuffe#" and also stores that text in WORDUtility_SWert.
    ''' </summary>
    Public Sub Ausgabe_muffeR(ByVal DOCVentil)


        Dim txt As String
        txt = GlobalBufferV2.bau.form2_anschlusstextR
        WordUtility.WORDErsetzen(DOCVentil, txt, "#amuffe#", 0, 8, 0, 0, 0)
        WordUtility.WORDUtility_SWert = txt

    End Sub

    ''' <summary>
    ''' This is the left counterpart, using form2_anschlusstextL and the "#emuffe#" marker; it
    ''' overwrites the same WORDUtility_SWert field as Ausgabe_muffeR.
    ''' </summary>
    Public Sub Ausgabe_muffeL(ByVal DOCVentil)

        Dim txt As String
        txt = GlobalBufferV2.bau.form2_anschlusstextL
        WordUtility.WORDErsetzen(DOCVentil, txt, "#emuffe#", 0, 8, 0, 0, 0)
        WordUtility.WORDUtility_SWert = txt

    End Sub

    Public Sub Ausgabe_gewindetextR(ByVal DOCVentil)

    End Sub
    Public Sub Ausgabe_gewindetextL(ByVal DOCVentil)

    End Sub
    Public Sub Ausgabe_gewindeR(ByVal DOCVentil)


    End Sub

    Public Sub Ausgabe_gewindeL(ByVal DOCVentil)


    End Sub


    ''' <summary>
    ''' This fills "#afuge#" with "~", the same character that Ausgabe_muffetextR writes in place of
    ''' "&amp;07".
    ''' </summary>
    Public Sub Ausgabe_fuR(ByVal DOCVentil)

        Dim txt As String
        txt = "~"
        WordUtility.WORDErsetzen(DOCVentil, txt, "#afuge#", 0, 8, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' This is the left counterpart, writing "~" into the "#efuge#" marker.
    ''' </summary>
    Public Sub Ausgabe_fuL(ByVal DOCVentil)

        Dim txt As String
        txt = "~"
        WordUtility.WORDErsetzen(DOCVentil, txt, "#efuge#", 0, 8, 0, 0, 0)
    End Sub

End Module
