' The program's start and its "Build demo.pdf!" button, joined as the program joins them.
Public Class Form1Tests
    ''' <summary>
    ''' Both demo.pdf and the picture are looked up in the program's own directory, and the
    ''' command-line tools run there too, so a bare "demo.pdf" in their arguments names the same
    ''' file.
    ''' </summary>
    Private ReadOnly Folder As String = Projet1.My.MyProject.Application.Info.DirectoryPath
    Private ReadOnly Pdf As String = Path.Combine(Folder, "demo.pdf")

    ''' <summary>
    ''' Subclassing lets the test call the protected OnCreateMainForm and read MainForm, getting the
    ''' form the application would pick without starting its message loop.
    ''' </summary>
    Private Class Start
        Inherits Projet1.My.MyApplication
        Public Function MainWindow() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub StartGivesForm1AsMainWindow()
        Assert.IsType(Of Projet1.Form1)(New Start().MainWindow())
    End Sub

    <Fact>
    Public Sub ButtonBuildsTwoPagesWithPictureAndTexts()
        File.Delete(Pdf)
        Assert.Equal("Done!", ClickButton())
        Dim Info As String = Run("pdfinfo", "-f 1 -l 2 demo.pdf")
        Assert.Contains("Pages:           2", Info)
        ' 566.9 x 425.19 points is 20 x 15 centimetres at 72/2.54 points per centimetre: 1440/2.54
        ' = 566.93 and 1080/2.54 = 425.20.
        Assert.Matches("Page    1 size:  566.9\d* x 425.19\d* pts", Info)
        Assert.Matches("Page    2 size:  566.9\d* x 425.19\d* pts", Info)
        ' The anchored pattern needs a pdfimages row for page 1, image number 0.
        Assert.Matches("(?m)^ +1 +0 image", Run("pdfimages", "-list demo.pdf"))
        Dim Text As String = Run("pdftotext", "demo.pdf -")
        For Each Line As String In {"Arial Text Size 7", "Arial Bold Text Size 8", "Arial Bold Italic Text Size 9", "Arial Italic Text Size 10", "Draw rotated text",
                                    "Red Color Text", "Green Color Text", "Blue Color Text", "Compressed Text", "Extended Text"}
            Assert.Contains(Line, Text)
        Next
    End Sub

    <Fact>
    Public Sub WithoutPictureButtonStillBuildsPdf()
        Dim Picture As String = Path.Combine(Folder, "Nénuphars.jpg")
        File.Delete(Pdf)
        ' The picture is renamed rather than deleted so that the Finally block can put it back for
        ' the other tests.
        File.Move(Picture, Picture & ".away")
        Try
            Assert.Equal("Done!", ClickButton())
            Assert.Contains("Pages:           2", Run("pdfinfo", "demo.pdf"))
            Assert.DoesNotMatch("(?m)^ +\d+ +\d+ image", Run("pdfimages", "-list demo.pdf"))
        Finally
            File.Move(Picture & ".away", Picture)
        End Try
    End Sub

    <Fact>
    Public Sub WhereDemoPdfCantBeCreatedButtonShowsError()
        File.Delete(Pdf)
        ' A directory under the PDF's name makes opening the file fail with an IOException or
        ' UnauthorizedAccessException, so PdfNewPdf returns False.
        Directory.CreateDirectory(Pdf)
        Try
            Assert.Equal("error : can't build pdf file", ClickButton())
            Assert.Empty(Directory.GetFileSystemEntries(Pdf))
        Finally
            Directory.Delete(Pdf)
        End Try
    End Sub

    ' Clicks the button of a shown Form1, closes the message box that ends the click and returns its text.
    Private Function ClickButton() As String
        Dim Text As String = Nothing
        ' PerformClick blocks while the message box runs its own modal loop, and this UI-thread
        ' timer ticks inside that loop to find and close the box.
        Using Window As New Projet1.Form1(), Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms
                                            If Box.GetType().Name = "MessageBoxForm" Then
                                                ' Reading the private field msgbox_text by
                                                ' reflection ties this helper to that message box
                                                ' class's internal field name.
                                                Text = Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)
                                                Box.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            Window.Show()
            Closer.Start()
            Window.Command1.PerformClick()
        End Using
        ' Text stays Nothing when no message box appeared during the click.
        Return Text
    End Function

    Private Function Run(ByVal Tool As String, ByVal Arguments As String) As String
        Dim Info As New ProcessStartInfo(Tool, Arguments) With {.WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardOutput = True}
        Using Running As Process = Process.Start(Info)
            Return Running.StandardOutput.ReadToEnd()
        End Using
    End Function
End Class
