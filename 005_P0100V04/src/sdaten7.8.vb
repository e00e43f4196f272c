' Click handlers for a family of ListViews read the clicked row and hand its record number to an
' evaluation routine. Each handler first finds the clicked list from the sender's control name,
' maps it to a short list key such as "O", "C", "B" or a digit, takes the first selected row and
' reads the record number from its third column. It then clears RTB1, calls the matching Auswerten
' routine with key and number, and finally calls ErgebnisClear. Every handler returns at once
' while NichtAusfuehren is True. AuswertenLVInfoBelegen appends a coloured three-column row to
' LVInfo.
Partial Public Class sdaten7
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets only the computed values through BauBlank and marks the form as modified; Woher and
    ''' aktion are upper-cased but do not change what happens here.
    ''' </summary>
    Private Sub ErgebnisClear(Optional Woher As String = "", Optional aktion As String = "")
        Utility.Utility_ErrPos = "01:ErgebnisClear"
        Woher = Woher.ToUpper()
        aktion = aktion.ToUpper()
        Utility.Utility_ErrPos = "02:ErgebnisClear"
        [Global].Global_FormModify = -1
        Utility.Utility_ErrPos = "03:ErgebnisClear"
        ' form2_Ueberkritisch_Dampf_ASME is saved before BauBlank and written back afterwards, so
        ' the reset of computed values leaves this one setting as it was; removing the save and
        ' restore would let the reset overwrite it.
        Dim UeberkritischMerker As Integer = GlobalBufferV4.bau.form2_Ueberkritisch_Dampf_ASME
        Module1.BauBlank("NURBERECHNETEWERTE")
        GlobalBufferV4.bau.form2_Ueberkritisch_Dampf_ASME = UeberkritischMerker
    End Sub


    ''' <summary>
    ''' Shared by LV_SM_C and LV_SM_B; the sender's name selects the list and its key, "C" or "B".
    ''' </summary>
    Private Sub LV_SM_C_Click(sender As Object, e As EventArgs) Handles LV_SM_C.Click, LV_SM_B.Click

        Dim aName As String = ""                'Name des Controls und Formatierung
        Dim i As Integer

        Dim Satznummer As String = ""             'Nummer des Datensatzes
        Dim ListName As String = ""             'Welches ListView
        Dim iZiel As Integer
        Dim SendList As System.Windows.Forms.ListView = Nothing
        ' Returns at once while NichtAusfuehren is True, so clicks made during that state trigger
        ' no evaluation and no reset.
        If NichtAusfuehren = True Then Exit Sub

        Utility.Utility_ErrPos = "01:LV_SM_C_SelectedIndexChanged"
        aName = sender.name
        aName = UCase(aName)

        ' If the name matches neither list, SendList stays Nothing. The loop below then throws
        ' inside its Try, IndexSelectedEva remains -1, and the handler exits without calling
        ' ErgebnisClear.
        If aName = "LV_SM_C" Then
            SendList = LV_SM_C
            ListName = "C"
        End If
        If aName = "LV_SM_B" Then
            SendList = LV_SM_B
            ListName = "B"
        End If

        Dim SelectedInitiatorNr As Integer
        Dim IndexSelectedEva As Integer
        Try
            IndexSelectedEva = -1
            ' Only the first selected row counts. With rows 0 to 4 and rows 1 and 3 selected,
            ' IndexSelectedEva becomes 1.
            For SelectedInitiatorNr = 0 To SendList.Items.Count - 1
                If SendList.Items(SelectedInitiatorNr).Selected Then
                    IndexSelectedEva = SelectedInitiatorNr
                    Exit For
                End If
            Next
        Catch
        End Try
        ' With no selection the handler leaves before ErgebnisClear, so the computed values stay
        ' untouched.
        If IndexSelectedEva = -1 Then Exit Sub
        Try
            ' The third column (SubItems(2)) holds the record number, for example the text "17",
            ' which becomes iZiel = 17. Text that CInt cannot convert throws before RTB1 is
            ' cleared. The exception is caught, no evaluation runs, but ErgebnisClear still does.
            Satznummer = SendList.Items(IndexSelectedEva).SubItems(2).Text
            iZiel = CInt(Satznummer)
            RTB1.Clear()
            AuswertenSM(ListName, iZiel)
        Catch
        End Try

        ' Runs after every evaluation attempt that had a selected row, including ones that failed
        ' inside the Try.
        ErgebnisClear()
    End Sub


    ''' <summary>
    ''' Serves three lists with the keys "O", "C" and "B". The routine called depends on the row's
    ''' content, not on the list that was clicked.
    ''' </summary>
    Private Sub LV_SAPI_O_Click(sender As Object, e As EventArgs) Handles LV_SAPI_O.Click, LV_SAPI_C.Click, LV_SAPI_B.Click
        Dim aName As String = ""                'Name des Controls und Formatierung
        Dim i As Integer

        Dim Satznummer As String = ""             'Nummer des Datensatzes
        Dim DatensatzNummer As String = ""        'Nummer des Datensatzes
        Dim GelesenerDatensatz As String = ""     'Gelesene Daten aus der Tabelle

        Dim Typ1 As String = ""
        Dim Tatsaechlich As String = ""
        Dim ListName As String = ""             'Welches ListView
        Dim iZiel As Integer
        Dim SendList As System.Windows.Forms.ListView = Nothing
        If NichtAusfuehren = True Then Exit Sub

        Utility.Utility_ErrPos = "01:LV_SAPI_O_SelectedIndexChanged"
        aName = sender.name
        aName = UCase(aName)

        If aName = "LV_SAPI_O" Then
            SendList = LV_SAPI_O
            ListName = "O"
        End If
        If aName = "LV_SAPI_C" Then
            SendList = LV_SAPI_C
            ListName = "C"
        End If
        If aName = "LV_SAPI_B" Then
            SendList = LV_SAPI_B
            ListName = "B"
        End If

        Dim SelectedInitiatorNr As Integer
        Dim IndexSelectedEva As Integer
        Try
            IndexSelectedEva = -1
            For SelectedInitiatorNr = 0 To SendList.Items.Count - 1
                If SendList.Items(SelectedInitiatorNr).Selected Then
                    IndexSelectedEva = SelectedInitiatorNr
                    Exit For
                End If
            Next
        Catch
        End Try
        If IndexSelectedEva = -1 Then Exit Sub
        Try
            ' The seventh column holds "|"-separated data, and its first field is the type. For
            ' example "SDIN|..." gives Typ1 = "SDIN". A row with fewer than seven columns throws
            ' here and skips straight to ErgebnisClear.
            GelesenerDatensatz = SendList.Items(IndexSelectedEva).SubItems(6).Text
            Dim loc() As String = Split(GelesenerDatensatz, "|")
            Typ1 = loc(0)

            Satznummer = SendList.Items(IndexSelectedEva).SubItems(2).Text
            iZiel = CInt(Satznummer)
            RTB1.Clear()
            ' Only "SAPI" and "SDIN" lead to an evaluation; any other type leaves RTB1 empty,
            ' since it was already cleared above.
            If Typ1 = "SAPI" Then
                AuswertenSAPI(ListName, iZiel)
            End If
            If Typ1 = "SDIN" Then
                AuswertenSDIN(ListName, iZiel)
            End If
        Catch
        End Try

        ErgebnisClear()
    End Sub

    ''' <summary>
    ''' Same flow as the SM handler for three lists with the keys "O", "C" and "B", always evaluated
    ''' with AuswertenSDIN.
    ''' </summary>
    Private Sub LV_SDIN_O_Click(sender As Object, e As EventArgs) Handles LV_SDIN_O.Click, LV_SDIN_C.Click, LV_SDIN_B.Click
        Dim aName As String = ""                'Name des Controls und Formatierung
        Dim i As Integer

        Dim Satznummer As String = ""             'Nummer des Datensatzes
        Dim DatensatzNummer As String = ""        'Nummer des Datensatzes
        Dim GelesenerDatensatz As String = ""     'Gelesene Daten aus der Tabelle

        Dim Typ1 As String = ""
        Dim ListName As String = ""             'Welches ListView
        Dim iZiel As Integer
        Dim SendList As System.Windows.Forms.ListView = Nothing
        If NichtAusfuehren = True Then Exit Sub

        Utility.Utility_ErrPos = "01:LV_SDIN_O_SelectedIndexChanged"
        aName = sender.name
        aName = UCase(aName)

        If aName = "LV_SDIN_O" Then
            SendList = LV_SDIN_O
            ListName = "O"
        End If
        If aName = "LV_SDIN_C" Then
            SendList = LV_SDIN_C
            ListName = "C"
        End If
        If aName = "LV_SDIN_B" Then
            SendList = LV_SDIN_B
            ListName = "B"
        End If

        Dim SelectedInitiatorNr As Integer
        Dim IndexSelectedEva As Integer
        Try
            IndexSelectedEva = -1
            For SelectedInitiatorNr = 0 To SendList.Items.Count - 1
                If SendList.Items(SelectedInitiatorNr).Selected Then
                    IndexSelectedEva = SelectedInitiatorNr
                    Exit For
                End If
            Next
        Catch
        End Try
        If IndexSelectedEva = -1 Then Exit Sub
        Try
            Satznummer = SendList.Items(IndexSelectedEva).SubItems(2).Text
            iZiel = CInt(Satznummer)
            RTB1.Clear()
            AuswertenSDIN(ListName, iZiel)
        Catch
        End Try

        ErgebnisClear()

    End Sub


    ''' <summary>
    ''' The keys are the digits at the end of the control names: "0", "1", "2", "4" and "5". Each
    ''' one is passed unchanged to AuswertenVSE.
    ''' </summary>
    Private Sub LV_VSE_0_Click(sender As Object, e As EventArgs) Handles LV_VSE_0.Click, LV_VSE_1.Click, LV_VSE_2.Click, LV_VSE_4.Click, LV_VSE_5.Click
        Dim aName As String = ""                'Name des Controls und Formatierung
        Dim i As Integer

        Dim Satznummer As String = ""             'Nummer des Datensatzes
        Dim DatensatzNummer As String = ""        'Nummer des Datensatzes
        Dim GelesenerDatensatz As String = ""     'Gelesene Daten aus der Tabelle

        Dim Typ1 As String = ""
        Dim ListName As String = ""             'Welches ListView
        Dim iZiel As Integer
        Dim SendList As System.Windows.Forms.ListView = Nothing
        If NichtAusfuehren = True Then Exit Sub

        Utility.Utility_ErrPos = "01:LV_VSE_0_SelectedIndexChanged"
        aName = sender.name
        aName = UCase(aName)

        If aName = "LV_VSE_0" Then
            SendList = LV_VSE_0
            ListName = "0"
        End If
        If aName = "LV_VSE_1" Then
            SendList = LV_VSE_1
            ListName = "1"
        End If
        If aName = "LV_VSE_2" Then
            SendList = LV_VSE_2
            ListName = "2"
        End If
        If aName = "LV_VSE_4" Then
            SendList = LV_VSE_4
            ListName = "4"
        End If
        If aName = "LV_VSE_5" Then
            SendList = LV_VSE_5
            ListName = "5"
        End If

        Dim SelectedInitiatorNr As Integer
        Dim IndexSelectedEva As Integer
        Try
            IndexSelectedEva = -1
            For SelectedInitiatorNr = 0 To SendList.Items.Count - 1
                If SendList.Items(SelectedInitiatorNr).Selected Then
                    IndexSelectedEva = SelectedInitiatorNr
                    Exit For
                End If
            Next
        Catch
        End Try
        If IndexSelectedEva = -1 Then Exit Sub
        Try
            Satznummer = SendList.Items(IndexSelectedEva).SubItems(2).Text
            iZiel = CInt(Satznummer)
            RTB1.Clear()
            AuswertenVSE(ListName, iZiel)
        Catch
        End Try

        ErgebnisClear()
    End Sub


    ''' <summary>
    ''' Wired to LV_SEP_O only, so the list and key "O" are fixed. aName is read but plays no part
    ''' in choosing the list.
    ''' </summary>
    Private Sub LV_SEP_O_Click(sender As Object, e As EventArgs) Handles LV_SEP_O.Click
        Dim aName As String
        Dim i As Integer

        Dim Satznummer As String
        Dim ListName As String
        Dim iZiel As Integer
        Dim SendList As System.Windows.Forms.ListView

        If NichtAusfuehren = True Then Exit Sub

        Utility.Utility_ErrPos = "01:LV_SEP_O_SelectedIndexChanged"
        aName = sender.name
        aName = UCase(aName)

        SendList = LV_SEP_O
        ListName = "O"

        Dim SelectedInitiatorNr As Integer
        Dim IndexSelectedEva As Integer
        Try
            IndexSelectedEva = -1
            For SelectedInitiatorNr = 0 To SendList.Items.Count - 1
                If SendList.Items(SelectedInitiatorNr).Selected Then
                    IndexSelectedEva = SelectedInitiatorNr
                    Exit For
                End If
            Next
        Catch
        End Try
        If IndexSelectedEva = -1 Then Exit Sub
        Try
            Satznummer = SendList.Items(IndexSelectedEva).SubItems(2).Text
            iZiel = CInt(Satznummer)
            RTB1.Clear()
            AuswertenSEP(ListName, iZiel)
        Catch
        End Try

        ErgebnisClear()
    End Sub

    ''' <summary>
    ''' Builds one LVInfo row: s1 in the first column, s2 and s3 in the next two, the given image
    ''' index, and foreground and background colours chosen by name, in the given font.
    ''' </summary>
    Private Sub AuswertenLVInfoBelegen(s1 As String, s2 As String, s3 As String, bildindex As Integer,
                                       Optional vFarbe As String = "BLACK",
                                       Optional hFarbe As String = "WHITE",
                                       Optional zSatz As String = "Courier New",
                                       Optional zGroesse As Single = 8.25)

        Dim itm As ListViewItem
        Dim subitms(0) As String

        ' Names are trimmed and upper-cased before matching, so " red " matches "RED" and gives
        ' Color.Red. A name outside BLACK, WHITE, RED, BLUE and GREEN leaves that colour at its
        ' default value, Color.Empty.
        vFarbe = Trim(UCase(vFarbe))
        hFarbe = Trim(UCase(hFarbe))

        Dim actcolor, actbcolor As System.Drawing.Color

        If vFarbe = "BLACK" Then actcolor = Color.Black
        If hFarbe = "BLACK" Then actbcolor = Color.Black

        If vFarbe = "WHITE" Then actcolor = Color.White
        If hFarbe = "WHITE" Then actbcolor = Color.White

        If vFarbe = "RED" Then actcolor = Color.Red
        If hFarbe = "RED" Then actbcolor = Color.Red

        If vFarbe = "BLUE" Then actcolor = Color.Blue
        If hFarbe = "BLUE" Then actbcolor = Color.Blue

        If vFarbe = "GREEN" Then actcolor = Color.Green
        If hFarbe = "GREEN" Then actbcolor = Color.Green

        subitms(0) = s1

        Utility.Utility_ErrPos = "01 : AuswertenLVInfoBelegen"
        ' Passing the colours and font to the constructor applies them to the whole item; each
        ' call creates a new Font object.
        itm = New ListViewItem(subitms, bildindex, actcolor, actbcolor, New Font(zSatz, zGroesse))
        itm.SubItems.Add(s2)
        itm.SubItems.Add(s3)
        ' Rows are appended at the end, so LVInfo shows them in call order.
        LVInfo.Items.AddRange(New ListViewItem() {itm})
        itm = Nothing
    End Sub

End Class
