''' <summary>
''' Module basics and history (shared by every part, opened from the toolbar): the module's name,
''' title and operating system, and the RTF files Utility_ModulGrundlagen and
''' Utility_ModulRevisionsHistorie (set by UTILITYVorbelegung) from the folders GRUNDLAGEN and
''' HISTORIE, "?" standing for the dialog language (fallback 01).
''' </summary>
Public Class ModulGrundlagen

    Private Sub ModulGrundlagen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = UDIALOG(2, 0)
        Label1.Text = UDIALOG(2, 2)
        Label2.Text = UDIALOG(2, 3)
        Label3.Text = UDIALOG(2, 4)
        TabPage1.Text = UDIALOG(2, 5)
        TabPage2.Text = UDIALOG(2, 6)
        Button1.Text = UDIALOG(2, 8)
        Text0_0.Text = Utility_ModulVersionKomplett
        Text0_1.Text = Utility_ModulTitel
        Text0_2.Text = Utility_OSVersion1
        RTFLaden(RTB1, Utility_ProgPfadSystemGrundlagen, Utility_ModulGrundlagen)
        RTFLaden(RTB2, Utility_ProgPfadSystemHistorie, Utility_ModulRevisionsHistorie)
    End Sub

    '----------------------------------------------------------------------------------------------------
    ' RTF-Datei Ordner & Muster ("?" = Sprache, sonst 01) in die Box laden; fehlt sie, steht dort UDIALOG(2, 1)
    '----------------------------------------------------------------------------------------------------
    Private Sub RTFLaden(ByVal Box As RichTextBox, ByVal Ordner As String, ByVal Muster As String)
        Dim Datei As String = Ordner & Muster
        UTILITYStringReplace("?", Format(Utility_Sprache, "00"), Datei)
        If Not UTILITYFindeDatei(Datei, "") Then
            Datei = Ordner & Muster
            UTILITYStringReplace("?", Format(1, "00"), Datei)
        End If
        Try
            Box.LoadFile(Datei, RichTextBoxStreamType.RichText)
        Catch ex As Exception
            Box.Text = UDIALOG(2, 1) & Datei
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
