''' <summary>
''' The program's own exception; readMemData throws it with "MyAppCancel" when the read is canceled.
''' </summary>
Public Class MyAppException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
