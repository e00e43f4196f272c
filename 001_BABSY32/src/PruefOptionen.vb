Imports System.IO
Imports Microsoft.Office.Interop

''' <summary>
''' PDF-Optionen (UDIALOG(8, ...)) beim Kennzeichnen als geprüft (ContextMenu1_Geprueft_Click, das
''' die Labels mit Datendatei, temporärer Kopie und Original-WORD-Dokument belegt). Gezeigt werden
''' die Einträge Erstellt, Geprüft, Angebot/Kommission und Doku-Nr. des WORD-Reports (Prüfzeile:
''' Dokumentvariablen FIRST_CREATE02-05, "&lt;leer&gt;" = keiner), der Ersteller (Benutzer der
''' Datendatei) und der Prüfer (der Benutzer) mit Datum. "PDF-Report erstellen" schreibt die
''' gewählten Angaben in die temporäre Kopie, als Text oder als Schriftzug, und druckt sie.
''' </summary>
Public Class PruefOptionen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the dialog in code, then on Load fills it from two files whose paths it reads from
    ''' LabelWORDDatei and LabelDatendatei, so those labels must be set before the form is shown.
    ''' Load reads the four Word document variables into Eintrag and reads the data file header for
    ''' the creator. The user can then edit creator, checker and dates. Button1 reopens the Word
    ''' file writable, optionally stamps the entries, and prints. Only a successful print returns
    ''' DialogResult.OK.
    ''' </summary>
    Friend WithEvents LabelDatendatei As New System.Windows.Forms.Label
    Friend WithEvents LabelWORDDatei As New System.Windows.Forms.Label
    Friend WithEvents LabelOriginalWORDDatei As New System.Windows.Forms.Label
    Friend WithEvents LabelErweitert As New System.Windows.Forms.Label
    Friend WithEvents LabelStatus As New System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As New System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As New System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As New System.Windows.Forms.GroupBox
    Friend WithEvents Text1_0 As New System.Windows.Forms.TextBox
    Friend WithEvents Text1_1 As New System.Windows.Forms.TextBox
    Friend WithEvents Text1_2 As New System.Windows.Forms.TextBox
    Friend WithEvents Text1_3 As New System.Windows.Forms.TextBox
    Friend WithEvents CB1 As New System.Windows.Forms.CheckBox
    Friend WithEvents RB1_0 As New System.Windows.Forms.RadioButton
    Friend WithEvents RB1_1 As New System.Windows.Forms.RadioButton
    Friend WithEvents LabelInfo As New System.Windows.Forms.Label
    Friend WithEvents LabelInfotext As New System.Windows.Forms.Label
    Friend WithEvents Button1 As New System.Windows.Forms.Button
    Friend WithEvents Button2 As New System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Die Einträge des WORD-Reports (Erstellt, Geprüft, Angebot/Kommission, Doku-Nr.).
    ''' </summary>
    Friend Eintrag(3) As System.Windows.Forms.Label
    ''' <summary>
    ''' Variable(i) belongs to Eintrag(i); Button1 writes only index 0 (Created) and index 1
    ''' (Checked), while indexes 2 and 3 are only displayed.
    ''' </summary>
    Private Shared ReadOnly Variable() As String = {"FIRST_CREATE02", "FIRST_CREATE03", "FIRST_CREATE04", "FIRST_CREATE05"}

    Public Sub New()
        Text = UDIALOG(8, 0)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(560, 408)
        LabelStatus.SetBounds(12, 12, 536, 20)
        GroupBox1.SetBounds(12, 40, 536, 112)
        GroupBox1.Text = UDIALOG(8, 5)
        For i As Integer = 0 To 3
            ' The caption labels use UDIALOG(8, 8), (8, 9), (8, 11) and (8, 12) for rows 0 to 3;
            ' each row sits 22 pixels below the one before, so row 3 is at y = 20 + 66 = 86.
            GroupBox1.Controls.Add(New Label With {.Text = UDIALOG(8, New Integer() {8, 9, 11, 12}(i)), .Bounds = New Rectangle(10, 20 + i * 22, 150, 20)})
            Eintrag(i) = New Label With {.Bounds = New Rectangle(170, 20 + i * 22, 356, 20)}
            GroupBox1.Controls.Add(Eintrag(i))
        Next
        For Each g As GroupBox In New GroupBox() {GroupBox2, GroupBox3}
            ' GroupBox2 holds the creator at y 158 and GroupBox3 the checker at y 214; both share
            ' the date caption UDIALOG(8, 10).
            g.SetBounds(12, If(g Is GroupBox2, 158, 214), 536, 50)
            g.Text = UDIALOG(8, If(g Is GroupBox2, 6, 7))
            g.Controls.Add(New Label With {.Text = UDIALOG(8, If(g Is GroupBox2, 8, 9)), .Bounds = New Rectangle(10, 22, 90, 20)})
            g.Controls.Add(New Label With {.Text = UDIALOG(8, 10), .Bounds = New Rectangle(360, 22, 60, 20)})
        Next
        Text1_0.SetBounds(100, 20, 250, 20)
        Text1_1.SetBounds(420, 20, 100, 20)
        ' An empty ContextMenu replaces the text box's default edit menu, so a right click is left
        ' to Text1_1_MouseUp for entering a date.
        Text1_1.ContextMenu = New ContextMenu
        GroupBox2.Controls.AddRange(New Control() {Text1_0, Text1_1})
        Text1_2.SetBounds(100, 20, 250, 20)
        Text1_3.SetBounds(420, 20, 100, 20)
        GroupBox3.Controls.AddRange(New Control() {Text1_2, Text1_3})
        CB1.SetBounds(12, 272, 250, 20)
        CB1.Text = UDIALOG(8, 13)
        RB1_0.SetBounds(270, 272, 120, 20)
        RB1_0.Text = UDIALOG(8, 14)
        ' Plain text is the default output; choosing RB1_1 makes Button1 use the larger lettering
        ' values.
        RB1_0.Checked = True
        RB1_1.SetBounds(400, 272, 148, 20)
        RB1_1.Text = UDIALOG(8, 15)
        LabelInfo.SetBounds(12, 296, 536, 20)
        LabelInfo.Text = UDIALOG(8, 16)
        LabelInfotext.SetBounds(12, 320, 536, 40)
        LabelInfotext.Text = UDIALOG(8, 50)
        Button1.SetBounds(12, 368, 200, 28)
        Button1.Text = UDIALOG(8, 4)
        Button2.SetBounds(488, 368, 60, 28)
        Button2.Text = "X"
        Button2.DialogResult = DialogResult.Cancel
        ' Escape or X closes the dialog without opening Word or printing.
        CancelButton = Button2
        ToolTip1.SetToolTip(Text1_1, UDIALOG(8, 17))
        ToolTip1.SetToolTip(Button1, UDIALOG(8, 18))
        ToolTip1.SetToolTip(Button2, UDIALOG(8, 1))
        Controls.AddRange(New Control() {LabelStatus, GroupBox1, GroupBox2, GroupBox3, CB1, RB1_0, RB1_1, LabelInfo, LabelInfotext, Button1, Button2})
    End Sub

    ''' <summary>
    ''' Einträge aus der temporären Kopie des WORD-Reports, Ersteller und Datum aus der Datendatei,
    ''' Prüfer = der Benutzer, heute.
    ''' </summary>
    Private Sub PruefOptionen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim AppWord As Word.Application
        Dim Kopf As New START.DatenKopf
        Dim fn As Integer

        Utility_ErrPos = "01:PruefOptionen_Load"
        Try
            AppWord = New Word.Application
            ' The document is opened read-only here, because Load only reads the variables.
            AppWord.Documents.Open(FileName:=LabelWORDDatei.Text, ReadOnly:=True)
            For i As Integer = 0 To 3
                Try
                    ' A variable that does not exist throws; the inner Catch turns only that entry
                    ' into "<leer>" and the loop goes on with the next one.
                    Eintrag(i).Text = AppWord.ActiveDocument.Variables(Variable(i)).Value
                Catch
                    Eintrag(i).Text = "<leer>"
                End Try
            Next
            AppWord.ActiveDocument.Close(SaveChanges:=0)
            AppWord.Quit()
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        End Try
        ' If the Checked entry is "<leer>" or stayed empty because Word could not be opened, the
        ' status is UDIALOG(8, 2); otherwise it is UDIALOG(8, 3).
        LabelStatus.Text = UDIALOG(8, If(Eintrag(1).Text = "<leer>" Or Eintrag(1).Text = "", 2, 3))

        Utility_ErrPos = "02:PruefOptionen_Load"
        Try
            fn = FreeFile()
            ' Reads the DatenKopf fields from the start of the data file. Any failure is ignored
            ' and leaves creator and date empty.
            FileOpen(fn, LabelDatendatei.Text, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            FileGet(fn, Kopf)
            FileClose(fn)
            Text1_0.Text = Trim(Kopf.Benutzer)
            ' The creation date shown is the data file's last write time, with two digits each for
            ' day, month and year.
            Text1_1.Text = Format(File.GetLastWriteTime(LabelDatendatei.Text), "dd.MM.yy")
        Catch
        End Try
        ' The checker defaults to the first entry of Utility_Benutzer and to the current date.
        Text1_2.Text = Utility_Benutzer(0)
        Text1_3.Text = Format(Now, "dd.MM.yy")
    End Sub

    ''' <summary>
    ''' Rechte Maustaste auf dem Erstellungsdatum: neues Datum im Format TT.MM.JJ.
    ''' </summary>
    Private Sub Text1_1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Text1_1.MouseUp
        Dim Datum As String
        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Datum = Trim(InputBox(UDIALOG(8, 23), UDIALOG(8, 22), Text1_1.Text))
        ' Like "##.##.##" only checks the shape, exactly two digits, a dot, two digits, a dot, two
        ' digits. "5.3.24" is rejected while "99.99.99" passes. A cancelled InputBox returns "",
        ' which fails the pattern and leaves the field unchanged.
        If Datum Like "##.##.##" Then Text1_1.Text = Datum
    End Sub

    ''' <summary>
    ''' Mit "In PDF-Report übernehmen" und einem Prüfer werden Erstellt und Geprüft (Name und Datum)
    ''' in die Prüfzeile der temporären Kopie geschrieben und, als Text oder als Schriftzug, auf den
    ''' Report; sonst fragt UDIALOG(8, 20), ob der PDF-Report ungeprüft angelegt werden soll. Dann wird
    ''' die Kopie gedruckt (PDF-Report).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim AppWord As Word.Application
        ' Trim removes the joining space when one part is empty; for example, "ABC" with no date
        ' gives "ABC".
        Dim Erstellt As String = Trim(Text1_0.Text & " " & Text1_1.Text)
        Dim Geprueft As String = Trim(Text1_2.Text & " " & Text1_3.Text)

        Utility_ErrPos = "01:PruefOptionen_Button1_Click"
        ' Because Or is used, the question comes whenever the check box is off or no checker is
        ' entered. Any answer but Yes returns before Word is started.
        If CB1.Checked = False Or Trim(Text1_2.Text) = "" Then
            Utility_Titel = UDIALOG(8, 19)
            Utility_Meldung = UDIALOG(8, 20)
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Utility_Titel)
            If Utility_Antwort <> MsgBoxResult.Yes Then Exit Sub
        End If

        Utility_ErrPos = "02:PruefOptionen_Button1_Click"
        Try
            AppWord = New Word.Application
            ' This time the document is opened writable, since the variables may be saved.
            AppWord.Documents.Open(FileName:=LabelWORDDatei.Text)
            ' This is the negation of the condition at 354, so the stamp is written only when both
            ' the check box is on and a checker is given.
            If CB1.Checked And Trim(Text1_2.Text) <> "" Then
                WORDSchreibeVariable(AppWord, Variable(0), Erstellt, "TRUE")
                WORDSchreibeVariable(AppWord, Variable(1), Geprueft, "TRUE")
                ' The text box is placed at 20, 270 with width 170. Its last numeric arguments
                ' switch between the text values (5, 0, 7) and the lettering values (15, -1, 20).
                WORDTextBox(AppWord, 20, 270, 170, If(RB1_0.Checked, 5, 15), UDIALOG(8, 8) & ": " & Erstellt & "   " & UDIALOG(8, 9) & ": " & Geprueft,
                            "Arial", If(RB1_0.Checked, 0, -1), If(RB1_0.Checked, 7, 20))
                ' Saving here keeps the entries in the file; the Close after printing uses
                ' SaveChanges:=0 and does not save again.
                AppWord.ActiveDocument.Save()
            End If
            AppWord.ActiveDocument.PrintOut()
            AppWord.ActiveDocument.Close(SaveChanges:=0)
            AppWord.Quit()
        Catch ex As Exception
            Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
            Utility_Meldung = UDIALOG(0, 9) & Utility_NL & ex.Message
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            ' On any Word error the dialog stays open and DialogResult is not set, so the caller
            ' does not receive OK.
            Exit Sub
        End Try
        ' Setting DialogResult closes the modal form and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub

End Class
