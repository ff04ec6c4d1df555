''' <summary>
''' The totals of a QA record's transactions.
''' </summary>
Public Class cTotalTran
End Class
