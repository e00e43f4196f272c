' Computes two test pressures for the form and stores them in GlobalBufferV2.bau.SingleDummy slots
' 0 and 1. BerechGlobalPruefdruck gets start temperatures, prepares the material data and its file
' name, then calls Berechne_Pruedr while a label and status text show progress. Any failure writes
' 3.0E+33 into both slots instead. BerechGlobalPruefdruck1 only writes that value.
Partial Class daten1
  Inherits System.Windows.Forms.Form

  ' $P006 Beregnung Pruefdruck
  '------------------------------------------------------------------------
  ' Die folgende Funktion berechnet den Pruefdruck nach DIN 3230, Teil 3
  '------------------------------------------------------------------------
  Private Sub BerechGlobalPruefdruck(ByVal TW As TextWriterTraceListener)

    Dim spez4        As Integer
    Dim daten1Temp   As String
    Dim daten2Temp   As String
    Dim daten3Temp   As String
    Dim daten4Temp   As String
    Dim daten5Temp   As String
    Dim daten6Temp   As Integer
    Dim daten8Temp   As Single

    Dim IWstnrTemp2  As String

    Dim Ret          As Integer

    Dim Pdruck       As Single
    Dim PdruckV      As Single
    Dim ZGUETemp     As String
    Dim WstnrTemp    As String
    Dim TempstartPU_aktuell  As Single
    Dim TempstartPO_aktuell  As Single
    Dim Werkstoffdatei   As String
    Dim bez_Temp As String

    Utility.Utility_ErrPos = "01:BerechGlobalPruefdruck"
    Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

    ' V2.12.4
    If (GlobalBufferV2.bau.form2_Norm = "DIN") Then
      ' The norm picks the material number source: index 0 for DIN, index 1 for ASTM, with
      ' trailing blanks removed.
      IWstnrTemp2 = RTrim(GlobalBufferV2.bau.form2_wstnr(0))
    End If

    ' V2.12.4
    If (GlobalBufferV2.bau.form2_Norm = "ASTM") Then
      IWstnrTemp2 = RTrim(GlobalBufferV2.bau.form2_wstnr(1))
    End If

    ' A nonzero Ret skips the whole calculation and writes 3.0E+33 to both result slots.
    Call KON_Temp_Druck(TW, Ret, TempstartPU_aktuell, TempstartPO_aktuell)
    If Not (Ret = 0) Then
      GlobalBufferV2.bau.SingleDummy(0) = 3.0E+33
      GlobalBufferV2.bau.SingleDummy(1) = 3.0E+33
    Else

      ' ZYLweart is passed as the quality. WstnrTemp and Werkstoffdatei start empty and are filled
      ' by the next two calls.
      ZGUETemp = ZYLweart
      WstnrTemp = ""
      Werkstoffdatei = ""

      ' Werkstoff 
      Call UtilityWerkstoffeIntern.P0102V02AufbereitenWstnrSpezbz(armaturenserie, _
        IWstnrTemp2, _
        WstnrTemp, _
        daten1Temp, _
        daten2Temp, _
        daten3Temp, _
        daten4Temp, _
        daten5Temp, _
        spez4, _
        daten6Temp, _
        bez_Temp, _
        daten8Temp)


      Utility.Utility_ErrPos = "02:BerechGlobalPruefdruck"
      ' The file name is looked up from the prepared WstnrTemp, so this call must come after the
      ' preparation.
      Call LeseWerkstoffdateiname(WstnrTemp, Werkstoffdatei)

      Utility.Utility_ErrPos = "03:BerechGlobalPruefdruck"
      ' Refresh repaints at once, so the label is shown while the following synchronous
      ' calculation holds the form.
      LabelPruefdruck.Visible = True
      LabelPruefdruck.Refresh()
      StatusBarPanelInfo.Text = MDIALOG(1, 48)

      Ret = UtilityRoutinen.Berechne_Pruedr(TempstartPO_aktuell, _
                            TempstartPU_aktuell, _
                            WstnrTemp, _
                            Werkstoffdatei, _
                            spez4, _
                            ZGUETemp, _
                            Pdruck, _
                            PdruckV, _
                            StatusBarPanelInfo, _
                            MDIALOG(1, 52))

      Utility.Utility_ErrPos = "04:BerechGlobalPruefdruck"
      ' Only a positive Ret replaces both pressures with 3.0E+33. Zero or a negative value keeps
      ' the computed results.
      If (Ret > 0) Then
        Pdruck = 3.0E+33
        PdruckV = 3.0E+33
      End If

      GlobalBufferV2.bau.SingleDummy(0) = Pdruck
      GlobalBufferV2.bau.SingleDummy(1) = PdruckV
      LabelPruefdruck.Visible = False
      LabelPruefdruck.Refresh()
      StatusBarPanelInfo.Text = ""
    End If


    Utility.Utility_ErrPos = "99:BerechGlobalPruefdruck"
    Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)
  End Sub

  ''' <summary>
  ''' Writes 3.0E+33 into both slots without calculating, which is the same end state as a failed
  ''' calculation.
  ''' </summary>
  Private Sub BerechGlobalPruefdruck1(ByVal TW As TextWriterTraceListener)

    Utility.Utility_ErrPos = "01:BerechGlobalPruefdruck1"
    Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)

    GlobalBufferV2.bau.SingleDummy(0) = 3.0E+33
    GlobalBufferV2.bau.SingleDummy(1) = 3.0E+33

    Utility.Utility_ErrPos = "99:BerechGlobalPruefdruck1"
    Utility.UTILITYDebugAusgabe(TW, "[" & Utility.Utility_ErrPos & "]", 1, 0, 0)
  End Sub

End Class
