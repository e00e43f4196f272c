Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports TMODULV01

''' <summary>
''' Das Textmodul über seinen eigenen Code: Start bis START, Formular und Datensatz in beide
''' Richtungen, Word-Dokument aus einer Textmodul-Vorlage mit #TMn#-Marken (Word-Stand-in).
''' </summary>
Public Class TMODULV01Tests
    Implements IDisposable

    ''' <summary>
    ''' Per-test scratch folder with a trailing "/", because every path below is built by appending
    ''' a file name with &amp;, for example Ordner &amp; "WORD_TMODULV01.LOG".
    ''' </summary>
    Private ReadOnly Ordner As String
    ''' <summary>
    ''' Collects the messages the module shows; the Word test reads d.Meldungen, and Dispose
    ''' releases it.
    ''' </summary>
    Private ReadOnly d As New Dialoge

    Public Sub New()
        ' The GUID in "N" format gives each test instance its own folder, so tests never see each
        ' other's templates or documents.
        Ordner = Path.Combine(Path.GetTempPath(), "TMODULV01.Tests." & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Ordner)
        '-- eigene VBREG-Anwendung, damit die Tests die Einstellungen der Suite nicht ändern
        Utility_VBREGProgInit = "TMODULV01_TESTS.INI"
        MyWait = New WAIT
        ' Loads the defaults first; the assignments below then point templates, temp folder and
        ' Word log at the test folder.
        Assert.NotEqual(0, UTILITYVorbelegung())
        Utility_ProgPfadSystemVorlagen = Ordner
        Utility_Lokal_Babsy32TempDir = Ordner
        Utility_WordLogDatei = Ordner & "WORD_TMODULV01.LOG"
        ' In the Word test, language 1 and form1_ivorlage 3 go with the template file
        ' TMODULV01_S01_A03.DOC written there.
        Utility_WordVorlage = "TMODULV01_S?_A#.DOC"
        Utility_DruckSprache = 1
        ' Every test starts with an unchanged record; the description test clears this flag again
        ' after its edit sets it.
        Utility_MussModulGespeichertWerden = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        d.Dispose()
        ' Deletion errors are swallowed so that cleanup never fails a test.
        Try
            Directory.Delete(Ordner, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Searches nested containers too; if no control has the name, indexing (0) throws and the test
    ''' fails.
    ''' </summary>
    Private Shared Function Feld(ByVal f As Form, ByVal Name As String) As Control
        Return f.Controls.Find(Name, True)(0)
    End Function

    '-- ein Datensatz, wie Auslesen ihn ablegt: Text und Unicode-Puffer
    Private Shared Sub Belegen(ByRef Text As String, ByRef Puffer() As Byte, ByVal Wert As String)
        ' Fills the text and its UTF-16 buffer together, so "Ende" yields 8 bytes.
        Text = Wert
        Puffer = Encoding.Unicode.GetBytes(Wert)
    End Sub

    <Fact>
    Public Sub Start_LizenzregelLaesstTMODULzuUndSTARTzeigtDenLeerenDatensatz()
        ' -1 is True in VB, so the licence check must allow module TMODUL.
        Assert.Equal(-1, UTILITYModulErlaubt(9999, 77, "TMODUL", "", ""))
        BauBlank("SOLO")

        Using f As New START
            f.Show()
            Assert.Equal(MDIALOG(1, 1), f.Text)
            Assert.Equal("Textmodul 01", Feld(f, "Text0_0").Text)
            Assert.Equal(MDIALOG(1, 11), Feld(f, "Label1_0").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FormMitWertenBelegen_DannAuslesenBehaeltDieWerte()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Belegen(bau.ModulBezeichnung, bau.ModulBezeichnungUnicode, "Armatur 7")
            Belegen(bau.form1_titel2, bau.form1_titel2_unicode, "Prüfung")
            Belegen(bau.form1_tm0, bau.form1_tm0_unicode, "Werkstoff 1.4571")
            Belegen(bau.form1_tm30, bau.form1_tm30_unicode, "Ende")
            ' Fields are offset by two from the record: form1_tm0 shows in Text1_2 and form1_tm30
            ' in Text1_32.
            Assert.True(f.FormMitWertenBelegen("DATENLADEN"))
            Assert.Equal("Werkstoff 1.4571", Feld(f, "Text1_2").Text)
            Assert.Equal("Ende", Feld(f, "Text1_32").Text)

            ' The record is cleared before Auslesen, so any value found afterwards came from the
            ' form; form1_tm1 stays "" because its field was empty.
            BauBlank("SOLO")
            f.Auslesen("")
            Assert.Equal("Armatur 7", bau.ModulBezeichnung)
            Assert.Equal("Prüfung", bau.form1_titel2)
            Assert.Equal("Werkstoff 1.4571", bau.form1_tm0)
            Assert.Equal("Ende", bau.form1_tm30)
            Assert.Equal("", bau.form1_tm1)
            Assert.Equal("Werkstoff 1.4571", Encoding.Unicode.GetString(bau.form1_tm0_unicode))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Schaltknoepfe8_SchreibtDasDokumentAusDerVorlageMitZweiMarken()
        ' #TM1# gets no value, and the expected output shows "[ ]": an empty field is written as
        ' one space.
        File.WriteAllText(Ordner & "TMODULV01_S01_A03.DOC", "#titel1#" & vbLf & "Werkstoff: #TM0#, Prüfdruck: #TM12#" & vbLf & "[#TM1#]" & vbLf)
        Dim Daten As String = Ordner & "ARMATUR.TMODULV01"
        BauBlank("SOLO")
        Belegen(bau.form1_titel1, bau.form1_titel1_unicode, "Datenblatt")
        Belegen(bau.form1_tm0, bau.form1_tm0_unicode, "1.4571")
        Belegen(bau.form1_tm12, bau.form1_tm12_unicode, "16 bar")
        bau.form1_ivorlage = 3
        bau.Berechnet = 2
        ' The record is written as binary so that UTILITYDatenLaden reads it back the way a saved
        ' data file would be read.
        Dim fn As Integer = FreeFile()
        FileOpen(fn, Daten, OpenMode.Binary)
        FilePut(fn, bau)
        FileClose(fn)

        Using f As New START
            Assert.True(UTILITYDatenLaden(f, New StatusBarPanel, Daten, ""))
            f.Show()
            ' The document lands next to the data file under its base name plus "_TMODULV01.DOC":
            ' ARMATUR.TMODULV01 becomes ARMATUR_TMODULV01.DOC.
            f.Schaltknoepfe(8)
            f.Close()
        End Using

        Dim Dokument As String = Ordner & "ARMATUR_TMODULV01.DOC"
        Assert.Equal(Dokument, Utility_AktuelleWORDDatendatei)
        Assert.Equal("Datenblatt" & vbLf & "Werkstoff: 1.4571, Prüfdruck: 16 bar" & vbLf & "[ ]" & vbLf, File.ReadAllText(Dokument))
        Assert.Contains(UDIALOG(0, 44), d.Meldungen)
    End Sub
    '-- "..." neben dem Ergebnisfeld vergrößert es bis zur Ergebnisleiste und stellt es wieder zurück
    <Fact>
    Public Sub ButtonErgGross_vergroessertDasErgebnisfeldUndStelltEsZurueck()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            Dim Normal As Drawing.Rectangle = f.RTB1.Bounds
            f.ButtonErgGross.PerformClick()
            ' Enlarged, the result box spans Panel1's full client width from the top down to the
            ' top edge of GroupBoxErgebnis.
            Assert.Equal(New Drawing.Rectangle(0, 0, f.Panel1.ClientSize.Width, f.GroupBoxErgebnis.Top), f.RTB1.Bounds)
            f.ButtonErgGross.PerformClick()
            Assert.Equal(Normal, f.RTB1.Bounds)
            f.Close()
        End Using
    End Sub

    '-- "..." neben der Bezeichnung öffnet die Modulbezeichnungen; eine Eingabe dort ändert den
    '-- Datensatz (Speicherstatus "T"), und das Formular darunter nimmt danach wieder Eingaben an
    <Fact>
    Public Sub ButtonModulBezAlle_OeffnetDieModulbezeichnungenUndMarkiertDenDatensatzGeaendert()
        BauBlank("SOLO")
        Using f As New START
            f.Show()
            ' The click only returns after ModulBezAlle is done, so a timer on the message loop
            ' fills in and closes that form while the click runs.
            Dim Uhr As New Timer With {.Interval = 100}
            AddHandler Uhr.Tick, Sub()
                                     For Each m As ModulBezAlle In Application.OpenForms.OfType(Of ModulBezAlle).ToList()
                                         ' The timer is disposed on the first tick, so the dialog
                                         ' is driven only once.
                                         Uhr.Dispose()
                                         m.Text1_2.Text = "Valve"
                                         ' OnKeyPress is protected, so reflection raises the key
                                         ' press that marks the entry as changed.
                                         GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.Text1_2, {New KeyPressEventArgs("e"c)})
                                         ' Clicks the first toolbar button; the assertions that
                                         ' follow expect the dialog gone and the form enabled
                                         ' again.
                                         GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.ToolBar1, {New ToolBarButtonClickEventArgs(m.ToolBar1.Buttons(0))})
                                     Next
                                 End Sub
            Uhr.Start()
            f.ButtonModulBezAlle.PerformClick()
            Assert.True(f.Enabled)
            Assert.Equal("T", f.StatusBarPanelSpeicherstatus.Text)
            ' ModulBezeichnungAlle holds 80-character slots, and the entry from Text1_2 sits in
            ' the second slot, which starts at character 81.
            Assert.Equal("Valve", Trim(Mid(bau.ModulBezeichnungAlle, 81, 80)))
            Utility_MussModulGespeichertWerden = False
            f.Close()
        End Using
    End Sub

    '-- jede Form des Teils baut sich mit ihren Ressourcen (.resx) auf
    <Fact>
    Public Sub JedeFormLaesstSichBauen()
        For Each t As Type In GetType(TMODULV01.START).Assembly.GetTypes()
            ' Only forms with a parameterless constructor can be built here; each is disposed
            ' right after construction.
            If GetType(Form).IsAssignableFrom(t) AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                CType(Activator.CreateInstance(t), Form).Dispose()
            End If
        Next
    End Sub
End Class
