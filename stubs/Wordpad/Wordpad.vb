'----------------------------------------------------------------------------------------------
' Stand-in for WordPad (Wordpad.exe), the Windows host program that prints: P0102's quick print
' starts it as `Wordpad.exe /p "<file>"` to print its rich-text summary, and it can't be had
' here. It prints as the Word stand-in's PrintOut does: the text of the file goes into a print
' file beside it (same name, ending .prn). Without /p it does nothing.
'----------------------------------------------------------------------------------------------
Module Wordpad

    Sub Main(ByVal Argumente() As String)
        If Argumente.Length < 2 OrElse Argumente(0).ToLower() <> "/p" Then Exit Sub
        Using Text As New System.Windows.Forms.RichTextBox
            Text.LoadFile(Argumente(1))
            System.IO.File.WriteAllText(System.IO.Path.ChangeExtension(Argumente(1), ".prn"), Text.Text, New System.Text.UTF8Encoding(False))
        End Using
    End Sub

End Module
