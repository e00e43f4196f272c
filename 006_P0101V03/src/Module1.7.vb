Imports Word = Microsoft.Office.Interop.Word

Partial Public Module Module1

    ''' <summary>
    ''' Belegt die Klappentabellen Typ803/802/801bauformen0..2 (Anschluss S, D, A) und die
    ''' Antriebstabellen Typ80xbauformenantrieb0..3 (Zeile = form1_dnpos).
    ''' MUSTERDATEN: die Katalogwerte liegen dem Programm nicht bei; die Zeilen unten sind einfache
    ''' Beispielwerte im Zeilenformat der Leser (Felder 7 Zeichen, "|", Operatoren ab Feld 26),
    ''' damit das Programm läuft. Mit EXCEL ersetzt Make_EXCEL_Datenbelegen sie aus der Mappe.
    ''' </summary>
    Public Sub Make_Datenbelegen()

        ' Utility_ErrPos names this routine in error messages raised while it runs.
        Utility.Utility_ErrPos = "01:Make_Datenbelegen"

        ' The _anz value is the upper bound, not the count: 2 with ReDim (2) gives the three rows
        ' 0, 1 and 2, which readers walk from 0 to _anz.
        Typ803bauformen0_anz = 2
        ReDim Typ803bauformen0(Typ803bauformen0_anz)
        ' Each field is seven characters padded with spaces and followed by "|", so field k,
        ' counting from 0, starts at column 8k + 1: columns 1, 9, 17 and so on. A row holds 42
        ' fields, the last without a trailing bar, making 42·7 + 41 = 335 characters; fields with
        ' no value are seven blanks, so every column keeps its position.
        Typ803bauformen0(0) = "250    |200    |300    |275    |75     |375    |150    |225    |8      |238    |100    |160    |125    |138    |150    |162    |       |350    |325    |50     |       |       |       |       |150    |       |803    |50000  |200    |0.25   |       |       |10     |0.15   |50     |0.1    |0.628  |       |       |       |12     |12     "
        Typ803bauformen0(1) = "400    |350    |480    |440    |120    |600    |240    |360    |8      |380    |160    |280    |200    |220    |240    |260    |       |560    |520    |80     |       |       |       |       |240    |       |803    |80000  |350    |0.4    |       |       |10     |0.263  |80     |0.175  |1.1    |       |       |       |12     |12     "
        Typ803bauformen0(2) = "600    |500    |720    |660    |180    |900    |360    |540    |12     |570    |240    |400    |300    |330    |360    |390    |       |840    |780    |120    |       |       |       |       |360    |       |803    |120000 |500    |0.6    |       |       |10     |0.375  |120    |0.25   |1.571  |       |       |       |12     |12     "
        ' The S, D and A tables of a series have the same row count, so one row index refers to
        ' the same nominal-size row in all three.
        Typ803bauformen1_anz = 2
        ReDim Typ803bauformen1(Typ803bauformen1_anz)
        Typ803bauformen1(0) = "250    |200    |300    |275    |75     |413    |165    |225    |8      |238    |100    |160    |125    |138    |150    |162    |       |350    |325    |50     |       |       |       |       |165    |       |803    |50000  |200    |0.25   |       |       |10     |0.15   |50     |0.1    |0.628  |       |       |       |12     |12     "
        Typ803bauformen1(1) = "400    |350    |480    |440    |120    |660    |264    |360    |8      |380    |160    |280    |200    |220    |240    |260    |       |560    |520    |80     |       |       |       |       |264    |       |803    |80000  |350    |0.4    |       |       |10     |0.263  |80     |0.175  |1.1    |       |       |       |12     |12     "
        ' From field 26 (counting from 0) onward this row holds only blanks; readers get empty
        ' fields there, while row length and column positions stay as in the filled rows.
        Typ803bauformen1(2) = "600    |500    |720    |660    |180    |990    |396    |540    |12     |570    |240    |400    |300    |330    |360    |390    |       |840    |780    |120    |       |       |       |       |396    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ803bauformen2_anz = 2
        ReDim Typ803bauformen2(Typ803bauformen2_anz)
        Typ803bauformen2(0) = "250    |200    |300    |275    |75     |450    |180    |225    |8      |238    |100    |160    |125    |138    |150    |162    |       |350    |325    |50     |       |       |       |       |180    |       |803    |50000  |200    |0.25   |       |       |10     |0.15   |50     |0.1    |0.628  |       |       |       |12     |12     "
        Typ803bauformen2(1) = "400    |350    |480    |440    |120    |720    |288    |360    |8      |380    |160    |280    |200    |220    |240    |260    |       |560    |520    |80     |       |       |       |       |288    |       |803    |80000  |350    |0.4    |       |       |10     |0.263  |80     |0.175  |1.1    |       |       |       |12     |12     "
        Typ803bauformen2(2) = "600    |500    |720    |660    |180    |1080   |432    |540    |12     |570    |240    |400    |300    |330    |360    |390    |       |840    |780    |120    |       |       |       |       |432    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        ' The drive tables have no _anz variable; their bound is set here to match the three rows
        ' of the 803 damper tables, since the row is chosen with the size index. Adding a size row
        ' means adding a row to each of the four drive tables as well.
        ReDim Typ803bauformenantrieb0(2)
        ' Drive row layout: five seven-character fields at columns 1, 9, 17, 25 and 33, then a
        ' 30-character type text at column 41, a bar at 71 and a seven-character field at column
        ' 72, 78 characters in all.
        Typ803bauformenantrieb0(0) = "200    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        Typ803bauformenantrieb0(1) = "320    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        Typ803bauformenantrieb0(2) = "480    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        ReDim Typ803bauformenantrieb1(2)
        Typ803bauformenantrieb1(0) = "300    |       |       |       |12     |Linearantrieb LA (Muster)     |G1/4   "
        Typ803bauformenantrieb1(1) = "420    |       |       |       |20     |Linearantrieb LA (Muster)     |G1/4   "
        Typ803bauformenantrieb1(2) = "580    |       |       |       |30     |Linearantrieb LA (Muster)     |G1/4   "
        ReDim Typ803bauformenantrieb2(2)
        Typ803bauformenantrieb2(0) = "400    |25     |       |       |12     |Schwenkantrieb SA (Muster)    |G1/4   "
        Typ803bauformenantrieb2(1) = "520    |40     |       |       |20     |Schwenkantrieb SA (Muster)    |G1/4   "
        Typ803bauformenantrieb2(2) = "680    |60     |       |       |30     |Schwenkantrieb SA (Muster)    |G1/4   "
        ReDim Typ803bauformenantrieb3(2)
        Typ803bauformenantrieb3(0) = "500    |25     |       |       |12     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        Typ803bauformenantrieb3(1) = "620    |40     |       |       |20     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        Typ803bauformenantrieb3(2) = "780    |60     |       |       |30     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        ' Series 802 has _anz = 1, so two rows per table, and its four drive tables are
        ' dimensioned (1) to match.
        Typ802bauformen0_anz = 1
        ReDim Typ802bauformen0(Typ802bauformen0_anz)
        Typ802bauformen0(0) = "570    |570    |684    |627    |171    |855    |342    |513    |12     |542    |228    |456    |285    |314    |342    |370    |       |798    |741    |114    |       |       |       |       |342    |       |802    |114000 |570    |0.57   |       |       |10     |0.427  |114    |0.285  |1.791  |       |       |       |12     |12     "
        Typ802bauformen0(1) = "750    |670    |900    |825    |225    |1125   |450    |675    |12     |712    |300    |536    |375    |413    |450    |488    |       |1050   |975    |150    |       |       |       |       |450    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ802bauformen1_anz = 1
        ReDim Typ802bauformen1(Typ802bauformen1_anz)
        Typ802bauformen1(0) = "570    |570    |684    |627    |171    |941    |376    |513    |12     |542    |228    |456    |285    |314    |342    |370    |       |798    |741    |114    |       |       |       |       |376    |       |802    |114000 |570    |0.57   |       |       |10     |0.427  |114    |0.285  |1.791  |       |       |       |12     |12     "
        Typ802bauformen1(1) = "750    |670    |900    |825    |225    |1238   |495    |675    |12     |712    |300    |536    |375    |413    |450    |488    |       |1050   |975    |150    |       |       |       |       |495    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ802bauformen2_anz = 1
        ReDim Typ802bauformen2(Typ802bauformen2_anz)
        Typ802bauformen2(0) = "570    |570    |684    |627    |171    |1026   |410    |513    |12     |542    |228    |456    |285    |314    |342    |370    |       |798    |741    |114    |       |       |       |       |410    |       |802    |114000 |570    |0.57   |       |       |10     |0.427  |114    |0.285  |1.791  |       |       |       |12     |12     "
        Typ802bauformen2(1) = "750    |670    |900    |825    |225    |1350   |540    |675    |12     |712    |300    |536    |375    |413    |450    |488    |       |1050   |975    |150    |       |       |       |       |540    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        ReDim Typ802bauformenantrieb0(1)
        Typ802bauformenantrieb0(0) = "456    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        Typ802bauformenantrieb0(1) = "600    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        ReDim Typ802bauformenantrieb1(1)
        Typ802bauformenantrieb1(0) = "556    |       |       |       |28     |Linearantrieb LA (Muster)     |G1/4   "
        Typ802bauformenantrieb1(1) = "700    |       |       |       |38     |Linearantrieb LA (Muster)     |G1/4   "
        ReDim Typ802bauformenantrieb2(1)
        Typ802bauformenantrieb2(0) = "656    |57     |       |       |28     |Schwenkantrieb SA (Muster)    |G1/4   "
        Typ802bauformenantrieb2(1) = "800    |75     |       |       |38     |Schwenkantrieb SA (Muster)    |G1/4   "
        ReDim Typ802bauformenantrieb3(1)
        Typ802bauformenantrieb3(0) = "756    |57     |       |       |28     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        Typ802bauformenantrieb3(1) = "900    |75     |       |       |38     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        ' Series 801 also has two rows per table; each of its six damper rows leaves the fields
        ' from 26 onward blank.
        Typ801bauformen0_anz = 1
        ReDim Typ801bauformen0(Typ801bauformen0_anz)
        Typ801bauformen0(0) = "200    |150    |240    |220    |60     |300    |120    |180    |8      |190    |80     |120    |100    |110    |120    |130    |       |280    |260    |40     |       |       |       |       |120    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ801bauformen0(1) = "300    |250    |360    |330    |90     |450    |180    |270    |8      |285    |120    |200    |150    |165    |180    |195    |       |420    |390    |60     |       |       |       |       |180    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ801bauformen1_anz = 1
        ReDim Typ801bauformen1(Typ801bauformen1_anz)
        Typ801bauformen1(0) = "200    |150    |240    |220    |60     |330    |132    |180    |8      |190    |80     |120    |100    |110    |120    |130    |       |280    |260    |40     |       |       |       |       |132    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ801bauformen1(1) = "300    |250    |360    |330    |90     |495    |198    |270    |8      |285    |120    |200    |150    |165    |180    |195    |       |420    |390    |60     |       |       |       |       |198    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ801bauformen2_anz = 1
        ReDim Typ801bauformen2(Typ801bauformen2_anz)
        Typ801bauformen2(0) = "200    |150    |240    |220    |60     |360    |144    |180    |8      |190    |80     |120    |100    |110    |120    |130    |       |280    |260    |40     |       |       |       |       |144    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        Typ801bauformen2(1) = "300    |250    |360    |330    |90     |540    |216    |270    |8      |285    |120    |200    |150    |165    |180    |195    |       |420    |390    |60     |       |       |       |       |216    |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       |       "
        ReDim Typ801bauformenantrieb0(1)
        Typ801bauformenantrieb0(0) = "160    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        Typ801bauformenantrieb0(1) = "240    |       |       |       |0      |Konsole NAMUR (Muster)        |       "
        ReDim Typ801bauformenantrieb1(1)
        Typ801bauformenantrieb1(0) = "260    |       |       |       |10     |Linearantrieb LA (Muster)     |G1/4   "
        Typ801bauformenantrieb1(1) = "340    |       |       |       |15     |Linearantrieb LA (Muster)     |G1/4   "
        ReDim Typ801bauformenantrieb2(1)
        Typ801bauformenantrieb2(0) = "360    |20     |       |       |10     |Schwenkantrieb SA (Muster)    |G1/4   "
        Typ801bauformenantrieb2(1) = "440    |30     |       |       |15     |Schwenkantrieb SA (Muster)    |G1/4   "
        ReDim Typ801bauformenantrieb3(1)
        Typ801bauformenantrieb3(0) = "460    |20     |       |       |10     |Schwenkantrieb SA50 (Muster)  |G3/8   "
        Typ801bauformenantrieb3(1) = "540    |30     |       |       |15     |Schwenkantrieb SA50 (Muster)  |G3/8   "

    End Sub

    ''' <summary>
    ''' Liest dieselben Tabellen aus der Klappenmappe (Vorlagenpfad, P0101KLAPPEN.XLS): je Tabelle
    ''' ein Blatt mit ihrem Namen, eine Zeile je Nennweite in Spalte 1 bis zur ersten leeren Zeile
    ''' oder {EOB}. Ein fehlendes Blatt lässt die Tabelle aus Make_Datenbelegen stehen.
    ''' </summary>
    Public Sub Make_EXCEL_Datenbelegen(ByVal woher As Integer)

        ' Excel is driven late-bound through Object, which requires Option Strict Off; the
        ' instance is the shared Utility.GlobalXLS.
        Dim xlsWND As Object
        Dim Datei As String
        Dim Blatt As String
        Dim Zeilen As List(Of String)
        Dim Zeile As String
        Dim Tabelle() As String
        Dim i As Integer

        Utility.Utility_ErrPos = "01:Make_EXCEL_Datenbelegen"
        Datei = Utility.Utility_ProgPfadSystemVorlagen & "P0101KLAPPEN.XLS"
        ' Reading takes place only when GlobalXLSstatus is -1 and the workbook file is found;
        ' otherwise the routine returns at once and the tables keep the rows set by
        ' Make_Datenbelegen, which therefore has to run before it.
        If Utility.GlobalXLSstatus <> -1 Or UTILITYFindeDatei(Datei, "") = False Then Exit Sub
        xlsWND = Utility.GlobalXLS

        Try
            Utility.Utility_ErrPos = "02:Make_EXCEL_Datenbelegen"
            ' Alerts are off while all open workbooks of the instance are closed and the file is
            ' opened read-only with the password, so Excel shows no prompt.
            xlsWND.Application.DisplayAlerts = False
            xlsWND.Workbooks.Close()
            xlsWND.Workbooks.Open(FileName:=Datei, ReadOnly:=True, Password:=DiaText.Global_XLSKlappenPasswort)
            xlsWND.Application.DisplayAlerts = True

            ' Three series times seven kinds give 21 sheet names, e.g. "Typ" & "802" &
            ' "bauformenantrieb1" = "Typ802bauformenantrieb1"; each must match a Case below
            ' exactly, so renaming a table means changing both the sheet and the Case.
            For Each Serie As String In New String() {"803", "802", "801"}
                For Each Art As String In New String() {"bauformen0", "bauformen1", "bauformen2", "bauformenantrieb0", "bauformenantrieb1", "bauformenantrieb2", "bauformenantrieb3"}
                    Blatt = "Typ" & Serie & Art
                    Utility.Utility_ErrPos = "03:Make_EXCEL_Datenbelegen:" & Blatt
                    Try
                        ' Worksheets(name) raises an error for a missing sheet; the Catch
                        ' continues with the next kind, since Continue For applies to the
                        ' innermost loop, and leaves that table as it was.
                        xlsWND.Worksheets(Blatt).Activate()
                    Catch
                        Continue For
                    End Try
                    ' A new list per sheet, so each table receives its own array.
                    Zeilen = New List(Of String)
                    For i = 1 To 1000
                        ' Appending "" turns an empty cell into "" before CStr, so an empty cell
                        ' ends the list like blank text.
                        Zeile = CStr(xlsWND.Cells(i, 1).Value & "")
                        ' Reading stops at the first row that is blank after trimming or reads
                        ' {EOB} in any case, and after 1000 rows at most; stored rows keep their
                        ' spaces, which the fixed column positions rely on.
                        If Trim(Zeile) = "" Or UCase(Trim(Zeile)) = "{EOB}" Then Exit For
                        Zeilen.Add(Zeile)
                    Next i
                    ' A sheet whose first cell is blank keeps the earlier table.
                    If Zeilen.Count = 0 Then Continue For
                    ' ToArray is 0-based, so UBound is count - 1: three rows give _anz = 2, the
                    ' same convention as Make_Datenbelegen.
                    Tabelle = Zeilen.ToArray()
                    Select Case Blatt
                        Case "Typ803bauformen0" : Typ803bauformen0 = Tabelle : Typ803bauformen0_anz = UBound(Tabelle)
                        Case "Typ803bauformen1" : Typ803bauformen1 = Tabelle : Typ803bauformen1_anz = UBound(Tabelle)
                        Case "Typ803bauformen2" : Typ803bauformen2 = Tabelle : Typ803bauformen2_anz = UBound(Tabelle)
                        Case "Typ802bauformen0" : Typ802bauformen0 = Tabelle : Typ802bauformen0_anz = UBound(Tabelle)
                        Case "Typ802bauformen1" : Typ802bauformen1 = Tabelle : Typ802bauformen1_anz = UBound(Tabelle)
                        Case "Typ802bauformen2" : Typ802bauformen2 = Tabelle : Typ802bauformen2_anz = UBound(Tabelle)
                        Case "Typ801bauformen0" : Typ801bauformen0 = Tabelle : Typ801bauformen0_anz = UBound(Tabelle)
                        Case "Typ801bauformen1" : Typ801bauformen1 = Tabelle : Typ801bauformen1_anz = UBound(Tabelle)
                        Case "Typ801bauformen2" : Typ801bauformen2 = Tabelle : Typ801bauformen2_anz = UBound(Tabelle)
                        ' Drive tables have no count, so only the array is replaced; the rows read
                        ' must cover every size index of the series.
                        Case "Typ803bauformenantrieb0" : Typ803bauformenantrieb0 = Tabelle
                        Case "Typ803bauformenantrieb1" : Typ803bauformenantrieb1 = Tabelle
                        Case "Typ803bauformenantrieb2" : Typ803bauformenantrieb2 = Tabelle
                        Case "Typ803bauformenantrieb3" : Typ803bauformenantrieb3 = Tabelle
                        Case "Typ802bauformenantrieb0" : Typ802bauformenantrieb0 = Tabelle
                        Case "Typ802bauformenantrieb1" : Typ802bauformenantrieb1 = Tabelle
                        Case "Typ802bauformenantrieb2" : Typ802bauformenantrieb2 = Tabelle
                        Case "Typ802bauformenantrieb3" : Typ802bauformenantrieb3 = Tabelle
                        Case "Typ801bauformenantrieb0" : Typ801bauformenantrieb0 = Tabelle
                        Case "Typ801bauformenantrieb1" : Typ801bauformenantrieb1 = Tabelle
                        Case "Typ801bauformenantrieb2" : Typ801bauformenantrieb2 = Tabelle
                        Case "Typ801bauformenantrieb3" : Typ801bauformenantrieb3 = Tabelle
                    End Select
                Next Art
            Next Serie

        Catch ex As Exception
            ' Any other error ends the reading: tables assigned before it keep their new rows,
            ' later ones keep the old. The title includes Utility_ErrPos, which after step 03
            ' names the sheet being read.
            Utility.Utility_Titel = UDIALOG(0, 0) & " [" & Utility.Utility_ErrPos & "]"
            Utility.Utility_Meldung = UDIALOG(0, 64) & Utility.Utility_NL & ex.Message
            Utility.Utility_Antwort = MsgBox(Utility.Utility_Meldung, MsgBoxStyle.Critical, Utility.Utility_Titel)
        End Try

        Try
            ' Closing is tried after both success and error; a failure here, for example with no
            ' active workbook, is ignored.
            xlsWND.ActiveWorkbook.Close()
        Catch
        End Try

    End Sub

End Module
