Imports System.Drawing
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports SmartRetailTester.Classes

''' <summary>
''' CPosPrinter writes through the VB6 compatibility Printer. The tests read its position from
''' Printers(0) and its finished pages from Receipt-n.png files, numbered from 1, in the Printed
''' folder.
''' </summary>
Public Class PrinterTests
    Inherits FormTest

    Private Shared ReadOnly PrintedFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Printed")
    Private ReadOnly Device As Printer = Printers(0)

    Public Sub New()
        ' Old pages are removed first, since InkColumns and the Receipt-3 check would otherwise
        ' read files left by an earlier test.
        If Directory.Exists(PrintedFolder) Then Directory.Delete(PrintedFolder, True)
    End Sub

    ''' <summary>The first and last columns of a page that hold ink, or -1 for a blank page.</summary>
    Private Shared Function InkColumns(page As Integer) As Integer()
        Using picture As New Bitmap(Path.Combine(PrintedFolder, "Receipt-" & page & ".png"))
            Dim first As Integer = -1, last As Integer = -1
            For x As Integer = 0 To picture.Width - 1
                For y As Integer = 0 To picture.Height - 1
                    ' A column counts as inked when any pixel in it is darker than half
                    ' brightness, and the inner loop stops at the first such pixel. The returned
                    ' array also carries the page width as a third item.
                    If picture.GetPixel(x, y).GetBrightness() < 0.5 Then
                        If first < 0 Then first = x
                        last = x
                        Exit For
                    End If
                Next
            Next
            Return {first, last, picture.Width}
        End Using
    End Function

    <Fact>
    Public Sub PrintAfterAPaymentWritesBothReceiptsAsPages()
        FunctionInput.Amount = 1500
        Execute(CEnums.Functions.PaymentSyncPcl)
        Form.PrintReceipts()
        Assert.True(InkColumns(1)(0) >= 0)
        Assert.True(InkColumns(2)(0) >= 0)
        Assert.False(File.Exists(Path.Combine(PrintedFolder, "Receipt-3.png")))
    End Sub

    <Fact>
    Public Sub ColumnsAndSixthsSetCurrentX()
        Dim printer As New CPosPrinter(AppDomain.CurrentDomain.BaseDirectory)
        printer.GotoCol(12)
        ' Column 12 lands at a quarter of the width, so a line holds 48 columns. The last argument
        ' is the number of decimal places compared.
        Assert.Equal(Device.Width / 4, Device.CurrentX, 2)
        printer.GotoSixth(4)
        Assert.Equal(Device.Width / 2, Device.CurrentX, 2)
        printer.GotoSixth()
        Assert.Equal(0, Device.CurrentX, 2)
    End Sub

    <Fact>
    Public Sub CentredAndRightLinesLandWhereTheySay()
        Dim printer As New CPosPrinter(AppDomain.CurrentDomain.BaseDirectory)
        printer.AlignCenter()
        printer.WriteLine("CENTRED")
        printer.NewPage()
        printer.AlignRight()
        printer.WriteLine("RIGHT")
        printer.EndDoc()
        Dim centred As Integer() = InkColumns(1)
        ' The margins to the left and right of the ink must differ by at most 4 pixels. The right
        ' margin is width minus 1 minus the last inked column, so on a 384-wide page with ink from
        ' 150 to 230 it is 153, and the difference of -3 passes.
        Assert.InRange(centred(0) - (centred(2) - 1 - centred(1)), -4, 4)
        Dim right As Integer() = InkColumns(2)
        Assert.InRange(right(2) - 1 - right(1), 0, 4)
        Assert.True(right(0) > right(2) / 2)
    End Sub

    <Fact>
    Public Sub LabelAndValueKeepOneLineInBothDirections()
        Dim printer As New CPosPrinter(AppDomain.CurrentDomain.BaseDirectory)
        printer.RTL = False
        Dim top As Single = Device.CurrentY
        printer.WriteLine("Line")
        ' This is the height of one plain line, so each label-and-value line below must add
        ' exactly one more, in both directions.
        Dim lineHeight As Single = Device.CurrentY - top
        printer.WriteLine("Total", "15.00")
        Assert.Equal(top + 2 * lineHeight, Device.CurrentY, 2)
        printer.RTL = True
        printer.WriteLine("Total", "15.00")
        Assert.Equal(top + 3 * lineHeight, Device.CurrentY, 2)
        printer.EndDoc()
    End Sub
End Class
