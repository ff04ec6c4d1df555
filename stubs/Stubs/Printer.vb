Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    ''' <summary>
    ''' Stand-in for PowerPacks' VB6-compatible Printer, which is not to be had here, with the
    ''' members the program calls. Positions are in twips (1440 to the inch) on the page of an 80 mm
    ''' receipt roll. The device is a stand-in too: EndDoc saves each page as a PNG file,
    ''' DocumentName-n.png, in the folder Printed beside the program.
    ''' </summary>
    Public Class Printer

        Private Const TwipsPerInch As Single = 1440
        Private Const DotsPerInch As Single = 203
        Private Const PageWidthTwips As Single = 80 / 25.4F * TwipsPerInch
        Private Const PageHeightTwips As Single = 200 / 25.4F * TwipsPerInch

        Private ReadOnly _pages As New List(Of Bitmap)
        Private _page As Graphics
        Private Shared ReadOnly _measure As Graphics = NewPageGraphics(New Bitmap(1, 1))

        Public ReadOnly Property DeviceName As String = "Receipt Printer"
        Public Property DocumentName As String = "Document"
        Public Property CurrentX As Single
        Public Property CurrentY As Single
        Public Property FontName As String = "DejaVu Sans"
        Public Property FontSize As Single = 9.5F
        Public Property FontBold As Boolean
        Public Property FontUnderline As Boolean
        Public Property DrawWidth As Integer = 1
        Public Property RightToLeft As Boolean

        ''' <summary>The page width in twips.</summary>
        Public ReadOnly Property Width As Integer
            Get
                Return CInt(PageWidthTwips)
            End Get
        End Property

        ''' <summary>Writes the text at the current point, then moves to the start of the next line.</summary>
        Public Sub Print(text As String)
            Using font As Font = CurrentFont()
                DrawText(text, font)
                CurrentX = 0
                CurrentY += font.GetHeight(DotsPerInch) / DotsPerInch * TwipsPerInch
            End Using
        End Sub

        ''' <summary>Writes the text at the current point and stays on the same line after it.</summary>
        Public Sub Write(text As String)
            Using font As Font = CurrentFont()
                DrawText(text, font)
            End Using
            CurrentX += TextWidth(text)
        End Sub

        Public Function TextWidth(text As String) As Single
            Using font As Font = CurrentFont()
                Return ToTwips(_measure.MeasureString(text, font, PointF.Empty, StringFormat.GenericTypographic).Width)
            End Using
        End Function

        ''' <summary>Draws a line DrawWidth dots wide from the current point, which then moves to its end.</summary>
        Public Sub Line(x2 As Single, y2 As Single)
            Using pen As New Pen(Color.Black, DrawWidth)
                Page.DrawLine(pen, ToDots(CurrentX), ToDots(CurrentY), ToDots(x2), ToDots(y2))
            End Using
            CurrentX = x2
            CurrentY = y2
        End Sub

        ''' <summary>
        ''' Draws the picture with its top left corner at x1, y1. A width or height of NaN takes the
        ''' picture's own size; the source rectangle is always the whole picture.
        ''' </summary>
        Public Sub PaintPicture(picture As Image, x1 As Single, y1 As Single, width1 As Single, height1 As Single,
                                x2 As Single, y2 As Single, width2 As Single, height2 As Single)
            Dim width As Single = If(Single.IsNaN(width1), picture.Width / picture.HorizontalResolution * TwipsPerInch, width1)
            Dim height As Single = If(Single.IsNaN(height1), picture.Height / picture.VerticalResolution * TwipsPerInch, height1)
            Page.DrawImage(picture, ToDots(x1), ToDots(y1), ToDots(width), ToDots(height))
        End Sub

        Public Sub NewPage()
            If _page Is Nothing Then StartPage()
            _page.Dispose()
            _page = Nothing
            CurrentX = 0
            CurrentY = 0
        End Sub

        ''' <summary>Hands the pages to the device, which saves each as a PNG file.</summary>
        Public Sub EndDoc()
            If _page IsNot Nothing Then _page.Dispose()
            _page = Nothing
            Dim folder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
            Directory.CreateDirectory(folder)
            For i As Integer = 0 To _pages.Count - 1
                _pages(i).Save(Path.Combine(folder, DocumentName & "-" & (i + 1) & ".png"), ImageFormat.Png)
                _pages(i).Dispose()
            Next
            _pages.Clear()
            CurrentX = 0
            CurrentY = 0
        End Sub

        Private ReadOnly Property Page As Graphics
            Get
                If _page Is Nothing Then StartPage()
                Return _page
            End Get
        End Property

        Private Sub StartPage()
            Dim bitmap As New Bitmap(CInt(ToDots(PageWidthTwips)), CInt(ToDots(PageHeightTwips)))
            _pages.Add(bitmap)
            _page = NewPageGraphics(bitmap)
            _page.Clear(Color.White)
        End Sub

        Private Shared Function NewPageGraphics(bitmap As Bitmap) As Graphics
            bitmap.SetResolution(DotsPerInch, DotsPerInch)
            Return Graphics.FromImage(bitmap)
        End Function

        Private Function CurrentFont() As Font
            Dim style As FontStyle = If(FontBold, FontStyle.Bold, FontStyle.Regular) Or If(FontUnderline, FontStyle.Underline, FontStyle.Regular)
            Return New Font(FontName, FontSize, style, GraphicsUnit.Point)
        End Function

        Private Sub DrawText(text As String, font As Font)
            Page.DrawString(text, font, Brushes.Black, ToDots(CurrentX), ToDots(CurrentY), StringFormat.GenericTypographic)
        End Sub

        Private Shared Function ToDots(twips As Single) As Single
            Return twips / TwipsPerInch * DotsPerInch
        End Function

        Private Shared Function ToTwips(dots As Single) As Single
            Return dots / DotsPerInch * TwipsPerInch
        End Function

    End Class

    ''' <summary>
    ''' Stand-in for PowerPacks' printer collection: the one stand-in printer, which is the default.
    ''' </summary>
    Public Module PrinterCollection
        Public ReadOnly Property Printers As New ReadOnlyCollection(Of Printer)({New Printer()})
    End Module

End Namespace
