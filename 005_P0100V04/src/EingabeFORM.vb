''' <summary>
''' A dialog with one input field. On load it reads a field format, a list of allowed characters and
''' a maximum length from three labels, then sizes and centres itself inside the working area. While
''' the user types into Text1_0, KeyPress rejects characters that are not in the allowed list.
''' Validating checks the whole entry through EingabeKontrolle. The Yes button stores the trimmed
''' text under "Antwort" through UTILITYSchreibeVBREG, and the No button stores an empty string
''' there. NichtAusfuehren keeps key filtering off until loading has finished.
''' </summary>
Public Class EingabeForm

    ''' <summary>
    ''' An upper bound of 0 gives each array exactly one slot, index 0, which belongs to Text1_0.
    ''' </summary>
    Const eanz1 As Short = 0
    Private efelder1() As String
    Private erlaubt1() As String


    ''' <summary>
    ''' Starts as True so that KeyPress ignores input until Load has filled the arrays and sets this
    ''' to False.
    ''' </summary>
    Private NichtAusfuehren As Boolean = True


    Private Sub Eingabeform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The arrays must be sized here, before FormMitWertenBelegen writes to index 0.
        ReDim efelder1(eanz1)
        ReDim erlaubt1(eanz1)
        Cursor.Current = Cursors.WaitCursor
        NichtAusfuehren = True
        Me.KeyPreview = True
        Button1.Text = UDIALOG(17, 1)
        Button2.Text = UDIALOG(17, 2)
        If Not FormMitWertenBelegen("LOAD") Then
            ' do nothing
        End If
        FormPosition()
        NichtAusfuehren = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub EingabeForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close request is cancelled, including the Close calls in the button handlers,
        ' which therefore follow them with Dispose.
        e.Cancel = True
    End Sub

    Private Sub EinagbeForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Do nothing, muss aber vorhanden sein!
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "Antwort", Trim$(Text1_0.Text))
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        ' A caller reading "Antwort" after No gets an empty string, the same as a Yes with a blank
        ' entry.
        UTILITYSchreibeVBREG("", UTILITY_VBREG_BABSY32_Init, "Antwort", "")
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Function FormMitWertenBelegen(ByVal woher As String) As Boolean
        Dim str1 As String = ""
        ' 1. Efelder
        str1 = Trim$(LabelEfelder1.Text)
        ' The default template is used for an empty label or one starting with "A" or "a", so
        ' "abc" also gets the template.
        If str1 = "" Or UCase$(Mid$(str1, 1, 1)) = "A" Then
            efelder1(0) = "A-          -          -  -  "
        Else
            efelder1(0) = str1
        End If
        ' 2. Erlaubt
        str1 = Trim$(LabelErlaubt1.Text)
        If str1 = "" Then
            erlaubt1(0) = ""
        Else
            erlaubt1(0) = str1
        End If
        ' 3. maxlen
        str1 = Trim$(LabelFeldlaenge.Text)
        If str1 = "" Then
            ' maxlen bleibt bei Textbox unverändert
        Else
            ' Val reads leading digits, so "20" gives 20 and text starting with a letter gives 0.
            Text1_0.MaxLength = Val(str1)
        End If
    End Function


    ''' <summary>
    ''' Only TEXT1_0 is recognised. For any other name, or another action, v1 keeps whatever the
    ''' caller passed in, while ZusatzNachkommanStelle is always reset to 0.
    ''' </summary>
    Private Sub DatenZurTextboxErmitteln(ByVal aktion As String, ByVal TextboxName As String, ByRef v1 As String, ByRef ZusatzNachkommanStelle As Integer)
        Utility_ErrPos = "01:DatenZurTextboxErmitteln"
        aktion = aktion.ToUpper
        TextboxName = TextboxName.ToUpper
        ZusatzNachkommanStelle = 0
        ' in V1 wird das jeweilige Feld zurückgegeben
        Utility_ErrPos = "02:DatenZurTextboxErmitteln"
        If aktion = "ERLAUBT" Then
            If TextboxName = "TEXT1_0" Then
                v1 = erlaubt1(0)
            End If
        End If
        Utility_ErrPos = "03:DatenZurTextboxErmitteln"
        If aktion = "EFELDER" Then
            If TextboxName = "TEXT1_0" Then
                v1 = efelder1(0)
            End If
        End If
    End Sub
    Private Sub FormPosition()
        ' Form positionieren
        On Error Resume Next
        Utility_ErrPos = "01:FormPosition"
        StartPosition = FormStartPosition.WindowsDefaultLocation
        AutoScroll = False
        Dim size1 As Size
        ' Each dimension is capped at 422 by 156, or at the working area if that is smaller.
        If utility_arbeitsflaeche.Width > 422 Then
            size1.Width = 422
        Else
            size1.Width = utility_arbeitsflaeche.Width
        End If
        If utility_arbeitsflaeche.Height > 156 Then
            size1.Height = 156
        Else
            size1.Height = utility_arbeitsflaeche.Height
        End If
        'Jetzt größe des Formulars festlegen:
        Me.MaximumSize = size1
        Me.Size = size1
        Dim rechteck1 As Rectangle
        ' With a 1024 by 768 working area the form is 422 by 156, so X = (1024-422)/2 = 301 and Y
        ' = (768-156)/2 = 306.
        rechteck1.X = (utility_arbeitsflaeche.Width - Width) / 2
        rechteck1.Y = (utility_arbeitsflaeche.Height - Height) / 2
        ' The rectangle takes the full working-area size, but MaximumSize set above keeps the form
        ' at size1.
        rechteck1.Width = utility_arbeitsflaeche.Width
        rechteck1.Height = utility_arbeitsflaeche.Height
        DesktopBounds = rechteck1
    End Sub

    Private Sub Text1_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1_0.Enter
        ' Selecting all the text on entry lets the first keystroke replace the old value.
        sender.SelectionStart = 0
        sender.SelectionLength = Len(sender.Text)
    End Sub

    Private Sub Text1_0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1_0.KeyPress
        Dim K As Integer
        Dim TextboxName As String = ""
        Dim erlaubt1 As String = ""
        Dim znk As Integer
        Dim tastenwert As String = ""
        If NichtAusfuehren Then Exit Sub
        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper
        ' check 1. Erlaubte Zeichen
        DatenZurTextboxErmitteln("ERLAUBT", TextboxName, erlaubt1, znk)
        If erlaubt1 = "" Then
            ' do nothing
        Else
            tastenwert = e.KeyChar
            ' Every typed character except Backspace is checked, so it is accepted only if it
            ' appears in the list.
            K = erlaubt1.IndexOf(tastenwert)
            ' With the allowed list "0123456789", typing "a" gives -1, so the program beeps and
            ' Handled discards the key. Backspace always passes, and an empty list accepts every
            ' key.
            If K = -1 And e.KeyChar <> ControlChars.Back Then
                Beep()
                e.Handled = True
            Else
            End If
        End If
    End Sub

    Private Sub Text1_0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1_0.Validating
        Dim retcode As Integer
        Dim test1 As String = ""
        ' This local variable hides the field of the same name and receives the format string for
        ' the textbox.
        Dim efelder1 As String = ""
        Dim TextboxName As String = ""
        Dim eingabewert As String = ""
        Dim ausgabewert As String = ""
        TextboxName = sender.name
        TextboxName = TextboxName.ToUpper
        Dim ZusatzNachkommaStelle As Integer
        DatenZurTextboxErmitteln("EFELDER", TextboxName, efelder1, ZusatzNachkommaStelle)
        eingabewert = sender.Text
        ' Return code 1 clears the box, keeps focus there and shows test1. Code 2 keeps the text,
        ' keeps focus and shows test1. Any other code replaces the text with the right-trimmed
        ' output value.
        EingabeKontrolle(retcode, test1, efelder1, eingabewert, ausgabewert, ZusatzNachkommaStelle, -1)
        If retcode = 1 Then
            sender.Text = ""
            e.Cancel = True
            Utility_Titel = UDIALOG(0, 0)
            Utility_Meldung = test1
            Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
        Else
            If retcode = 2 Then
                e.Cancel = True
                Utility_Titel = UDIALOG(0, 0)
                Utility_Meldung = test1
                Utility_Antwort = MsgBox(Utility_Meldung, MsgBoxStyle.Critical, Utility_Titel)
            Else
                sender.Text = RTrim(ausgabewert)
            End If
        End If
    End Sub

End Class
