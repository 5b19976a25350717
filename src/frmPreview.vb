' A form that prints a one-page report with a heading, the current date, a rule line, a picture
' chosen by clicking the picture box, and the text of two boxes. Clicking the button opens the
' print dialog, and confirming it calls PrintDocument1.Print, which raises PrintPage, where all
' drawing happens. PrintPage moves a running vertical position, topMargin, down the page after
' each item it draws.
Imports System.Drawing.Printing


Public Class frmPreview

    ''' <summary>
    ''' Printing happens only when the dialog returns OK; cancelling leaves the document untouched.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub


    Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.Text = "Test nama " & vbNewLine & "test line 2"
    End Sub

    ''' <summary>
    ''' Offset into RichTextBox1's text carried between PrintPage calls; PrintPage sets it back to
    ''' zero before returning.
    ''' </summary>
    Dim charsPrinted As Integer

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim myFont As New Font("Verdana", 14)
        Dim ps As PageSettings = PrintDocument1.DefaultPageSettings
        ' Printable size is the paper size minus margins, in hundredths of an inch; Letter paper
        ' (850 x 1100) with 100 margins gives width 650 and height 900.
        Dim height As Integer = ps.PaperSize.Height - ps.Margins.Top - ps.Margins.Bottom
        Dim width As Integer = ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right
        ps = Nothing

        ' PaperSize keeps portrait dimensions, so width and height are swapped for landscape.
        If PrintDocument1.DefaultPageSettings.Landscape Then
            Dim temp As Integer = height
            height = width
            width = temp
        End If

        Dim textFont As New Font("Arial", 12)
        Dim pn As New Pen(Color.Black, 3)
        ' One Arial 12 line height is the fixed step used for every row after the title.
        Dim lineHeight As Integer = CInt(textFont.GetHeight(e.Graphics))

        ' Calculate the leftMargin and topMargin
        Dim leftMargin As Integer = e.MarginBounds.Left
        Dim topMargin As Integer = e.MarginBounds.Top

        ' Calculate the number of lines per page
        Dim linePerPage As Integer = CInt(height / myFont.Height)

        ' LineLimit lays out only whole lines, both when drawing and when measuring.
        Dim fmt As New StringFormat(StringFormatFlags.LineLimit)

        myFont.Dispose()
        myFont = New Font("Verdana", 18, FontStyle.Bold, GraphicsUnit.Point)
        e.Graphics.DrawString("CIVIC AUTHORITY", myFont, Brushes.Black, leftMargin, topMargin)

        ' The title is taller than lineHeight, so it advances by its own 18pt height.
        topMargin += CInt(myFont.GetHeight(e.Graphics))
        e.Graphics.DrawString("APTS & APS", textFont, Brushes.Black, leftMargin, topMargin)
        topMargin += lineHeight

        Dim dateFont As New Font("Arial", 10, FontStyle.Italic)
        e.Graphics.DrawString("Printed : " & System.DateTime.Now.ToString(), dateFont, Brushes.Black, leftMargin, topMargin)
        topMargin += lineHeight
        e.Graphics.DrawLine(pn, leftMargin, topMargin, e.MarginBounds.Right - 100, topMargin)
        topMargin += lineHeight
        e.Graphics.DrawString("MyKad Information", textFont, Brushes.Black, leftMargin, topMargin)
        topMargin += lineHeight

        Dim img As Image = PictureBox1.Image
        Dim imageSize As New SizeF
        ' Pixels divided by dots per inch, times 100, gives hundredths of an inch; 300 pixels at
        ' 96 dpi is 312.5 wide.
        imageSize.Width = (100 * img.Width / img.HorizontalResolution)
        imageSize.Height = (100 * img.Height / img.VerticalResolution)
        Dim pt As New PointF
        ' The image is centred on the whole page, not the margins; an 850-wide page and 312.5-wide
        ' image give X 268.75.
        pt.X = (e.PageBounds.Width - imageSize.Width) / 2
        pt.Y = topMargin
        e.Graphics.DrawImage(img, pt)
        ' The image height plus two line heights leaves a blank line before the name rows.
        topMargin += CInt(imageSize.Height)
        topMargin += lineHeight
        topMargin += lineHeight

        e.Graphics.DrawString("Name : " & TextBox1.Text, textFont, Brushes.Black, leftMargin, topMargin, fmt)
        topMargin += lineHeight
        topMargin += lineHeight
        e.Graphics.DrawString("Name : " & RichTextBox1.Text, textFont, Brushes.Black, leftMargin, topMargin, fmt)
        topMargin += lineHeight
        Dim charFitted As Integer
        Dim linesFilled As Integer

        ' Mid is 1-based, so charsPrinted + 1 starts at the first character not yet printed.
        e.Graphics.MeasureString(Mid(RichTextBox1.Text, charsPrinted + 1), myFont, New SizeF(width, height), fmt, charFitted, linesFilled)

        ' Only one page is ever printed, and charsPrinted goes back to zero so the next print starts
        ' from the beginning of the text.
        charsPrinted += charFitted
        e.HasMorePages = False
        charsPrinted = 0

        ' Every font, pen and format created here is disposed of at the end of each page; the
        ' stock Brushes.Black is shared and not disposed of.
        myFont.Dispose()
        dateFont.Dispose()
        textFont.Dispose()
        pn.Dispose()
        fmt.Dispose()

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Image.FromFile keeps the file locked while the image is in use.
            PictureBox1.Image = Image.FromFile(OpenFileDialog1.FileName)
        End If
    End Sub
End Class
