' Helpers for valve documents and data: filling Word footers and file-name marks, rebuilding
' cached valve data files, loading the bilingual option tables and summarising drive and gear
' choices. Each routine reads and writes shared state such as bau, MyWait and the Utility_ globals
' rather than returning values, except ArmaturAntriebGetriebe, which hands its results back
' through ByRef parameters. Utility_ErrPos is set at checkpoints so the current stage is known if
' an error occurs. Word calls go through late-bound Object references, so member names are checked
' only at run time.
Imports System.IO.File
Imports System.Type
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Imports DB_Access
Imports WORD = Microsoft.Office.Interop.Word
Imports EXCEL = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms.DialogResult
Imports CDAO = Microsoft.Office.Interop.Access.Dao
Imports ACCESS = Microsoft.Office.Interop.Access
Imports ACCESS_mini = P_2
Imports VB = Microsoft.VisualBasic
Imports CNAPPLICATION = DB_Access.ClassAppl
Imports C2Tabs = P0102V02.VeNummer

Partial Module Module1

    ''' <summary>
    ''' Seite = 0 fills the footer placeholders; Seite &gt; 0 writes the file mark for that page; a
    ''' negative Seite only selects the shape dateiname_1 and changes nothing.
    ''' </summary>
    Private Sub WORDFusszeilen(ByVal DOCVentil As Object, ByVal Seite As Integer, ByVal WordDatei As String, ByVal Datum As String, ByVal Version1 As String)
        Dim a As String
        Dim e As String
        Dim n As Integer
        Dim h As String
        ' Str puts a leading space before non-negative numbers, so Trim is needed: Seite = 3 gives
        ' " 3", trimmed to "3", and h becomes "_3".
        h = "_" & Trim(Str(Seite))
        Utility_ErrPos = "01:WordFusszeilen"
        If Seite = 0 Then
            ' A split window is closed and Normal or Outline view is switched to Print view first,
            ' because the footer can only be reached by SeekView in Print view.
            If DOCVentil.ActiveWindow.View.SplitSpecial <> WORD.WdSpecialPane.wdPaneNone Then DOCVentil.ActiveWindow.Panes(2).Close()
            If DOCVentil.ActiveWindow.ActivePane.View.Type = WORD.WdViewType.wdNormalView Or DOCVentil.ActiveWindow.ActivePane.View.Type = WORD.WdViewType.wdOutlineView Then DOCVentil.ActiveWindow.ActivePane.View.Type = WORD.WdViewType.wdPrintView
            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WORD.WdSeekView.wdSeekCurrentPageFooter
            Utility_ErrPos = "02:WordFusszeilen"
            ' When Utility_WORDFusszeilen is 0 the placeholders get the four Utility_WORDFussFeld
            ' values; otherwise each one gets "~".
            If Utility_WORDFusszeilen = 0 Then
                ' The replacements run ten times, and the selection moves one item to the right
                ' each time, so that placeholders in more than one footer are reached.
                For n = 1 To 10
                    DOCVentil.Selection.MoveRight(Unit:=WORD.WdUnits.wdItem)
                    a = Utility_WORDFussFeld(0)
                    WORDErsetzen(DOCVentil, a, "#erstellt#", False, 10, False, False, 0)
                    a = Utility_WORDFussFeld(1)
                    WORDErsetzen(DOCVentil, a, "#geprueft#", False, 10, False, False, 0)
                    a = Utility_WORDFussFeld(2)
                    WORDErsetzen(DOCVentil, a, "#angebot#", True, 12, False, False, 0)
                    a = Utility_WORDFussFeld(3)
                    WORDErsetzen(DOCVentil, a, "#dokunr#", True, 10, False, False, 0)
                Next
            Else
                For n = 1 To 10
                    DOCVentil.Selection.MoveRight(Unit:=WORD.WdUnits.wdItem)
                    WORDErsetzen(DOCVentil, "~", "#erstellt#", False, 10, False, False, 0)
                    WORDErsetzen(DOCVentil, "~", "#geprueft#", False, 10, False, False, 0)
                    WORDErsetzen(DOCVentil, "~", "#angebot#", True, 12, False, False, 0)
                    WORDErsetzen(DOCVentil, "~", "#dokunr#", True, 10, False, False, 0)
                Next
            End If
            Utility_ErrPos = "03:WordFusszeilen"
            ' Print view is set again on the active pane or on the whole window, depending on
            ' whether the window is split, and then the cursor goes back to the main text.
            If DOCVentil.ActiveWindow.View.SplitSpecial = WORD.WdSpecialPane.wdPaneNone Then
                DOCVentil.ActiveWindow.ActivePane.View.Type = WORD.WdViewType.wdPrintView
            Else
                DOCVentil.ActiveWindow.View.Type = WORD.WdViewType.wdPrintView
            End If
            DOCVentil.ActiveWindow.ActivePane.View.SeekView = WORD.WdSeekView.wdSeekMainDocument
        Else
            Utility_ErrPos = "04:WORD_Fusszeilen_Lokal"
            ' This selects the shape dateiname_1 whatever the page number is; only positive pages
            ' go on to write a mark.
            DOCVentil.ActiveDocument.Shapes("dateiname_1").select()
            If Seite > 0 Then
                e = "dateiname" & h
                ' Worked example: WordDatei "V", Datum "D", Seite 3 and BlattzahlAusdruck "2" give
                ' "V[D]_3v2". The next line puts Utility_ModulVersionKomplettAusdruck and a
                ' backslash in front of it.
                a = WordDatei & "[" & Datum & "]" & h & "v" & Trim(bau.BlattzahlAusdruck)
                a = Utility_ModulVersionKomplettAusdruck & "\" & a
                ' For version "97" the mark goes into a new text box named after the page, for
                ' example dateiname_3; any other version writes it over the #MKennung#
                ' placeholder.
                If Version1 = "97" Then
                    WORDTextBox(DOCVentil, 19, 262, 175, 3, a, "Arial", 0, 7, 0, 0, e)
                Else
                    a = WordDatei & "[" & Datum & "]" & h & "v" & Trim(bau.BlattzahlAusdruck)
                    a = Utility_ModulVersionKomplettAusdruck & "\" & a
                    WORDErsetzen(DOCVentil, a, "#MKennung#", 0, 7, False, False, 0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The work is done only when both bau.Berechnet and bau.TeilBerechnet_0 equal 2; any other
    ''' state leaves the data untouched.
    ''' </summary>
    Public Sub VDATENNeubelegen()
        Dim s As Integer
        Dim a As String
        Dim e As String, h As String, l As String
        Dim n As String
        Dim l2 As String, l3 As Integer
        Dim o As Integer = 0

        If bau.Berechnet = 2 Then
            If bau.TeilBerechnet_0 = 2 Then
                MyWait.LabelInfo.Text = "VDATENNeubelegen"
                MyWait.LabelInfo.Refresh()
                ' ZerlegenArmatur is called with the "NORM" key, and the n it receives is the
                ' value later passed to ArmaturenDaten.
                ZerlegenArmatur("NORM", n, a, e, h, l, l2)
                ' The valve type is matched on the first five characters of form2_armaturintern in
                ' upper case, so "va500x" counts as VA500. A value matching neither prefix does
                ' nothing.
                If UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA500" Then
                    ArmaturenDaten(o, n, "VA500")
                    If o <> 0 Then

                    End If
                End If
                If UCase(Mid(bau.form2_armaturintern, 1, 5)) = "VA510" Then
                    ArmaturenDaten(o, n, "VA510")
                    If o <> 0 Then

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cached data for four pairs of valve type and standard is rebuilt: VA500/DIN, VA500/ASTM,
    ''' VA510/DIN and VA510/ASTM.
    ''' </summary>
    Public Sub VDATENKontrolle()
        Dim W As Object
        Dim z As Integer, a As String, e As String, h As String, l As String
        Dim Altcursor As System.Windows.Forms.Cursor

        ' Together with Resume Next at the label below, any error makes execution carry on at the
        ' next statement. The loop therefore never stops early, and the cursor is always restored.
        On Error GoTo weiter
        Utility_ErrPos = "01:VDATENKontrolle"

        Altcursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        For s As Integer = 1 To 4 ''05.03.2016
            If s = 1 Then
                ' The source path is joined to the temp directory without a separator, while the
                ' Tmp path gets a backslash. The names in VenDat have to fit that layout.
                a = Utility_Lokal_Babsy32TempDir & VenDat.VA500DINDaten
                e = Utility_Lokal_Babsy32TempDir & "\" & VenDat.VA500DINDatenTmp
                h = "DIN"
                l = "VA500"
                MyWait.LabelInfo.Text = "Armaturendaten... / Valve Data... [" & l & "/" & h & "]"
                MyWait.LabelInfo.Refresh()
            ElseIf s = 2 Then
                a = Utility_Lokal_Babsy32TempDir & VenDat.VA500ASTMDaten
                e = Utility_Lokal_Babsy32TempDir & "\" & VenDat.VA500ASTMDatenTmp
                h = "ASTM"
                l = "VA500"
                MyWait.LabelInfo.Text = "Armaturendaten... / Valve Data... [" & l & "/" & h & "]"
                MyWait.LabelInfo.Refresh()
            ElseIf s = 3 Then
                a = Utility_Lokal_Babsy32TempDir & VenDat.VA510DINDaten
                e = Utility_Lokal_Babsy32TempDir & "\" & VenDat.VA510DINDatenTmp
                h = "DIN"
                l = "VA510"
                MyWait.LabelInfo.Text = "Armaturendaten... / Valve Data... [" & l & "/" & h & "]"
                MyWait.LabelInfo.Refresh()
            ElseIf s = 4 Then
                a = Utility_Lokal_Babsy32TempDir & VenDat.VA510ASTMDaten
                e = Utility_Lokal_Babsy32TempDir & "\" & VenDat.VA510ASTMDatenTmp
                h = "ASTM"
                l = "VA510"
                MyWait.LabelInfo.Text = "Armaturendaten... / Valve Data... [" & l & "/" & h & "]"
                MyWait.LabelInfo.Refresh()
            End If
            ' A pair is rebuilt only if its source file exists. Any old Tmp file is deleted first,
            ' and then ArmaturenBlockDaten and ArmaturenDaten run in that order in both branches.
            If UTILITYFindeDatei(a, "") = True Then
                If UTILITYFindeDatei(e, "") = True Then
                    VB.FileSystem.Kill(e)
                    ArmaturenBlockDaten(z, h, l)
                    ArmaturenDaten(z, h, l)
                Else
                    ArmaturenBlockDaten(z, h, l)
                    ArmaturenDaten(z, h, l)
                End If
            End If
        Next s
        On Error GoTo 0
        System.Windows.Forms.Cursor.Current = Altcursor
        Exit Sub
weiter:
        Resume Next
    End Sub

    ''' <summary>
    ''' The parameter s is uppercased but the tables do not depend on it, so every call loads the
    ''' same content.
    ''' </summary>
    Public Sub MakeDatenbelegen(ByVal s As String)
        s = UCase(s)
        ' Each entry is a display text padded to a fixed width, then "|" and a code. The code can
        ' be read by splitting at "|", and the padding lines up the lists.
        AK_deu(0) = "Gewindebuchse, Form A         |A"
        AK_deu(1) = "Steckbuchse, Form B1          |1"
        AK_deu(2) = "Steckbuchse, Form B2          |2"
        AK_deu(3) = "Bohrung mit Nut, Form B4      |4"
        AK_deu(4) = "Klauenkuplung, Form C         |C"
        ' The automatic choice with code X is kept outside the AK arrays, so it is not one of the
        ' indexed entries 0 to 4.
        AK_deuX = "Programm wählt Antriebskopf   |X"
        AK_eng(0) = "Stem nut, form A              |A"
        AK_eng(1) = "Plug sleeve , form B1         |1"
        AK_eng(2) = "Plug sleeve , form B2         |2"
        AK_eng(3) = "Bore with nut, form B4        |4"
        AK_eng(4) = "dog coupling, form C          |C"
        AK_engX = "Program select valve yoke     |X"

        G_deu(0) = "Kein Getriebe                 |000"
        G_deu(1) = "Welvenor ST                   |001"
        G_deu(2) = "Welvenor KG                   |002"
        G_deu(3) = "Auma GST                      |003"
        G_deu(4) = "Auma KG                       |004"
        G_deu(5) = "Mastergear                    |005"
        G_eng(0) = "No Gear                       |000"
        G_eng(1) = "Welvenor ST                   |001"
        G_eng(2) = "Welvenor KG                   |002"
        G_eng(3) = "Auma GST                      |003"
        G_eng(4) = "Auma KG                       |004"
        G_eng(5) = "Mastergear                    |005"
        ' GetriebeKon, MKon, Gopt1Kon, Gopt2Kon and Hopt1Kon each hold a six-character flag string
        ' at the same index as their label entries, so the label arrays and the Kon arrays must be
        ' kept the same length.
        GetriebeKon(0) = "nnnnnn"
        GetriebeKon(1) = "njjnnn"
        GetriebeKon(2) = "njjnnn"
        GetriebeKon(3) = "nnnnnn"
        GetriebeKon(4) = "nnnnnn"
        GetriebeKon(5) = "nnnnnn"
        M_deu(0) = "Alle, außer Wasser            |000"
        M_deu(1) = "Wasser                        |001"
        M_deu(2) = "Gas / Dampf                   |002"
        M_deu(3) = "Flüssigkeit                   |003"
        M_deu(4) = "Alle                          |004"
        M_eng(0) = "All without water             |000"
        M_eng(1) = "Water                         |001"
        M_eng(2) = "Gas / Steam                   |002"
        M_eng(3) = "Liquid                        |003"
        M_eng(4) = "All                           |004"
        MKon(0) = "nnnnnn"
        MKon(1) = "nnnnnn"
        MKon(2) = "njjnnn"
        MKon(3) = "njjnnn"
        MKon(4) = "nnnnnn"

        Gopt1_deu(0) = "Nur wenn erforderlich         |000"
        Gopt1_deu(1) = "Immer                         |001"
        Gopt1_eng(0) = "Only if necessary             |000"
        Gopt1_eng(1) = "Always                        |001"
        Gopt1Kon(0) = "njjnnn"
        Gopt1Kon(1) = "njjnnn"

        Gopt2_deu(0) = "Kleinster E-Antrieb           |000"
        Gopt2_deu(1) = "E-Antrieb, selbsthemmend      |001"
        Gopt2_eng(0) = "Smallest Actuator             |000"
        Gopt2_eng(1) = "E-Actuator, self-locking      |001"
        Gopt2Kon(0) = "njjnnn"
        Gopt2Kon(1) = "njjnnn"

        Hopt1_deu(0) = "EN 12570 , Okt. 2000          |000"
        Hopt1_deu(1) = "DIN 3230/2                    |001"
        Hopt1_deu(2) = "Manuell                       |002"
        Hopt1_eng(0) = "EN 12570 , Oct. 2000          |000"
        Hopt1_eng(1) = "DIN 3230/2                    |001"
        Hopt1_eng(2) = "manual                        |002"
        Hopt1Kon(0) = "njjnnn"
        Hopt1Kon(1) = "njjnnn"
        Hopt1Kon(2) = "njjnnn"

    End Sub

    ''' <summary>
    ''' The results are reset first, so a call always overwrites what was passed in. okantrieb has
    ''' two characters: the first is for the drive and the second for the gear, each "J" or "N".
    ''' </summary>
    Private Sub ArmaturAntriebGetriebe(ByRef okantrieb As String, ByRef welchesgetriebe As String, ByRef welcherantrieb As String)
        okantrieb = "NN"
        welchesgetriebe = "-"
        welcherantrieb = "-"
        If bau.form7_antriebvorhanden = 1 Then
            ' Agew values 0 and 5 mean no drive. Values 1 and 2 set a drive name, and any other
            ' nonzero value gives "J" while welcherantrieb stays "-".
            If bau.form7_Agew = 0 Or bau.form7_Agew = 5 Then
                ' The Mid statement replaces one character in place and keeps the length at two.
                ' For example, a drive with Agew = 2 and no gear gives "JN".
                Mid(okantrieb, 1, 1) = "N"
            Else
                Mid(okantrieb, 1, 1) = "J"
                If bau.form7_Agew = 1 Then
                    welcherantrieb = "AUMA"
                ElseIf bau.form7_Agew = 2 Then
                    welcherantrieb = "EMG"
                End If
            End If
        End If
        ' A gear is marked "J" whenever a gear is present. Only Ggew values 1 and 2 give a name
        ' ("ST" or "KG"); any other value leaves "-".
        If bau.form7_getriebevorhanden = 1 Then
            Mid(okantrieb, 2, 1) = "J"
            If bau.form7_Ggew = 1 Then
                welchesgetriebe = "ST"
            ElseIf bau.form7_Ggew = 2 Then
                welchesgetriebe = "KG"
            End If
        End If
    End Sub
End Module
