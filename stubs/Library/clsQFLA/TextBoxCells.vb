' Stand-in for the clsQFLA library's GrapeCity MultiRow cells, written for H1401QF from the
' program's callers (built on the GrapeCity.Win.MultiRow stand-in's TextBoxCell).
Imports GrapeCity.Win.MultiRow

Namespace clsQFLA

    ''' <summary>A text cell holding a whole number (Integer); text that is no number stores 0.</summary>
    Public Class IntegerTextBoxCell
        Inherits TextBoxCell

        Protected Overrides Function ParseText(text As String) As Object
            Dim value As Integer
            Return If(Integer.TryParse(text, value), CType(value, Object), Nothing)
        End Function
    End Class

    ''' <summary>A text cell holding a whole number (Long), such as a JAN code.</summary>
    Public Class LongTextBoxCell
        Inherits TextBoxCell

        Protected Overrides Function ParseText(text As String) As Object
            Dim value As Long
            Return If(Long.TryParse(text, value), CType(value, Object), Nothing)
        End Function
    End Class

    ''' <summary>
    ''' A date held as a yyyymmdd Integer, shown with the style's Format (0000/00/00) and edited as
    ''' digits. Typed text is completed by DateComplement, as the program's own date checks do;
    ''' 0 is no date and shows empty.
    ''' </summary>
    Public Class DateTextBoxCell
        Inherits TextBoxCell

        Protected Overrides Function FormatValue(value As Object, format As String) As String
            Dim ymd = ToYmd(value)
            Return If(ymd = 0, "", ymd.ToString(If(String.IsNullOrEmpty(format), "0000/00/00", format)))
        End Function

        Protected Overrides Function EditText(value As Object) As String
            Dim ymd = ToYmd(value)
            Return If(ymd = 0, "", ymd.ToString())
        End Function

        Protected Overrides Function ParseText(text As String) As Object
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Return New DateComplement(text).Complement()
        End Function

        Private Shared Function ToYmd(value As Object) As Integer
            Dim ymd As Integer
            If value IsNot Nothing Then Integer.TryParse(value.ToString(), ymd)
            Return ymd
        End Function
    End Class

End Namespace
