Friend Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' This field is replaced by a new instance on every click.
	''' </summary>
	Private oGdPicture As GdPicture.cGdPicture
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        oGdPicture = New GdPicture.cGdPicture
        oGdPicture.SetLicenceNumber("YOUR-LICENSE-KEY")

        Dim lArialFontID As Integer
        Dim lArialBoldFontID As Integer
        Dim lArialBoldItalicFontID As Integer
        Dim lArialItalicFontID As Integer
        Dim lTNRFontID As Integer
        Dim lImage As Integer

        'Create a new blank PDF document.
        If oGdPicture.PdfNewPdf(My.Application.Info.DirectoryPath & "\demo.pdf", "Title", "Creator", "Author", "Producer") Then
            'Change measurement units from inch to centimeter.
            oGdPicture.PdfSetMeasurementUnits(2)

            'Add the nenuphar.jpg file to the opened PDF file and retrive its unique identifier.
            lImage = oGdPicture.PdfAddImageFromFile(My.Application.Info.DirectoryPath & "\Nénuphars.jpg")

            'Add all Type 1 fonts needed in the PDF file and retrieve its unique identifier.
            lArialFontID = oGdPicture.PdfAddT1Font("Arial", False, False)
            ' Each bold and italic combination is a separate font with its own ID.
            lArialBoldFontID = oGdPicture.PdfAddT1Font("Arial", True, False)
            lArialBoldItalicFontID = oGdPicture.PdfAddT1Font("Arial", True, True)
            lArialItalicFontID = oGdPicture.PdfAddT1Font("Arial", False, True)
            lTNRFontID = oGdPicture.PdfAddT1Font("Times New Roman", False, True)


            'Modify the page dimensions (width of 20 cm, height of 15 cm) so the picture will be fully printed.
            oGdPicture.PdfSetPageDimensions(20, 15)

            'Add a new page with the current defined dimensions
            oGdPicture.PdfNewPage()

            ' A zero ID means no image was added, so drawing is skipped and the rest of the
            ' document is still built.
            If lImage <> 0 Then
                'Draw the inserted picture at position (10,10) with a width of 3 cm and a height of 2.5 cm.
                oGdPicture.PdfDrawImage(lImage, 10, 10, 3, 2.5)
            End If

            'Draw some text.
            oGdPicture.PdfDrawText(5, 10, "Arial  Text Size 7", lArialFontID, 7, 0)
            ' The y value steps by 0.5 cm per line, so the lines stay apart.
            oGdPicture.PdfDrawText(5, 9.5, "Arial Bold Text Size 8", lArialBoldFontID, 8, 0)
            oGdPicture.PdfDrawText(5, 9, "Arial Bold Italic Text Size 9", lArialBoldItalicFontID, 9, 0)
            oGdPicture.PdfDrawText(5, 8.5, "Arial Italic Text Size 10", lArialItalicFontID, 10, 0)

            'Draw some rotated text.
            oGdPicture.PdfDrawText(8, 1, "Draw rotated text...  http://www.gdpicture.com", lTNRFontID, 7, 0)
            ' All five calls share the origin (8,1) and differ only in angle, 0 to 180 in 45
            ' degree steps, so the lines fan out around that point.
            oGdPicture.PdfDrawText(8, 1, "Draw rotated text...  http://www.gdpicture.com", lTNRFontID, 7, 45)
            oGdPicture.PdfDrawText(8, 1, "Draw rotated text...  http://www.gdpicture.com", lTNRFontID, 7, 90)
            oGdPicture.PdfDrawText(8, 1, "Draw rotated text...  http://www.gdpicture.com", lTNRFontID, 7, 135)
            oGdPicture.PdfDrawText(8, 1, "Draw rotated text...  http://www.gdpicture.com", lTNRFontID, 7, 180)

            'Send the current page to PDF file processing.
            oGdPicture.PdfEndPage()

            'Add a new blank page with the current defined dimensions.
            oGdPicture.PdfNewPage()

            'PdfSetTextColor change the text color fill.
            'PdfSetDrawColor change the shape outline color.
            'PdfSetFillColor change the shape fill color.
            oGdPicture.PdfSetTextColor(oGdPicture.ColorGetRGBValueFromRGB(255, 0, 0))
            oGdPicture.PdfDrawText(5, 10, "Red Color Text", lArialBoldFontID, 8, 0)
            oGdPicture.PdfSetTextColor(oGdPicture.ColorGetRGBValueFromRGB(0, 255, 0))
            oGdPicture.PdfDrawText(5, 9.5, "Green Color Text", lArialBoldFontID, 8, 0)
            oGdPicture.PdfSetTextColor(oGdPicture.ColorGetRGBValueFromRGB(0, 0, 255))
            oGdPicture.PdfDrawText(5, 9, "Blue Color Text", lArialBoldFontID, 8, 0)
            ' The text color stays set until changed, so it is reset to black before the scaled
            ' text below.
            oGdPicture.PdfSetTextColor(oGdPicture.ColorGetRGBValueFromRGB(0, 0, 0))

            'PdfSetTextHorizontalScaling change the horizontal text scaling.
            oGdPicture.PdfSetTextHorizontalScaling(40)
            oGdPicture.PdfDrawText(5, 6, "Compressed Text", lArialFontID, 10, 0)
            ' The scaling is a percentage of normal width: 40 narrows the glyphs and 200 doubles
            ' their width.
            oGdPicture.PdfSetTextHorizontalScaling(200)
            oGdPicture.PdfDrawText(5, 5.5, "Extended Text", lArialFontID, 10, 0)

            'Send the current page to PDF file processing and reinit the PDF engine.
            oGdPicture.PdfEndPage()


            'Save the PDF file and close it.
            oGdPicture.PdfSavePdf()

            ' This runs whenever PdfNewPdf succeeded, because the results of the later calls are
            ' not checked.
            MsgBox("Done!")
        Else
            MsgBox("error : can't build pdf file")
        End If
    End Sub
End Class
