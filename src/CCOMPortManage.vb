''' <summary>
''' Finds the serial ports of this computer and the one where the instrument answers.
''' </summary>
Public Class CCOMPortManage

    ''' <summary>
    ''' Lists the serial ports; a port's number is the number at the end of its name (COM3 or
    ''' /dev/ttyS3 is 3). 0 means AUTO, so a port numbered 0 is not listed.
    ''' </summary>
    Public Sub Search(ByVal portarray As CCOMPortArray)
        Dim name As String
        Dim digits As String

        portarray.clear()
        For Each name In IO.Ports.SerialPort.GetPortNames()
            digits = Text.RegularExpressions.Regex.Match(name, "[0-9]+$").Value
            If Val(digits) > 0 Then
                portarray.add(CInt(digits), name)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Searches again, then asks each port "*IDN?" and returns the number of the first port whose
    ''' reply starts with one of idnstrs, or 0 when none does.
    ''' </summary>
    Public Function SearchIdn(ByVal portarray As CCOMPortArray, ByVal idnstrs() As String) As Integer
        Dim i As Integer
        Dim receive As String
        Dim comm As CCOMPort
        Dim idn As String

        Search(portarray)
        For i = 0 To portarray.getCount() - 1
            comm = New CCOMPort
            comm.Port = portarray.getPort(i)
            comm.Speed = 9600
            comm.SetTimeout(500)
            Try
                comm.Open()
                comm.SendString("*IDN?")
                receive = comm.RecvLineString()
            Catch ex As Exception
                ' A port that cannot be opened or does not answer is passed over.
                receive = ""
            End Try
            comm.Close()

            For Each idn In idnstrs
                If receive.StartsWith(idn) Then
                    Return portarray.getPort(i)
                End If
            Next
        Next i

        Return 0
    End Function

End Class
