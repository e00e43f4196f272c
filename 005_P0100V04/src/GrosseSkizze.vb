''' <summary>
''' Shows one sketch image, whose path is in LabelSkizze, in a window whose layout depends on the
''' mode text in LabelWoher. On Load the title is picked by mode, FormPosition sizes the window, and
''' the form is shown and painted. Only then does FormMitWertenBelegen read the file into PB1, by
''' way of PB2 in KENNWERTE mode. Both close paths reset Utility_GrosseSkizzeSichtbar to 0, and
''' Closed disposes the loaded images. Load errors name Utility_ErrPos in the message box title.
''' </summary>
Public Class GrosseSkizze

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) _
        Handles ToolStripButton1.Click
        ' The flag is reset here as well as in Closing, so it is 0 before Close starts.
        Utility_GrosseSkizzeSichtbar = 0
        ' Close raises Closing and Closed, so the images are released before MyBase.Dispose runs.
        Me.Close()
        ' Dispose also removes the form when it was shown modally, where Close only hides it.
        MyBase.Dispose()
    End Sub

    Private Sub grosseskizze_Closing(ByVal sender As Object,
                                     ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Resetting the flag here also covers closing by the title bar, where the toolbar button
        ' is not used.
        Utility_GrosseSkizzeSichtbar = 0
        ' The close is allowed to proceed; the button handler also disposes the form.
        e.Cancel = False
    End Sub

    Private Sub grosseskizze_Closed(ByVal sender As Object,
                                    ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Only the images FormMitWertenBelegen loaded from LabelSkizze belong to this form; an
        ' image a caller put into PB1 (006 START PB1_Click) stays the caller's.
        If Trim(LabelSkizze.Text) = "" Then Exit Sub
        Dim bild1 As Image = PB1.Image
        Dim bild2 As Image = PB2.Image
        PB1.Image = Nothing
        PB2.Image = Nothing
        If bild1 IsNot Nothing Then bild1.Dispose()
        ' In KENNWERTE mode PB1 and PB2 hold the same Image object, so it is disposed once.
        If bild2 IsNot Nothing AndAlso bild2 IsNot bild1 Then bild2.Dispose()
    End Sub

    Public Function FormMitWertenBelegen(woher As String) As Boolean

        Dim i As Integer
        Dim sFileName As String = ""

        ' The position tag ends up in brackets in the error box title, which tells the two load
        ' branches apart.
        Utility_ErrPos = "01:FormMitWertenBelegen"

        If UCase(Trim(LabelWoher.Text)) = "KENNWERTE" Then
            'grösse eines bildes auslesen geht nicht!!!!
            Me.PB1.Dock = DockStyle.Fill
            ' With an empty path nothing is loaded, and PB1 keeps this docked, stretched setup.
            Me.PB1.SizeMode = PictureBoxSizeMode.StretchImage
            sFileName = Trim(LabelSkizze.Text)

            If sFileName = "" Then
            Else
30:             If UTILITYFindeDatei(sFileName, "") Then
                    ' Reached only when UTILITYFindeDatei returned True for the path.
                    Try

                        PB2.Image = Image.FromFile(sFileName)
                        Dim vtop As Single = PB2.Width
                        Dim vleft As Single = PB2.Height
                        ' The ratio comes from PB2's control size, not the image's pixels. For
                        ' example, PB2 at 400 by 200 and PB1 at 1000 wide give 1000 by 500.
                        Dim ratio As Single = vtop / vleft
                        Dim fact As Single

                        ' PB1 is still docked to Fill here, so its width is the form's client
                        ' width.
                        fact = PB1.Width

                        Dim scaleheight As Single = fact / ratio
                        Dim scalewidth As Single = fact

                        PB1.Image = PB2.Image
                        ' Undocking is needed before Width and Height can be set by hand.
                        Me.PB1.Dock = DockStyle.None
                        PB1.Left = 0
                        PB1.Top = 0
                        PB1.Width = scalewidth
                        PB1.Height = scaleheight


                    Catch ex As Exception
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                        Utility_Meldung = Utility_Meldung + ex.ToString()
                        Utility_Antwort = MsgBox(Utility_Meldung,
                                         MsgBoxStyle.Critical,
                                         Utility_Titel)
                    End Try
                End If
            End If
        Else

40:         Utility_ErrPos = "02:FormMitWertenBelegen"
            sFileName = Trim(LabelSkizze.Text)

            If sFileName = "" Then
            Else
50:             If UTILITYFindeDatei(sFileName, "") Then
                    Try
                        i = 0
                        Dim x As Long = FileLen(sFileName)
                        ' Files over 10000 bytes are zoomed to fit the box. Smaller ones are shown
                        ' centered at their own size.
                        If x > 10000 Then
                            i = -1
                        End If
                        If i = -1 Then
                            PB1.Image = Image.FromFile(sFileName)
                            PB1.SizeMode = PictureBoxSizeMode.Zoom
                        Else
                            PB1.Image = Image.FromFile(sFileName)
                            ' The AutoSize step sizes the box to the image before CenterImage is
                            ' set.
                            PB1.SizeMode = PictureBoxSizeMode.AutoSize
                            PB1.SizeMode = PictureBoxSizeMode.CenterImage
                        End If
                    Catch ex As Exception
                        Utility_Titel = UDIALOG(0, 0) & " [" & Utility_ErrPos & "]"
                        Utility_Meldung = UDIALOG(0, 9) & Utility_NL
                        Utility_Meldung = Utility_Meldung + ex.ToString()
                        Utility_Antwort = MsgBox(Utility_Meldung,
                                         MsgBoxStyle.Critical,
                                         Utility_Titel)
                    End Try

                End If
            End If
        End If


    End Function

    Private Sub FormPosition()
        Dim newWidth As Integer
        Dim newHeight As Integer
        Dim newRect As Rectangle

        ' Because this test is an exact match, a text that holds GROESSE= never takes this branch
        ' as well.
        If UCase(Trim(LabelWoher.Text)) = "KENNWERTE" Then
            newWidth = Utility_Arbeitsflaeche.Width
            newHeight = Utility_Arbeitsflaeche.Height
            ' MaximumSize is set first, since Size cannot go beyond it.
            Me.MaximumSize = New Size(newWidth, newHeight)
            Me.Size = New Size(newWidth, newHeight)
            newRect.X = 0
            newRect.Y = 0
            newRect.Width = Utility_Arbeitsflaeche.Width
            newRect.Height = Utility_Arbeitsflaeche.Height
            Me.DesktopBounds = newRect
            Me.WindowState = FormWindowState.Maximized

            PB2.Left = 0
            PB2.Top = 0

        End If


        Dim s As String = UCase(Trim(LabelWoher.Text))
        If (InStr(s, "GROESSE=") > 0) Then
            'WIR GEBEN DIE HOEHE UND BREITE VOR!
            UTILITYStringReplace("GROESSE=", "", s)
            ' Val reads only a leading number and gives 0 if there is none; for s = "600" the form
            ' becomes 600 by 600.
            Dim v1 As Single = Val(s)
            newWidth = v1
            newHeight = v1
            Me.MaximumSize = New Size(newWidth, newHeight)
            Me.Size = New Size(newWidth, newHeight)
            Me.StartPosition = FormStartPosition.CenterScreen

        End If


    End Sub

    Private Sub GrosseSkizze_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        Utility_ErrPos = "01:START"
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Utility_ErrPos = "02:START"
        Me.Text = UDIALOG(11, 0)
        ' Each later match replaces the default title UDIALOG(11, 0).
        If UCase(Trim(LabelWoher.Text)) = "TELLERFEDERDIAGRAMM" Then
            Me.Text = UDIALOG(11, 2)
        End If
        If UCase(Trim(LabelWoher.Text)) = "KENNWERTE" Then
            Me.Text = UDIALOG(11, 3)
        End If
        If UCase(Trim(LabelWoher.Text)) = "P0091_FORMEL1" Then
            Me.Text = UDIALOG(11, 4)
        End If
        Utility_ErrPos = "03:START"
        Me.ToolStripButton1.ToolTipText = UDIALOG(11, 1)
        Utility_ErrPos = "04:START"

        FormPosition()
        Utility_ErrPos = "05:START"

        ' The window is shown and painted before the file is read, so the wait cursor shows over a
        ' visible form.
        Me.Show()

        Me.Update()
        Utility_ErrPos = "06:START"
        If FormMitWertenBelegen("LOAD") = False Then

        End If
        Utility_ErrPos = "07:START"
        ' TopMost is set only after the image has been loaded.
        Me.TopMost = True
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

End Class
