' Finishes an evaluation run and writes formatted lines into the rich text box RTB1. EndAuswertung
' first calls KON_Mediendaten and stops if it reports an error. It then copies the zeigerg list
' and label controls into the Temperg controls. It counts the results and either shows a "no
' results" dialog or hands mwandlung, strahl and norm on to AuswertenErgebnis. FehlerInfoText
' inserts optional indent bitmaps, an icon bitmap and one line of coloured text at the current
' RTB1 selection. Both subs write Utility_ErrPos as they go, and the message titles and trace
' output read it from there.
Imports System.Drawing
Imports System.Drawing.Color
Imports ADLABELEX

Imports System.Resources
Imports Microsoft.Win32

Partial Public Class daten1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' EndFehler is the result for the caller: 0 on success, the ProgFehler value when a helper
    ''' fails, or 1 when there are no results. norm is not read here and goes unchanged to
    ''' AuswertenErgebnis.
    ''' </summary>
    Private Sub EndAuswertung(ByVal TW As System.Diagnostics.TextWriterTraceListener, _
     ByRef EndFehler As Integer, ByVal norm As String)

        ' mwandlung and strahl are passed to KON_Mediendaten, and the same variables are later
        ' passed to AuswertenErgebnis, so both calls must keep this order.
        Dim mwandlung As Single
        Dim strahl As Single

        ' Every runtime error below shows a message with the current Utility_ErrPos in its title.
        ' The ProgFehler checks set EndFehler and leave the sub.
        On Error GoTo ERR_DREHPI

        Utility_ErrPos = "01:EndAuswertung"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 0, 0, 0)

        Utility_ErrPos = "02:EndAuswertung"
        ' EndFehler is cleared first, so a caller that reuses the variable sees success unless a
        ' later step sets it again.
        EndFehler = 0

        Dim i As Integer
        Dim ProgFehler As Integer = 0

        ' If this call fails, the sub returns before any list is cleared, so the Temperg controls
        ' keep their earlier contents.
        KON_Mediendaten(TW, ProgFehler, mwandlung, strahl)

        If ProgFehler <> 0 Then EndFehler = ProgFehler : Exit Sub

        ' All targets are emptied before the copies below, so each copy replaces the old entries;
        ' without this, repeated runs would append duplicates.
        TempEintritt.Items.Clear()
        TempAustritt.Items.Clear()
        Temperg_0.Items.Clear()
        Temperg_1.Items.Clear()
        Temperg_2.Items.Clear()
        Temperg_3.Items.Clear()
        Temperg_4.Items.Clear()
        Temperg_5.Items.Clear()
        Temperg_6.Items.Clear()
        Temperg_7.Items.Clear()
        Temperg_8.Items.Clear()
        Temperg_9.Items.Clear()
        Temperg_10.Items.Clear()
        Temperg_11.Items.Clear()
        Temperg_12.Items.Clear()
        Temperg_13.Items.Clear()
        Temperg_14.Items.Clear()
        Temperg_15.Items.Clear()
        Temperg_16.Items.Clear()
        Temperg_17.Items.Clear()
        Temperg_18.Items.Clear()
        Temperg_19.Items.Clear()
        Temperg_20.Items.Clear()
        Temperg_21.Items.Clear()
        Temperg_22.Items.Clear()
        Temperg_23.Items.Clear()
        Temperg_24.Items.Clear()
        Temperg_25.Items.Clear()
        Temperg_26.Items.Clear()
        Temperg_27.Items.Clear()

        ' Each zeigerg_N list is copied item by item, as strings, into the Temperg_N list with the
        ' same index. An empty source gives the loop range 0 To -1, which runs zero times and
        ' leaves the target empty.
        For i = 0 To zeigerg_0.Items.Count - 1
            Temperg_0.Items.Add(zeigerg_0.Items(i).ToString)
        Next
        For i = 0 To zeigerg_1.Items.Count - 1
            Temperg_1.Items.Add(zeigerg_1.Items(i).ToString)
        Next
        For i = 0 To zeigerg_2.Items.Count - 1
            Temperg_2.Items.Add(zeigerg_2.Items(i).ToString)
        Next
        For i = 0 To zeigerg_3.Items.Count - 1
            Temperg_3.Items.Add(zeigerg_3.Items(i).ToString)
        Next
        For i = 0 To zeigerg_4.Items.Count - 1
            Temperg_4.Items.Add(zeigerg_4.Items(i).ToString)
        Next
        For i = 0 To zeigerg_5.Items.Count - 1
            Temperg_5.Items.Add(zeigerg_5.Items(i).ToString)
        Next
        For i = 0 To zeigerg_6.Items.Count - 1
            Temperg_6.Items.Add(zeigerg_6.Items(i).ToString)
        Next
        For i = 0 To zeigerg_7.Items.Count - 1
            Temperg_7.Items.Add(zeigerg_7.Items(i).ToString)
        Next
        For i = 0 To zeigerg_8.Items.Count - 1
            Temperg_8.Items.Add(zeigerg_8.Items(i).ToString)
        Next
        For i = 0 To zeigerg_9.Items.Count - 1
            Temperg_9.Items.Add(zeigerg_9.Items(i).ToString)
        Next
        For i = 0 To zeigerg_10.Items.Count - 1
            Temperg_10.Items.Add(zeigerg_10.Items(i).ToString)
        Next
        For i = 0 To zeigerg_11.Items.Count - 1
            Temperg_11.Items.Add(zeigerg_11.Items(i).ToString)
        Next
        For i = 0 To zeigerg_12.Items.Count - 1
            Temperg_12.Items.Add(zeigerg_12.Items(i).ToString)
        Next
        For i = 0 To zeigerg_13.Items.Count - 1
            Temperg_13.Items.Add(zeigerg_13.Items(i).ToString)
        Next
        For i = 0 To zeigerg_14.Items.Count - 1
            Temperg_14.Items.Add(zeigerg_14.Items(i).ToString)
        Next
        For i = 0 To zeigerg_15.Items.Count - 1
            Temperg_15.Items.Add(zeigerg_15.Items(i).ToString)
        Next
        For i = 0 To zeigerg_16.Items.Count - 1
            Temperg_16.Items.Add(zeigerg_16.Items(i).ToString)
        Next
        For i = 0 To zeigerg_17.Items.Count - 1
            Temperg_17.Items.Add(zeigerg_17.Items(i).ToString)
        Next
        For i = 0 To zeigerg_18.Items.Count - 1
            Temperg_18.Items.Add(zeigerg_18.Items(i).ToString)
        Next
        For i = 0 To zeigerg_19.Items.Count - 1
            Temperg_19.Items.Add(zeigerg_19.Items(i).ToString)
        Next
        For i = 0 To zeigerg_20.Items.Count - 1
            Temperg_20.Items.Add(zeigerg_20.Items(i).ToString)
        Next
        For i = 0 To zeigerg_21.Items.Count - 1
            Temperg_21.Items.Add(zeigerg_21.Items(i).ToString)
        Next
        For i = 0 To zeigerg_22.Items.Count - 1
            Temperg_22.Items.Add(zeigerg_22.Items(i).ToString)
        Next
        For i = 0 To zeigerg_23.Items.Count - 1
            Temperg_23.Items.Add(zeigerg_23.Items(i).ToString)
        Next
        For i = 0 To zeigerg_24.Items.Count - 1
            Temperg_24.Items.Add(zeigerg_24.Items(i).ToString)
        Next
        For i = 0 To zeigerg_25.Items.Count - 1
            Temperg_25.Items.Add(zeigerg_25.Items(i).ToString)
        Next
        For i = 0 To zeigerg_26.Items.Count - 1
            Temperg_26.Items.Add(zeigerg_26.Items(i).ToString)
        Next
        For i = 0 To zeigerg_27.Items.Count - 1
            Temperg_27.Items.Add(zeigerg_27.Items(i).ToString)
        Next
        ' The zeigerg_tempeintritt and zeigerg_tempaustritt lists go to TempEintritt and
        ' TempAustritt in the same way.
        For i = 0 To zeigerg_tempeintritt.Items.Count - 1
            TempEintritt.Items.Add(zeigerg_tempeintritt.Items(i).ToString)
        Next
        For i = 0 To zeigerg_tempaustritt.Items.Count - 1
            TempAustritt.Items.Add(zeigerg_tempaustritt.Items(i).ToString)
        Next

        ' The four label texts are mirrored one to one; TempergLabel_0 is set separately from the
        ' result count.
        TempergLabel_1.Text = zeigerg_TempergLabel_1.Text
        TempergLabel_2.Text = zeigerg_TempergLabel_2.Text
        TempergLabel_3.Text = zeigerg_TempergLabel_3.Text
        TempergLabel_4.Text = zeigerg_TempergLabel_4.Text

        'Ergebnis laden
        erganzahl = Temperg_12.Items.Count
        ' Only Temperg_12 sets the result count. For example, 5 items give erganzahl 5 and the
        ' label "5", and the evaluation branch runs.
        TempergLabel_0.Text = CStr(erganzahl)

        ' A count of zero clears the result output and shows a critical message built from two
        ' MDIALOG texts joined by a line break.
        If (erganzahl <= 0) Then
            ErgebnisClear("ENDAUSWERTUNG", "RTB1.NOClear")
            'DialogBox 132
            Utility_ErrPos = "03:EndAuswertung"
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = MDIALOG(2, 132) & Utility_NL
            Utility_Meldung = Utility_Meldung & MDIALOG(2, 133)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' EndFehler is set to 1 on this path, when there are no results.
            EndFehler = 1
        Else
            'Ergebnisse auswerten
            AuswertenErgebnis(TW, ProgFehler, norm, mwandlung, strahl, 0)
            ' A failure inside AuswertenErgebnis returns early, so the closing trace line below is
            ' not written.
            If ProgFehler <> 0 Then EndFehler = ProgFehler : Exit Sub
        End If

        Utility_ErrPos = "99:EndAuswertung"
        UTILITYDebugAusgabe(TW, "[" & Utility_ErrPos & "]", 0, 0, 0)

        '-----------------------------------------------------------------------------

        On Error GoTo 0
        ' Exit Sub keeps normal flow from falling into the error handler below.
        Exit Sub

' The handler shows the error number and its text. Resume Next then continues with the statement
' after the failing one, so the sub runs on to its end and the handler itself never changes
' EndFehler.
ERR_DREHPI:
        '********************
        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
        Utility_Meldung = Utility_Meldung & LTrim(Str(Err().Number)) & " : " & ErrorToString(Err().Number)
        Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)

        Resume Next

        '-----------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Adds one line to RTB1: einzug blank bitmaps, then the bitmap datei, then text plus zusatz1
    ''' in the chosen font, size and colour. Every optional argument has a default.
    ''' </summary>
    Private Sub FehlerInfoText(ByVal einzug As Integer, ByVal datei As String, ByVal text As String, Optional ByVal zusatz1 As String = "", _
    Optional ByVal zeichensatz As String = "", _
    Optional ByVal groesse As Integer = 0, _
    Optional ByVal farbe As String = "", _
    Optional ByVal ordner As String = "")

        Dim A As Integer
        Dim dircolor As System.Drawing.Color
        Dim newtext As String
        Dim datapfad As String

        'Eckige Klammern('[',']') und Geschweifte Klammern ('{','}') nicht erlaubt
        '-> Anpassung 2011-10-13
        UTILITYStringReplace("X1", "81H", zusatz1)
        ' zusatz1 goes through three UTILITYStringReplace calls before it is appended below.
        UTILITYStringReplace("X2", "68H", zusatz1)
        UTILITYStringReplace("X3", "67H", zusatz1)

        Utility_ErrPos = "01:FehlerInfoText"

        newtext = text
        ' zusatz1 is appended only when it has non-blank content; for example, text "Fehler" with
        ' zusatz1 " (3)" gives "Fehler (3)".
        If Trim(zusatz1) <> "" Then
            newtext = newtext & zusatz1
        End If
        ' A blank file name, a blank font or a size of 0 fall back to INFO.BMP, Courier New and 8.
        If Trim(datei) = "" Then datei = "INFO.BMP"
        If Trim(zeichensatz) = "" Then zeichensatz = "Courier New"
        If groesse = 0 Then groesse = 8

        'Nur diese Farben sind als ListItem erlaubt
        dircolor = System.Drawing.Color.Black
        ' The colour names are matched after trimming and upper-casing, so " rot " gives Red. Any
        ' other value, including empty, leaves Black.
        If UCase(Trim(farbe)) = "BLACK" Then dircolor = System.Drawing.Color.Black
        If UCase(Trim(farbe)) = "ROT" Then dircolor = System.Drawing.Color.Red
        If UCase(Trim(farbe)) = "BLAU" Then dircolor = System.Drawing.Color.Blue
        If UCase(Trim(farbe)) = "DUNKELGRÜN" Then dircolor = System.Drawing.Color.DarkGreen

        ' The icon comes from the system image folder unless ordner is TEMP. The indent bitmaps
        ' always come from the system image folder.
        datapfad = Utility_ProgPfadSystemBilder
        If UCase(Trim(ordner)) = "TEMP" Then datapfad = Utility_Lokal_Babsy32TempDir

        RTB1.Focus()

        'Vor Text x LEER.BMP einfügen
        If einzug > 0 Then
            ' One LEER.BMP is inserted per einzug step; zero or a negative value inserts none.
            For A = 1 To einzug
                UTILITYBitmapEinfuegen(RTB1, Utility_ProgPfadSystemBilder & "LEER.BMP")
            Next
        End If
        UTILITYBitmapEinfuegen(RTB1, datapfad & datei)
        ' Colour and font are set after the bitmaps, so they apply to the text inserted next and
        ' not to the images.
        RTB1.SelectionColor = dircolor
        Using selFont As New System.Drawing.Font(zeichensatz, groesse)
            RTB1.SelectionFont = selFont
        End Using
        'Text einfügen
        RTB1.SelectedText = newtext & vbCr
    End Sub


End Class
