' Downloads a file from a URL typed into the form and saves it as a zip file on disk. A
' BackgroundWorker streams the HTTP response into the file chunk by chunk. After each chunk it
' calls back to the UI thread to update the progress bar and the speed label. The worker and the
' UI thread share the byte counters, the speed value and the open streams through class fields.
' Button1 asks for the target path and starts the worker; Button2 cancels the worker, waits for it
' to stop and then deletes the partial file.
Imports System.ComponentModel, System.Threading, System.Diagnostics, System.Net
Imports System.IO

Public Class FormDownload
    Private WithEvents worker As New BackgroundWorker
    Private timer As Stopwatch
    Private loaded As Long, speed As Double
    Private URL, Ziel As String
    ''' <summary>
    ''' The buffer has 32769 elements, because VB array bounds are inclusive. totBytes and curBytes
    ''' drive the progress display. readBytes holds the size of the latest chunk.
    ''' </summary>
    Private buffer(32768) As Byte, totBytes, curBytes, readBytes As Long, bis As BinaryReader, fos As FileStream

    ''' <summary>
    ''' These are the two form heights; Ctrl+1 switches to HGross.
    ''' </summary>
    Const HKlein = 218
    Const HGross = 276


    Public Sub doWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles worker.DoWork

        timer = New Stopwatch
        curBytes = 0
        loaded = 0
        ' The response is fetched before the target file is opened, so a bad URL throws before any
        ' file is created.
        Dim request As Net.HttpWebRequest = HttpWebRequest.Create(URL), response As Net.HttpWebResponse = request.GetResponse
        bis = New BinaryReader(response.GetResponseStream)
        Try
            ' If the file cannot be created, the reader and response are closed here and the
            ' exception is rethrown to end the worker.
            fos = New FileStream(Ziel, FileMode.Create, FileAccess.Write)
        Catch
            bis.Close()
            response.Close()
            Throw
        End Try
        ' ContentLength is -1 when the server sends no length, which is why refreshGUI checks
        ' totBytes >= 0.
        totBytes = response.ContentLength

        timer.Start()

        Do
            Try
                readBytes = bis.Read(buffer, 0, buffer.Length)

                If readBytes = 0 Then Exit Do

                fos.Write(buffer, 0, readBytes)

                curBytes += readBytes
                loaded += readBytes


                ' Once a second or more has passed, the bytes received in that interval become the
                ' speed in KB. For example, 1,536,000 bytes gives 1500.00.
                If timer.ElapsedMilliseconds >= 1000 Then
                    speed = 0
                    speed = FormatNumber(loaded / 1024, 2)
                    loaded = 0
                    timer.Reset()
                    timer.Start()
                End If

                ' Den Inhalt von der Labels updaten.
                Label1.Invoke(New refreshGUIDel(AddressOf refreshGUI))

                ' Cancellation is checked only after a chunk is written, so a Read that blocks
                ' delays the stop.
                If worker.CancellationPending Then Exit Do
            Catch
                ' Any read or write error ends the download quietly, leaving whatever part of the
                ' file has been written.
                Exit Do
            End Try
        Loop


        Try
            timer.Stop()
            fos.Close()
            bis.Close()
            request.Abort()
            response.Close()
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after completion, cancellation or error, and restores the idle layout.
    ''' </summary>
    Private Sub workerKomplett(ByVal sender As Object, ByVal e As System.EventArgs) Handles worker.RunWorkerCompleted
        Try
            TextBox1.Text = LabelURL.Text
            Button1.Visible = True
            Button2.Visible = False
            Button1.Enabled = True
            Button2.Enabled = True
        Catch
        End Try
        Try
            ControlBox = True
        Catch
        End Try
    End Sub
    Private Sub workerDisposing(ByVal sender As Object, ByVal e As System.EventArgs) Handles worker.Disposed
        Try
            fos.Close()
            bis.Close()
        Catch
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim DialogSave As SaveFileDialog

        ' A blank URL does nothing.
        If Trim(TextBox1.Text) <> "" Then
            URL = TextBox1.Text
            Button1.Visible = False
            Button2.Visible = True

            DialogSave = New SaveFileDialog
            DialogSave.FileName = DefaultZipFilename

            Utility_Result = DialogSave.ShowDialog
            If Utility_Result <> DialogResult.OK Then
                Button1.Visible = True
                Button2.Visible = False
                Return
            End If
            Ziel = DialogSave.FileName

            Try
                ' Removing the control box keeps the user from closing the form through the title
                ' bar during the transfer.
                ControlBox = False
            Catch
            End Try

            ' InStrRev returns 0 only when ".zip" appears nowhere in the path, so "data" becomes
            ' "data.zip".
            Dim i As Integer = InStrRev(Ziel, ".zip")
            If i = 0 Then Ziel += ".zip"

            ' During the transfer the text box shows the destination path instead of the URL.
            TextBox1.Text = Ziel
            worker.WorkerSupportsCancellation = True
            worker.RunWorkerAsync()
        End If
    End Sub

    Private Delegate Function refreshGUIDel() 'Für das Updaten der Labels.
    Private Function refreshGUI()

        If totBytes >= 0 Then
            ' Clamping curBytes keeps Value within Maximum. For example, totBytes 2,048,000 gives
            ' a Maximum of 2000.
            If curBytes > totBytes Then curBytes = totBytes
            ProgressBar1.Maximum = totBytes \ 1024
            ProgressBar1.Value = curBytes \ 1024
        End If

        Label2.Text = FormatNumber(curBytes / 1024, 0) & " / " & FormatNumber(totBytes / 1024, 0) & vbNewLine & "@ " & speed & " KB/s"

        ' The function returns Nothing only because the delegate is declared as a Function.
        Return Nothing
    End Function


    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub Form1_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    End Sub

    Private Sub FormDownload_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.D1 And e.Modifiers = Keys.Control Then
            Me.Height = HGross
        End If

    End Sub
    Private Sub FormDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim lesen As String = "", Festplattennummer As String


        Me.Text = UDIALOG(26, 1)
        Label1.Text = UDIALOG(26, 2)
        Button1.Text = UDIALOG(26, 3)
        Button2.Text = UDIALOG(26, 4)

        TextBox1.Text = LabelURL.Text
        TextBox1.Enabled = False

        Button1.Visible = True

        Button2.Left = Button1.Left
        Button2.Top = Button1.Top
        Button2.Visible = False

        ' The label colour depends on whether LabelDownloadAktion holds exactly "FALSE".
        If Trim(LabelDownloadAktion.Text) = "FALSE" Then
            Label3.ForeColor = Color.Blue
            Label3.Text = UDIALOG(26, 10)
        Else
            Label3.ForeColor = Color.Red
            Label3.Text = UDIALOG(26, 11)
        End If

        'Hardware Festplattennummer volume serial number
        Festplattennummer = CType(Utility_Festplattennummer, String)

        'Laden, was beim letzten Mal eingegeben
        UTILITYLeseVBREG("", UTILITY_VBREG_BABSY32_Init, "FormDownload_Hoehe", "", lesen)
        ' The small height is used only when the registry read returns an empty value.
        If lesen = "" Then
            Me.Height = HKlein
        Else
        End If

        'Fensterposition
        UTILITYLeseSetze_FormPosition(Me)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If worker.IsBusy Then
                ProgressBar1.Minimum = 0
                ProgressBar1.Maximum = 0
                ProgressBar1.Value = 0
                curBytes = 0
                totBytes = 0
                loaded = 0
                Button1.Enabled = False
                Button2.Enabled = False
                worker.CancelAsync()
                ' The partial file is deleted only after the worker has finished, so the worker
                ' leaves its loop and closes the file first; if the file is still open, the delete
                ' fails silently.
                Do While worker.IsBusy
                    ' The worker blocks in Label1.Invoke until the UI thread processes the call,
                    ' so pumping messages here avoids a deadlock. It also lets RunWorkerCompleted
                    ' run.
                    Application.DoEvents()
                    Thread.Sleep(10)
                Loop
                ' Dispose raises Disposed, so workerDisposing closes the streams again before the
                ' delete.
                worker.Dispose()
                Try
                    File.Delete(Ziel)
                Catch
                End Try
            End If
        Catch
        End Try


        Try
            TextBox1.Text = LabelURL.Text
            Button1.Visible = True
            Button2.Visible = False
            Button1.Enabled = True
            Button2.Enabled = True
        Catch
        End Try
        Try
            ControlBox = True
        Catch
        End Try
    End Sub
End Class
