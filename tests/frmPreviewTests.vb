''' <summary>
''' Tests the preview form by running it under a real WinForms message loop. Where a call blocks,
''' either the application's run or a file dialog, a Windows.Forms.Timer ticks on the same thread
''' once the window is up, then acts on it and closes or answers it so the call can return. The
''' print test polls the PDF folder under HOME for a file that was not there before and reads its
''' text through PdfText. NewPhoto supplies a 60 by 80 PNG that the print and click tests both use.
''' </summary>
Public Class frmPreviewTests

    <Fact>
    Public Sub StartShowsTheSampleLines()
        ' Runs the program as its start does; a timer reads the main form, then closes it.
        Dim app As WindowsApplication1.My.MyApplication = WindowsApplication1.My.MyProject.Application
        ' Captured by the tick handler and read after Run returns; it stays Nothing if the tick
        ' never ran.
        Dim lines As String() = Nothing
        Using timer As New Windows.Forms.Timer With {.Interval = 500}
            AddHandler timer.Tick, Sub()
                                       ' Stopping first keeps the handler from running a second
                                       ' time.
                                       timer.Stop()
                                       Dim form As frmPreview = app.OpenForms.OfType(Of frmPreview)().Single()
                                       lines = form.RichTextBox1.Lines
                                       form.Close()
                                   End Sub
            timer.Start()
            ' Run blocks in the message loop until the main form closes, so only the tick can end
            ' it.
            app.Run(New String() {})
        End Using
        Assert.Equal({"Test nama ", "test line 2"}, lines)
    End Sub

    <Fact>
    Public Sub PrintMakesAPdfWithHeaderAndName()
        Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' Files already present are excluded at the Except below, so only a PDF from this print is
        ' read.
        Dim before As String() = If(Directory.Exists(folder), Directory.GetFiles(folder), New String() {})
        Using form As New frmPreview
            form.Show()
            form.TextBox1.Text = "Siti Aminah"
            form.PictureBox1.Image = Image.FromFile(NewPhoto())
            form.PrintDocument1.Print()
        End Using

        Dim text As String = Nothing
        Dim deadline As Date = Date.Now.AddSeconds(60)
        ' Checks every 500 ms for up to 60 seconds, ending as soon as a new PDF yields text.
        Do While text Is Nothing AndAlso Date.Now < deadline
            Threading.Thread.Sleep(500)
            If Directory.Exists(folder) Then
                For Each pdf As String In Directory.GetFiles(folder).Except(before)
                    text = PdfText(pdf)
                Next
            End If
        Loop
        Assert.NotNull(text)
        Assert.Contains("CIVIC AUTHORITY", text)
        Assert.Contains("MyKad Information", text)
        Assert.Contains("Name : Siti Aminah", text)
    End Sub

    <Fact>
    Public Sub ClickOnThePictureLoadsTheChosenFile()
        Dim photo As String = NewPhoto()
        Using form As New frmPreview, timer As New Windows.Forms.Timer With {.Interval = 500}
            form.Show()
            ' Answers the open dialog as a user would: the file's path in its focused name box, then Open.
            AddHandler timer.Tick, Sub()
                                       timer.Stop()
                                       ' The dialog is the last open form, opened after the
                                       ' preview form.
                                       Dim dialog As Windows.Forms.Form = Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Last()
                                       dialog.ActiveControl.Text = photo
                                       dialog.AcceptButton.PerformClick()
                                   End Sub
            timer.Start()
            ' OnClick is not public, so reflection raises Click as a user would; this blocks until
            ' the timer answers the dialog.
            GetType(Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.PictureBox1, {EventArgs.Empty})
            ' 60 by 80 is NewPhoto's bitmap, so the chosen file was loaded.
            Assert.Equal(New Size(60, 80), form.PictureBox1.Image.Size)
        End Using
    End Sub

    ' A small PNG with a resolution, which a fresh Bitmap under Mono lacks.
    Private Shared Function NewPhoto() As String
        ' Every call writes the same path in the temp folder, overwriting the previous photo.
        Dim photo As String = Path.Combine(Path.GetTempPath(), "mykad-photo.png")
        Using bitmap As New Bitmap(60, 80)
            bitmap.SetResolution(96, 96)
            bitmap.Save(photo, Imaging.ImageFormat.Png)
        End Using
        Return photo
    End Function

    ' The text of a PDF, or Nothing while the printer is still writing it.
    Private Shared Function PdfText(pdf As String) As String
        ' The path is quoted so spaces survive, and "-" sends the text to standard output.
        Dim info As New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using process As Process = Process.Start(info)
            Dim text As String = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return If(process.ExitCode = 0, text, Nothing)
        End Using
    End Function
End Class
