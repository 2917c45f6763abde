''' <summary>
''' Holds one set of kyaku values for the change dialog. The string properties start as String.Empty
''' rather than Nothing, and the numeric ones start at 0.
''' </summary>
Public Class KyakuModel
    Public Property Cd As Long
    Public Property Name As String = String.Empty
    Public Property Tel As String = String.Empty
    Public Property ZipCd As String = String.Empty
    Public Property Addr1 As String = String.Empty
    Public Property Addr2 As String = String.Empty
    Public Property Addr3 As String = String.Empty
    Public Property BaikaKubn As Integer
    Public Property IrkmfCd As Long
    Public Property KFlg As Integer
End Class
