' Fills the START form with the values held in the global bau buffer. The single method does this
' in a fixed order: it copies the message images into the temp directory, shows the save and
' calculation status in the status bar, and resets the efelder and erlaubt arrays. It then
' converts each Unicode field of bau into its string field and shows the trimmed text in the
' matching label or text box. Last it calls ErgebnisBelegen, so the result part is built only
' after every project field has been set.
Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "Variablen"

#End Region

#Region "Form mit Werten belegen"

    ''' <summary>
    ''' Loads the form from bau and shared Utility settings and returns True in every path through
    ''' the code shown; woher is normalised to trimmed upper case but does not steer any step.
    ''' </summary>
    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean

        Dim xx, yy As String
        Dim bresult As Boolean

        xx = ""
        yy = ""
        ' Utility_ErrPos is moved on through numbered steps (01 to 06, then 99), so a reported
        ' error position shows how far filling got.
        Utility.Utility_ErrPos = "01:FormMitWertenBelegen"
        bresult = True

        woher = Trim(woher.ToUpper)

        ' Empties the rich text box before new content is built for it.
        RTB1.Clear()

        'Die Meldungsbilder ins TMP Directory holen
        Try
            ' Writes each message image into the temp directory under a fixed file name. Any
            ' exception, such as a missing image or an unwritable directory, is caught and
            ' ignored, so the form is still filled; files saved before the failing one stay
            ' written.
            PEOK.Image.Save(Utility_Lokal_Babsy32TempDir & "OK.BMP")
            PEOK1.Image.Save(Utility_Lokal_Babsy32TempDir & "OK1.BMP")
            PELEER.Image.Save(Utility_Lokal_Babsy32TempDir & "LEER.BMP")
            PENO.Image.Save(Utility_Lokal_Babsy32TempDir & "NO.BMP")
            PEINFO.Image.Save(Utility_Lokal_Babsy32TempDir & "INFO.BMP")
            PEWARN.Image.Save(Utility_Lokal_Babsy32TempDir & "WARN.BMP")
            PUVStamp.Image.Save(Utility_Lokal_Babsy32TempDir & "uvstamp.bmp")
            PVStamp.Image.Save(Utility_Lokal_Babsy32TempDir & "vstamp.bmp")
        Catch ex As Exception
        End Try


        Utility.Utility_ErrPos = "02:FormMitWertenBelegen"

        'Speicherstatus aus dem globalen Buffer anzeigen
        If Utility_MussModulGespeichertWerden Then
            ' Shows "T" when the module still has to be saved and "F" otherwise; the two tests are
            ' exact opposites, so exactly one of them sets the panel.
            StatusBarPanelSpeicherstatus.Text = "T"
        End If
        If Not Utility_MussModulGespeichertWerden Then
            StatusBarPanelSpeicherstatus.Text = "F"
        End If
        'Je nach Berechnungsstatus im Buffer den passenden Dialogtext ausgeben
        If bau.Berechnet = 0 Then
            ' Berechnet 0, 1 and 2 select dialog entries 17, 18 and 19 of UDIALOG row 0. Any other
            ' value leaves the panel text as it was.
            StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 17)
        End If

        If bau.Berechnet = 1 Then
            StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 18)
        End If

        If bau.Berechnet = 2 Then
            StatusBarPanelBerechnungsstatus.Text = UDIALOG(0, 19)
        End If

        Utility.Utility_ErrPos = "03:FormMitWertenBelegen"

        ' Resets the single variant input entry of efelder0 and entries 0 to 10 of efelder1 to the
        ' same fixed dash pattern, so no input left over from an earlier project is kept.
        efelder0(0) = "A-          -          -  -  " 'VariantenInput updates - Nur für Mutterprojekte

        efelder1(0) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(1) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(2) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(3) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(4) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(5) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(6) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(7) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(8) = "A-          -          -  -  " 'VariantenInput updates - Nur für SubProjekte
        efelder1(9) = "A-          -          -  -  "
        efelder1(10) = "A-          -          -  -  "

        Utility.Utility_ErrPos = "04:FormMitWertenBelegen"

        Utility.Utility_ErrPos = "05:FormMitWertenBelegen"

        ' Clears the allowed-value entries that go with the efelder slots reset above, for the
        ' same index ranges.
        erlaubt0(0) = ""

        erlaubt1(0) = ""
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

        Utility.Utility_ErrPos = "06:FormMitWertenBelegen"

        ' Bezeichnung Line 1
        UTILITYUnicode_AufString(bau.ModulBezeichnungUnicode, bau.ModulBezeichnung)
        ' Each field follows one pattern: UTILITYUnicode_AufString first fills the string field
        ' from its Unicode counterpart, and only then is that string trimmed and shown, so the
        ' control shows the converted value.
        Text0_0.Text = Trim(bau.ModulBezeichnung)

        'Leerzeile unter Behälterart
        UTILITYUnicode_AufString(bau.form1_Bemerkung1_Unicode, bau.form1_Bemerkung1)
        Label2_4.Text = Trim(bau.form1_Bemerkung1)

        'Leerzeile unter Betriebsmedium 
        UTILITYUnicode_AufString(bau.form1_Bemerkung2_Unicode, bau.form1_Bemerkung2)
        Label2_5.Text = Trim(bau.form1_Bemerkung2)

        'Leerzeile unter Medium (Betrieb)
        UTILITYUnicode_AufString(bau.form1_Bemerkung3_Unicode, bau.form1_Bemerkung3)
        Label2_6.Text = Trim(bau.form1_Bemerkung3)

        'Leerzeile unter Schutzgas                    
        UTILITYUnicode_AufString(bau.form1_Bemerkung4_Unicode, bau.form1_Bemerkung4)
        Label2_7.Text = Trim(bau.form1_Bemerkung4)

        'Leerzeile unter Volumen
        UTILITYUnicode_AufString(bau.form1_Bemerkung5_Unicode, bau.form1_Bemerkung5)
        Label2_0.Text = Trim(bau.form1_Bemerkung5)

        'Leerzeile unter max. Druckerhöhung                
        UTILITYUnicode_AufString(bau.form1_Bemerkung6_Unicode, bau.form1_Bemerkung6)
        Label2_1.Text = Trim(bau.form1_Bemerkung6)

        'Leerzeile unter min. Temperatur                
        UTILITYUnicode_AufString(bau.form1_Bemerkung7_Unicode, bau.form1_Bemerkung7)
        Label2_2.Text = Trim(bau.form1_Bemerkung7)

        'Leerzeile unter max. Temperatur           
        UTILITYUnicode_AufString(bau.form1_Bemerkung8_Unicode, bau.form1_Bemerkung8)
        Label2_3.Text = Trim(bau.form1_Bemerkung8)

        'und die Projektdaten  
        UTILITYUnicode_AufString(bau.form1_Kunde_Unicode, bau.form1_Kunde)
        Text1_0.Text = Trim(bau.form1_Kunde)


        UTILITYUnicode_AufString(bau.form1_AnlageProjekt_Unicode, bau.form1_AnlageProjekt)
        Text1_1.Text = Trim(bau.form1_AnlageProjekt)

        UTILITYUnicode_AufString(bau.form1_AngebotKommission_Unicode, bau.form1_AngebotKommission)
        ' Uses the stored offer and commission text when it is not blank after trimming. Otherwise
        ' it falls back to footer field 2 of Utility_WORDFussFeld. For example, "   " counts as
        ' blank and takes the footer value.
        If Trim(bau.form1_AngebotKommission) <> "" Then
            Text1_2.Text = Trim(bau.form1_AngebotKommission)
        Else
            Text1_2.Text = Trim(Utility_WORDFussFeld(2))
        End If

        UTILITYUnicode_AufString(bau.form1_AnfrageBestellNr_Unicode, bau.form1_AnfrageBestellNr)
        Text1_3.Text = Trim(bau.form1_AnfrageBestellNr)

        UTILITYUnicode_AufString(bau.form1_Abnahme_Unicode, bau.form1_Abnahme)
        Text1_4.Text = Trim(bau.form1_Abnahme)

        UTILITYUnicode_AufString(bau.form1_Auslieferungstermin_Unicode, bau.form1_Auslieferungstermin)
        Text1_5.Text = Trim(bau.form1_Auslieferungstermin)

        UTILITYUnicode_AufString(bau.form1_KomponentenNr_Unicode, bau.form1_KomponentenNr)
        Text1_6.Text = Trim(bau.form1_KomponentenNr)

        UTILITYUnicode_AufString(bau.form1_ProjektDummy2_Unicode, bau.form1_ProjektDummy2)
        Text1_7.Text = Trim(bau.form1_ProjektDummy2)

        UTILITYUnicode_AufString(bau.form1_ProjektDummy3_Unicode, bau.form1_ProjektDummy3)
        Text1_8.Text = Trim(bau.form1_ProjektDummy3)

        UTILITYUnicode_AufString(bau.form1_ProjektDummy4_Unicode, bau.form1_ProjektDummy4)
        Text1_9.Text = Trim(bau.form1_ProjektDummy4)

        UTILITYUnicode_AufString(bau.form1_ProjektDummy5_Unicode, bau.form1_ProjektDummy5)
        Text1_10.Text = Trim(bau.form1_ProjektDummy5)

        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"
        ' Builds the result part with the caller tag "FORMMITWERTENBELEGEN"; this runs after all
        ' project fields above have been set.
        ErgebnisBelegen("FORMMITWERTENBELEGEN", "")

        Utility.Utility_ErrPos = "99:FormMitWertenBelegen"

        ' bresult is set to True at the start and never changed, so the caller always receives
        ' True.
        Return bresult

    End Function

#End Region


End Class
