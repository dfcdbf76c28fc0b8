Imports System.Drawing.Printing

Partial Class Dialog_Report

    ''' <summary>
    ''' Prints the report's text page by page through a PrintDocument, with quarter-inch margins
    ''' (the twips constants above, in hundredths of an inch).
    ''' </summary>
    Private Class PrintRTB
        ''' <summary>Prints to the printer that the print dialog's settings name.</summary>
        Public Shared Sub Print(rtb As RichTextBox, settings As PrinterSettings)
            ' Document returns a new PrintDocument each call, and its handlers read rtb.Text and
            ' rtb.Font when each page prints, not when the document is built.
            Dim doc As PrintDocument = Document(rtb)
            doc.PrinterSettings = settings
            doc.Print()
        End Sub

        Public Shared Sub PrintPreview(rtb As RichTextBox)
            Using preview As New PrintPreviewDialog With {.Document = Document(rtb)}
                preview.ShowDialog()
            End Using
        End Sub

        Private Shared Function Document(rtb As RichTextBox) As PrintDocument
            Dim doc As New PrintDocument With {.DocumentName = rtb.FindForm().Text}
            ' Scales the quarter-inch constant into the hundredths of an inch that Margins takes;
            ' the multiplication comes first so integer division truncates only the final result.
            Dim margin As Integer = QuarterInch * 100 \ AnInch
            doc.DefaultPageSettings.Margins = New Margins(margin, margin, margin, margin)
            ' Offset into rtb.Text of the first character not yet printed, shared by both handlers
            ' below.
            Dim printed As Integer
            ' Resetting at BeginPrint lets the same document run again from the first character,
            ' as when the preview dialog prints it.
            AddHandler doc.BeginPrint, Sub() printed = 0
            AddHandler doc.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    Dim rest As String = rtb.Text.Substring(printed)
                    Dim chars, lines As Integer
                    ' Measuring with the margin box size and the same typographic format as
                    ' DrawString gives, in chars, how many characters of the rest fit on this
                    ' page.
                    e.Graphics.MeasureString(rest, rtb.Font, e.MarginBounds.Size, StringFormat.GenericTypographic, chars, lines)
                    e.Graphics.DrawString(rest.Substring(0, chars), rtb.Font, Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)
                    printed += chars
                    ' Pages go on while some text fits and some is left: 5000 characters at 2000
                    ' per page end pages at 2000, 4000 and 5000, giving three pages.
                    e.HasMorePages = chars > 0 AndAlso printed < rtb.Text.Length
                End Sub
            Return doc
        End Function
    End Class

End Class
