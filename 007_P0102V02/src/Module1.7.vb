' Fills drive-information placeholders in a Word document: the DLL version and name, up to eight
' drive messages and two customer messages. Ausgabe_antriebinfos picks the print language from
' Utility.Utility_DruckSprache and reads its values from GlobalBufferV2.bau. It looks up message
' texts by number through Utility.Dantrieb or Utility.Eantrieb and hands each text, with its #...#
' marker, to WordUtility.WORDErsetzen. Slots without a text to write get "~" instead.
Partial Public Module Module1

    ' ##############################################
    ' ############### DOC-Generator ################
    ' ##############################################

#Region "DOC-Buchstaben Rdy"

    Public Sub Ausgabe_antriebinfos(ByVal DOCVentil As Object)
        ' V 150 Antriebinfos
        Dim suchtext As String
        Dim Dim_i As Integer
        ' German is the default, so any Utility_DruckSprache value other than 1 or 2 still uses
        ' the Dantrieb texts.
        Dim Sprachkennung As String = "D"
        If Utility.Utility_DruckSprache = 1 Then
            Sprachkennung = "D"
        End If
        If Utility.Utility_DruckSprache = 2 Then
            Sprachkennung = "E"
        End If

        ' **********************************************************************************************
        ' DLL - Version
        ' **************************************************************************************************
        suchtext = GlobalBufferV2.bau.form7_dllversion
        WordUtility.WORDErsetzen(DOCVentil, suchtext, "#v#", 0, 8, 0, 0, 0)
        ' **************************************************************************************************
        ' DLL-Name
        ' **************************************************************************************************
        suchtext = GlobalBufferV2.bau.form7_dllname
        WordUtility.WORDErsetzen(DOCVentil, suchtext, "#dll#", 0, 8, 0, 0, 0)
        ' **************************************************************************************************
        ' Antriebsmeldungen
        ' **************************************************************************************************
        For Dim_i = 0 To UBound(GlobalBufferV2.bau.form7_meldungsnummer)
            suchtext = "~"
            ' A message number of 0 skips the lookup and leaves "~" for that slot.
            If GlobalBufferV2.bau.form7_meldungsnummer(Dim_i) <> 0 Then
                If Sprachkennung = "D" Then suchtext = Utility.Dantrieb(GlobalBufferV2.bau.form7_meldungsnummer(Dim_i))
                If Sprachkennung = "E" Then suchtext = Utility.Eantrieb(GlobalBufferV2.bau.form7_meldungsnummer(Dim_i))
            End If
            ' Texts that start with "I" are also turned into "~", so they never reach the
            ' document. An empty text passes through unchanged, because Mid returns "" for it.
            If Mid(suchtext, 1, 1) = "I" Then
                suchtext = "~"
            End If
            If Dim_i = 0 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld0#", 0, 8, 0, 0, 0)
            If Dim_i = 1 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld1#", 0, 8, 0, 0, 0)
            If Dim_i = 2 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld2#", 0, 8, 0, 0, 0)
            If Dim_i = 3 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld3#", 0, 8, 0, 0, 0)
            If Dim_i = 4 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld4#", 0, 8, 0, 0, 0)
            If Dim_i = 5 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld5#", 0, 8, 0, 0, 0)
            If Dim_i = 6 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld6#", 0, 8, 0, 0, 0)
            If Dim_i = 7 Then WordUtility.WORDErsetzen(DOCVentil, suchtext, "#meld7#", 0, 8, 0, 0, 0)
        Next Dim_i

        ' **************************************************************************************************
        ' Antriebskundenmeldungen
        ' **************************************************************************************************
        If GlobalBufferV2.bau.form7_Agew = 5 Then
            If Sprachkennung = "D" Then
                WordUtility.WORDErsetzen(DOCVentil, Utility.Dantrieb(9), "#meld8#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, Utility.Dantrieb(10), "#meld9#", 0, 8, 0, 0, 0)
            End If

            If Sprachkennung = "E" Then
                WordUtility.WORDErsetzen(DOCVentil, Utility.Eantrieb(9), "#meld8#", 0, 8, 0, 0, 0)
                WordUtility.WORDErsetzen(DOCVentil, Utility.Eantrieb(10), "#meld9#", 0, 8, 0, 0, 0)
            End If
        Else
            WordUtility.WORDErsetzen(DOCVentil, "~", "#meld8#", 0, 8, 0, 0, 0)
            WordUtility.WORDErsetzen(DOCVentil, "~", "#meld9#", 0, 8, 0, 0, 0)
        End If

    End Sub

#End Region

End Module
