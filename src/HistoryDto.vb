''' <summary>
''' Receives one row of HistoryDao.Find; its property names match the query's columns and aliases,
''' so null columns arrive already defaulted.
''' </summary>
Public Class HistoryDto
    Public Property S_DATE As Integer
    Public Property TENPO As Integer
    Public Property SEQ As Integer
    Public Property GYO As Integer
    Public Property JAN As Long
    Public Property TAXKUBN As Integer
    Public Property KOSU As Decimal
    Public Property SNM As String
    Public Property URKIN As Decimal
    Public Property URKINS As Decimal
End Class
