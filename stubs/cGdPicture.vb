' Stand-in for the imaging toolkit class GdPicture.cGdPicture, which this program can't have:
' only the members that Form1 calls, each handing the PDF work on to PDFsharp.
Public Class cGdPicture
    Private Document As PdfDocument
    Private Output As FileStream
    ' Points per unit of measurement: inches until PdfSetMeasurementUnits.
    Private UnitSize As Double = 72
    Private PageWidth, PageHeight As Double
    Private Images As New List(Of XImage)
    Private Fonts As New List(Of (Name As String, Style As XFontStyleEx))
    Private Graphics As XGraphics
    Private TextColor As XColor = XColors.Black
    Private TextScaling As Double = 100

    Shared Sub New()
        ' No system fonts are found on Linux: every family falls back to a font of PDFsharp's.
        GlobalFontSettings.FallbackFontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
    End Sub

    ' The licence registration: the stand-in accepts no key.
    Public Function SetLicenceNumber(ByVal Key As String) As Boolean
        Return False
    End Function

    Public Function PdfNewPdf(ByVal Path As String, ByVal Title As String, ByVal Creator As String, ByVal Author As String, ByVal Producer As String) As Boolean
        Try
            Output = New FileStream(Path, FileMode.Create)
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return False
        End Try
        Document = New PdfDocument()
        Document.Info.Title = Title
        Document.Info.Creator = Creator
        Document.Info.Author = Author
        Return True
    End Function

    ' 2 is the centimetre.
    Public Sub PdfSetMeasurementUnits(ByVal Units As Integer)
        UnitSize = If(Units = 2, 72 / 2.54, 72)
    End Sub

    ' Returns the picture's ID, or 0 when no picture was added.
    Public Function PdfAddImageFromFile(ByVal Path As String) As Integer
        If Not File.Exists(Path) Then Return 0
        Images.Add(XImage.FromFile(Path))
        Return Images.Count
    End Function

    Public Function PdfAddT1Font(ByVal Name As String, ByVal Bold As Boolean, ByVal Italic As Boolean) As Integer
        Fonts.Add((Name, If(Bold, XFontStyleEx.Bold, XFontStyleEx.Regular) Or If(Italic, XFontStyleEx.Italic, XFontStyleEx.Regular)))
        Return Fonts.Count
    End Function

    Public Sub PdfSetPageDimensions(ByVal Width As Double, ByVal Height As Double)
        PageWidth = Width * UnitSize
        PageHeight = Height * UnitSize
    End Sub

    Public Sub PdfNewPage()
        Dim Page As PdfPage = Document.AddPage()
        Page.Width = XUnit.FromPoint(PageWidth)
        Page.Height = XUnit.FromPoint(PageHeight)
        Graphics = XGraphics.FromPdfPage(Page)
    End Sub

    Public Sub PdfEndPage()
        Graphics.Dispose()
    End Sub

    ' (X, Y) is the picture's lower left corner, Y measured up from the bottom of the page.
    Public Sub PdfDrawImage(ByVal ImageID As Integer, ByVal X As Double, ByVal Y As Double, ByVal Width As Double, ByVal Height As Double)
        Graphics.DrawImage(Images(ImageID - 1), X * UnitSize, PageHeight - (Y + Height) * UnitSize, Width * UnitSize, Height * UnitSize)
    End Sub

    ' The text's baseline starts at (X, Y), turned by Angle degrees counter-clockwise about that point.
    Public Sub PdfDrawText(ByVal X As Double, ByVal Y As Double, ByVal Text As String, ByVal FontID As Integer, ByVal FontSize As Double, ByVal Angle As Double)
        Dim Origin As New XPoint(X * UnitSize, PageHeight - Y * UnitSize)
        Dim State As XGraphicsState = Graphics.Save()
        Graphics.RotateAtTransform(-Angle, Origin)
        Graphics.ScaleAtTransform(TextScaling / 100, 1, Origin)
        Graphics.DrawString(Text, New XFont(Fonts(FontID - 1).Name, FontSize, Fonts(FontID - 1).Style), New XSolidBrush(TextColor), Origin)
        Graphics.Restore(State)
    End Sub

    Public Function ColorGetRGBValueFromRGB(ByVal Red As Integer, ByVal Green As Integer, ByVal Blue As Integer) As Integer
        Return RGB(Red, Green, Blue)
    End Function

    Public Sub PdfSetTextColor(ByVal Color As Integer)
        TextColor = XColor.FromArgb(Color And 255, (Color >> 8) And 255, (Color >> 16) And 255)
    End Sub

    Public Sub PdfSetTextHorizontalScaling(ByVal Percent As Double)
        TextScaling = Percent
    End Sub

    Public Sub PdfSavePdf()
        Document.Save(Output, True)
    End Sub
End Class
