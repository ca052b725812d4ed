''' <summary>
''' Formats a date as yyyy/MM/dd under the ja-JP culture and in the culture's short date form under
''' any other culture.
''' </summary>
Public Class CMakeString

    Public Function getDateString(ByVal DateVal As DateTime) As String
        '
        '  information:    日付型の日付を文字列(yyyy/mm/dd)に
        '  date:           2006/07/25（火）
        '
        Dim culturename As String
        culturename = Threading.Thread.CurrentThread.CurrentCulture.Name
        Select Case culturename
            Case "ja-JP"
                getDateString = DateVal.ToString("yyyy/MM/dd")
            Case Else
                getDateString = DateVal.ToShortDateString
        End Select
    End Function

End Class
