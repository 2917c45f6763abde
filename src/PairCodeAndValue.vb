''' <summary>A code and its text, bound to combo boxes through Cd and Name.</summary>
Public Class PairCodeAndValue(Of TCode, TValue)
    Public Property Cd As TCode
    Public Property Name As TValue

    Public Sub New(code As TCode, value As TValue)
        Cd = code
        Name = value
    End Sub
End Class

Public Module DetailInputViewModelExtensions
    ''' <summary>
    ''' A line that can be stored: it has a type, and a product line has its JAN, a discount or
    ''' freight line its department.
    ''' </summary>
    <Runtime.CompilerServices.Extension>
    Public Function IsValidData(m As DetailInputViewModel) As Boolean
        Select Case m.Kubn
            Case clsQFLA.MeisaiKubn.通 : Return m.Jan <> 0
            Case clsQFLA.MeisaiKubn.値引, clsQFLA.MeisaiKubn.運賃 : Return m.Bumon <> 0
            Case clsQFLA.MeisaiKubn.メモ : Return True
        End Select
        Return False
    End Function
End Module
