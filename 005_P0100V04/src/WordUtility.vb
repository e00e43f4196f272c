' Helps drive Microsoft Word from the program through late-bound Object references, which is why
' Option Strict is Off. One routine writes four images held on Logos to PNG files in the local
' temp folder and uses a LOGO setting read from BABSY32.INI to pick one logo entry with layout
' values. A second routine stores Word's ShowWindowsInTaskbar option in the registry and later
' writes it back; the module field WORDUtility_ShowWindowsInTaskbar carries the value between the
' two calls, so saving should come before restoring. A third assembles a document by inserting up
' to eleven files, each new one after a page break. Utility_ErrPos is set before each stage as a
' position marker.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office
Imports System.IO


Partial Module WordUtility

    ''' <summary>
    ''' Shared by the save and restore branches of WORDEinstellungenSichernZuruecksetzen. On restore
    ''' it keeps its previous value when the registry holds neither "TRUE" nor "FALSE".
    ''' </summary>
    Public WORDUtility_ShowWindowsInTaskbar As Boolean
    Public WORDUtility_NurWerte As Integer = 0
    Public WORDUtility_SWert As String = ""
    Public WORDUtility_SWert1 As String = ""
    Public WORDUtility_SWert2 As String = ""
    Public WORDUtility_SWert3 As String = ""
    Public WORDUtility_SWert4 As String = ""
    Public WORDUtility_SWert5 As String = ""
    Public WORDUtility_SWert6 As String = ""
    Public WORDUtility_SWert7 As String = ""
    Public WORDUtility_Bild As String = ""
    Public WORDUtility_Bild1 As String = ""
    Public WORDUtility_Bild2 As String = ""


    ''' <summary>
    ''' Writes all four logo images to disk every time, then returns the chosen logo through LOGO.
    ''' If the INI value is not "1", "2", "3", "0" or blank, LOGO is left exactly as the caller
    ''' passed it.
    ''' </summary>
    Public Sub Word_Ausdruck_Logo(ByRef LOGO As String)
        Dim tmpDatei As String
        Dim tmpText As String
        Dim tmpVBREG As String
        Dim tmpOption As String

        Utility_ErrPos = "1101:WordDokumentErstellen"

        ' An existing file is made Normal before Kill so that a read-only copy can still be
        ' deleted and replaced by the fresh PNG.
        tmpDatei = Utility_Lokal_Babsy32TempDir & "LogoBlank.png"
        If UTILITYFindeDatei(tmpDatei, "") Then
            IO.File.SetAttributes(tmpDatei, IO.FileAttributes.Normal)
            Kill(tmpDatei)
        End If
        Logos.PBLogo0.Image.Save(tmpDatei, System.Drawing.Imaging.ImageFormat.Png)

        Utility_ErrPos = "1102:WordDokumentErstellen"

        tmpDatei = Utility_Lokal_Babsy32TempDir & "VelviriaWelvenor2014.png"
        If UTILITYFindeDatei(tmpDatei, "") Then
            IO.File.SetAttributes(tmpDatei, IO.FileAttributes.Normal)
            Kill(tmpDatei)
        End If
        Logos.PBLogo1.Image.Save(tmpDatei, System.Drawing.Imaging.ImageFormat.Png)

        Utility_ErrPos = "1103:WordDokumentErstellen"

        tmpDatei = Utility_Lokal_Babsy32TempDir & "WelvenorLogo.png"
        If UTILITYFindeDatei(tmpDatei, "") Then
            IO.File.SetAttributes(tmpDatei, IO.FileAttributes.Normal)
            Kill(tmpDatei)
        End If
        Logos.PBLogo2.Image.Save(tmpDatei, System.Drawing.Imaging.ImageFormat.Png)

        Utility_ErrPos = "1104:WordDokumentErstellen"

        tmpDatei = Utility_Lokal_Babsy32TempDir & "VelledexLogo.png"
        If UTILITYFindeDatei(tmpDatei, "") Then
            IO.File.SetAttributes(tmpDatei, IO.FileAttributes.Normal)
            Kill(tmpDatei)
        End If
        Logos.PBLogo3.Image.Save(tmpDatei, System.Drawing.Imaging.ImageFormat.Png)

        '... Logo in Word in rechte obere Ecke auf ersten Seite.

        Utility_ErrPos = "1105:WordDokumentErstellen"

        tmpText = ""
        tmpVBREG = ""
        tmpOption = ""

        tmpVBREG = UTILITY_VBREG_BABSY32_Init
        tmpText = "LOGO"
        tmpOption = Utility_ProgPfadDaten & "BABSY32.INI"

        ' tmpDatei is reused here to receive the LOGO setting, with "" as the default. From this
        ' point it holds that setting rather than a file path.
        Call UTILITYLeseINIT(tmpOption, tmpVBREG, tmpText, "", tmpDatei)

        tmpDatei = Trim(tmpDatei)

        ' A missing, blank or "0" setting falls back to logo 3. For example, an INI value of " 2 "
        ' trims to "2" and selects VelviriaWelvenor2014.png.
        If tmpDatei = "" Or tmpDatei = "0" Then
            tmpDatei = "3"
        End If

        Utility_ErrPos = "1106:WordDokumentErstellen"

        ' LOGO is built as a file name, padding spaces, then "|" followed by l, o, w and h values
        ' separated by colons. The file name matches one of the PNGs written above.
        If tmpDatei = "1" Then
            LOGO = "WelvenorLogo.png" & "        " & "|l=8.1 : o=-2.43 : w=4.48 : h=1.14"
        End If

        If tmpDatei = "2" Then
            LOGO = "VelviriaWelvenor2014.png" & " " & "|l=8.1 : o=-2.73 : w=2.57 : h=1.13"
        End If

        If tmpDatei = "3" Then
            LOGO = "VelledexLogo.png" & "        " & "|l=9.0: o=-2.73 : w=2.81 : h=1.5"
        End If

        Utility_ErrPos = "1106:WordDokumentErstellen"

    End Sub

    ''' <summary>
    ''' Was selects the action and is matched without regard to case or surrounding spaces:
    ''' "SICHERN" saves and "ZURUECKSETZEN" restores. Any other value changes nothing. Exceptions in
    ''' either branch are swallowed, so a failed Word call ends the routine silently.
    ''' </summary>
    Public Sub WORDEinstellungenSichernZuruecksetzen(ByVal was As String, ByVal ProgName As String, ByVal DOCVentil As Object, ByVal WORDVersion As String)
        Dim tmpVBREG As String

        tmpVBREG = ""

        Utility_ErrPos = "01:WORDEinstellungenSichernZuruecksetzen"
        ProgName = Trim(UCase(ProgName))
        was = Trim(UCase(was))
        Utility_ErrPos = "02:WORDEinstellungenSichernZuruecksetzen"

        Try
            If was = "SICHERN" Then
                ' This is a late-bound read, so DOCVentil must expose an Application object at run
                ' time.
                WORDUtility_ShowWindowsInTaskbar = DOCVentil.Application.ShowWindowsInTaskbar

                If WORDUtility_ShowWindowsInTaskbar = True Then
                    tmpVBREG = "TRUE"
                End If

                If WORDUtility_ShowWindowsInTaskbar = False Then
                    tmpVBREG = "FALSE"
                End If

                ' The Boolean is stored as the text "TRUE" or "FALSE" under section WORD, the same
                ' form that the restore branch compares against.
                Call UTILITYSchreibeVBREG("", "WORD", "ShowWindowsInTaskbar", tmpVBREG)

                GoTo SPRUNGZIEL
            End If
        Catch ex As Exception

        End Try

        Utility_ErrPos = "03:WORDEinstellungenSichernZuruecksetzen"

        Try
            If was = "ZURUECKSETZEN" Then
                ' "FALSE" is the default when nothing was saved, so restoring without a prior save
                ' turns taskbar windows off.
                Call UTILITYLeseVBREG("", "WORD", "ShowWindowsInTaskbar", "FALSE", tmpVBREG)
                If tmpVBREG = "TRUE" Then
                    WORDUtility_ShowWindowsInTaskbar = True
                End If

                If tmpVBREG = "FALSE" Then
                    WORDUtility_ShowWindowsInTaskbar = False
                End If

                ' The restored value is written back to the live Word application behind
                ' DOCVentil.
                DOCVentil.Application.ShowWindowsInTaskbar = WORDUtility_ShowWindowsInTaskbar

                GoTo SPRUNGZIEL
            End If
        Catch ex As Exception

        End Try

