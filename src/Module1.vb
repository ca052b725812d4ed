Module Module1

    ' Highest index of the unit arrays (DataUnit1, ListedDataUnitNo); MeasData1 holds twice as many.
    Public Const MEM_NUMB_MAX As Integer = 1000

    ' Set by the Cancel button of the progress dialog (Dialog1), polled by readMemData.
    Public CancelFlg As Boolean

    Public Function GetListSeparator() As String
        '
        '  information:    list separator of the current culture
        '
        Return Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
    End Function

    Public Function JoinStr(ByVal strs() As String, ByVal sepchar As String) As String
        '
        '  information:    the strings joined by the separator
        '
        Return String.Join(sepchar, strs)
    End Function

    Public Function ChangeNumberDecimalSeparator(ByVal text As String) As String
        '
        '  information:    the instrument's "." as the current culture's decimal separator
        '
        Return text.Replace(".", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
    End Function

End Module
