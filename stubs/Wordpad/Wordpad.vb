'----------------------------------------------------------------------------------------------
' Stand-in for WordPad (Wordpad.exe), the Windows host program that prints: P0102's quick print
' starts it as `Wordpad.exe /p "<file>"` to print its summary, and it can't be had here. It
' prints as the Word stand-in's PrintOut does: the text of the file (of a rich-text file its
' plain text) goes into a print file beside it (same name, ending .prn). Without /p it does
' nothing.
'----------------------------------------------------------------------------------------------
Module Wordpad

    Sub Main(ByVal Argumente() As String)
        If Argumente.Length < 2 OrElse Argumente(0).ToLower() <> "/p" Then Exit Sub
        Dim Text As String = System.IO.File.ReadAllText(Argumente(1))
        If Text.StartsWith("{\rtf") Then
            Using r As New System.Windows.Forms.RichTextBox
                r.Rtf = Text
                Text = r.Text
            End Using
        End If
        System.IO.File.WriteAllText(System.IO.Path.ChangeExtension(Argumente(1), ".prn"), Text, New System.Text.UTF8Encoding(False))
    End Sub

End Module