' After a successful save, the jump bypasses the restore block. Both branches end here.
SPRUNGZIEL:

        Utility_ErrPos = "99:WORDEinstellungenSichernZuruecksetzen"

    End Sub

    ''' <summary>
    ''' TempSeite1 is always inserted at the current selection. Each of TempSeite2 to TempSeite11 is
    ''' added only if it is not blank, and each added file is preceded by a page break so it starts
    ''' on a new page. Blank entries are skipped without stopping the later ones: with TempSeite2 =
    ''' "" and TempSeite3 = "b.doc", b.doc still follows after exactly one break. There is no Try
    ''' here, so any exception from Word reaches the caller.
    ''' </summary>
    Public Sub WORDInclude(ByVal DOCVentil As Object, ByVal TempSeite1 As String, ByVal TempSeite2 As String, ByVal TempSeite3 As String, ByVal TempSeite4 As String, ByVal TempSeite5 As String, ByVal TempSeite6 As String, ByVal TempSeite7 As String, ByVal TempSeite8 As String, ByVal TempSeite9 As String, ByVal TempSeite10 As String, ByVal TempSeite11 As String)
        With DOCVentil.Selection
            ' An empty Range inserts the whole file, ConfirmConversions:=False suppresses the
            ' conversion prompt, and Link:=False copies the content instead of adding a link
            ' field.
            .InsertFile(FileName:=TempSeite1, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
        End With

        ' The empty Then branch means a blank name is skipped. The same pattern repeats for each
        ' remaining page.
        If Trim(TempSeite2) = "" Then
        Else
            ' The break goes before the file, so the document never ends with a trailing empty
            ' page.
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite2, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite3) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite3, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite4) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite4, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite5) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite5, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite6) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite6, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite7) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite7, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite8) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite8, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite9) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite9, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite10) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite10, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

        If Trim(TempSeite11) = "" Then
        Else
            DOCVentil.Selection.InsertBreak(Type:=Microsoft.Office.Interop.Word.WdBreakType.wdPageBreak)
            With DOCVentil.Selection
                .InsertFile(FileName:=TempSeite11, Range:="", ConfirmConversions:=False, Link:=False, Attachment:=False)
            End With
        End If

    End Sub

End Module
