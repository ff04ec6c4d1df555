' Lays out receipts on a VB6-compatible Printer. A constructor picks an installed printer by
' device name and stores an application folder, which PrintLogo uses to find the logo. Callers
' then set the font, alignment and column, and write lines, images and rules, each of which moves
' the printer's shared CurrentX/CurrentY cursor. EndDoc (or EndJob) ends the document. Alignment
' is kept in this class and is applied only when the single-argument WriteLine positions the
' cursor before printing.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing

Namespace Classes

    Public Class CPosPrinter

        ''' <summary>
        ''' The wrapped printer is set only by SetPrinterName. Every other member reads or changes
        ''' its cursor, font and page state through it.
        ''' </summary>
        Dim p As Printer
        Private _path As String

        Public Sub New(AppPath As String)
            ' The printer name comes from the general options of the registry manager rather than
            ' from the caller.
            SetPrinterName(Globals.RegistryManager.GeneralOptions.PrinterName, AppPath)
        End Sub

        Public Sub New(ByVal strPrinterName As String, AppPath As String)
            SetPrinterName(strPrinterName, AppPath)
        End Sub


        ''' <summary>
        ''' Picks the first printer in Printers whose DeviceName equals PrinterName and stops
        ''' searching there. The name must match an installed printer, because p is used right after
        ''' the loop.
        ''' </summary>
        Private Sub SetPrinterName(ByVal PrinterName As String, AppPath As String)
            For Each Prtr As Printer In Printers
                If Prtr.DeviceName = PrinterName Then
                    p = Prtr
                    Exit For
                End If
            Next
            p.DocumentName = "Receipt"
            Path = AppPath
        End Sub

        Public Property Path As String
            Get
                Return _path
            End Get
            Set(value As String)
                _path = value
            End Set
        End Property

        Public Sub PrintLogo()
            ' Logo.gif must sit directly in the folder given at construction. 600 is added after
            ' the image's own height so the following text starts further down.
            PrintImage(_path & "\" & "Logo.gif")
            p.CurrentY += 600
        End Sub

        Private Sub PrintImage(fileName As String)
            ' Image.FromFile keeps the file open until the image is disposed, which happens below
            ' once painting is done.
            Dim pic As Image = Image.FromFile(fileName)
            p.PaintPicture(pic, p.CurrentX, p.CurrentY, Single.NaN, Single.NaN, 0.0F, 0.0F, Single.NaN, Single.NaN)
            ' Moves the cursor down by the image's Height so the next output starts below the
            ' picture.
            p.CurrentY += pic.Height
            pic.Dispose()
        End Sub

        ''' <summary>
        ''' Paints at the current cursor and advances it like the file overload, but leaves disposal
        ''' of img to the caller.
        ''' </summary>
        Public Sub PrintImage(img As Image)
            p.PaintPicture(img, p.CurrentX, p.CurrentY, Single.NaN, Single.NaN, 0.0F, 0.0F, Single.NaN, Single.NaN)
            p.CurrentY += img.Height
        End Sub

        Public Enum TextAlignment As Byte
            [Default] = 0
            Left = 1
            Center = 2
            Right = 3
        End Enum
        ''' <summary>
        ''' Default leaves CurrentX untouched in WriteLine, so text continues from wherever GotoCol,
        ''' GotoSixth or earlier output left the cursor.
        ''' </summary>
        Private _align As TextAlignment = TextAlignment.Default

        Public Property Alignment As TextAlignment
            Get
                Return _align
            End Get
            Set(value As TextAlignment)
                _align = value
            End Set
        End Property
        Public Sub AlignLeft()
            _align = TextAlignment.Left
        End Sub
        Public Sub AlignCenter()
            _align = TextAlignment.Center
        End Sub

        Public Sub AlignRight()
            _align = TextAlignment.Right
        End Sub

        Public Property FontName As String
            Get
                Return p.FontName
            End Get
            Set(value As String)
                p.FontName = value
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return p.FontSize
            End Get
            Set(value As Single)
                p.FontSize = value
            End Set
        End Property

        Public Property Bold As Boolean
            Get
                Return p.FontBold
            End Get
            Set(value As Boolean)
                p.FontBold = value
            End Set
        End Property

        ''' <summary>
        ''' Sets a line width of 2, draws a line ending at (Width, CurrentY), then moves down 20 so
        ''' the next text does not overlap it.
        ''' </summary>
        Public Sub DrawLine()
            p.DrawWidth = 2
            p.Line(p.Width, p.CurrentY)
            p.CurrentY += 20
        End Sub

        Public Sub NormalFont()
            FontSize = 9.5
        End Sub

        Public Sub BigFont()
            FontSize = 15
        End Sub

        Public Sub SmallFont()
            FontSize = 6
        End Sub

        ''' <summary>
        ''' Each call resets all three settings: omitted arguments fall back to 9.5, "FontA1x1" and
        ''' not bold, not to the current values.
        ''' </summary>
        Public Sub SetFont(Optional ByVal FontSize As Single = 9.5, Optional ByVal FontName As String = "FontA1x1", Optional ByVal BoldType As Boolean = False)
            Me.FontSize = FontSize
            Me.FontName = FontName
            Bold = BoldType
        End Sub

        Public Sub NewPage()
            p.NewPage()
        End Sub

        Public Property RTL As Boolean
            Get
                Return p.RightToLeft
            End Get
            Set(value As Boolean)
                p.RightToLeft = value
            End Set
        End Property

        ''' <summary>
        ''' Each blank WriteLine advances one text line at the current font size, so the feed is
        ''' three lines when no count is given.
        ''' </summary>
        Public Sub FeedPaper(Optional nlines As Integer = 3)
            For iL As Integer = 1 To nlines
                Me.WriteLine("")
            Next
        End Sub

        Public Sub GotoCol(Optional ColNumber As Integer = 0)
            ' Splits the page width into 48 equal columns counted from 0. For example, a Width of
            ' 4800 gives columns 100 wide, so ColNumber 5 puts CurrentX at 500.
            Dim ColWidth As Single = (p.Width / 48)
            p.CurrentX = ColWidth * ColNumber
        End Sub

        Public Sub GotoSixth(Optional nSixth As Integer = 1)
            Dim CWidth As Single = p.Width / 6
            ' Sixths are numbered from 1. With a Width of 6000, nSixth 1 gives 0 and nSixth 4
            ' gives 3000.
            p.CurrentX = CWidth * (nSixth - 1)
        End Sub

        Public Sub UnderlineOn()
            p.FontUnderline = True
        End Sub

        Public Sub UnderlineOff()
            p.FontUnderline = False
        End Sub

        Public Sub EndDoc()
            p.EndDoc()
        End Sub

        Public Sub EndJob()
            EndDoc()
        End Sub

        ''' <summary>
        ''' The text is measured in the current font before the cursor moves. With a Width of 4800
        ''' and text 1200 wide, Center sets CurrentX to 1800 and Right to 3600. Print then moves the
        ''' cursor to the next line.
        ''' </summary>
        Public Sub WriteLine(Text As String)
            Dim LineWidth As Single = p.TextWidth(Text)
            Select Case _align
                Case TextAlignment.Default
                Case TextAlignment.Left
                    p.CurrentX = 0
                Case TextAlignment.Center
                    p.CurrentX = (p.Width - LineWidth) / 2
                Case TextAlignment.Right
                    p.CurrentX = p.Width - LineWidth
            End Select
            p.Print(Text)
        End Sub
        Public Sub WriteChars(Text As String)
            ' Write leaves the cursor after the text on the same line, and no alignment is
            ' applied.
            p.Write(Text)
        End Sub
        Public Sub CutPaper()
            ' Behaves exactly like NewPage; this code sends no separate cut command.
            p.NewPage()
        End Sub

        ''' <summary>
        ''' Puts a label and a value on one line by restoring CurrentY between two WriteLine calls.
        ''' Left-to-right prints Text right-aligned and Value left-aligned. Right-to-left prints
        ''' Text at the left and Value, padded to at least 20 characters, at the right. Alignment
        ''' stays Left or Right afterwards and affects later WriteLine calls.
        ''' </summary>
        Public Sub WriteLine(Text As String, Value As String)
            Dim yPos As Single = p.CurrentY
            If Not RTL Then
                AlignRight()
                WriteLine(Text)
                p.CurrentY = yPos
                AlignLeft()
                WriteLine(Value)
            Else
                If RTL = True Then
                    AlignLeft()
                    WriteLine(Text)
                    p.CurrentY = yPos
                    AlignRight()
                    WriteLine(Value.PadLeft(20))
                End If
            End If
        End Sub

    End Class

End Namespace
