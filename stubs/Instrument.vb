' Stands in for the ST5540/ST5541 instrument, which cannot be had here; not part of the program.
' It answers the program's commands on standard input and output (linked to a serial port by
' instrument.sh) from a memory file written by hand; see README.md for its format.
Module Instrument

    Private Const IDN As String = "BRILAVEL,ST5540,0,STAND-IN"

    ' Each unit: its "name,number,date" line, then its records as (mode word, record) pairs.
    Private m_Info As New List(Of String)
    Private m_Records As New List(Of List(Of String()))

    Sub Main(ByVal args() As String)
        Dim line As String

        For Each line In IO.File.ReadAllLines(args(0))
            line = line.Trim()
            If line.StartsWith("UNIT ") Then
                m_Info.Add(line.Substring(5).Trim())
                m_Records.Add(New List(Of String()))
            ElseIf line <> "" And Not line.StartsWith("#") Then
                m_Records(m_Records.Count - 1).Add(line.Split(New Char() {" "c}, 2))
            End If
        Next

        line = Console.ReadLine()
        Do While line IsNot Nothing
            Try
                Answer(line.Trim())
            Catch ex As Exception
                ' A command for a unit that is not in the memory gets no reply.
            End Try
            line = Console.ReadLine()
        Loop
    End Sub

    Private Sub Answer(ByVal command As String)
        Dim parts() As String = command.Split(New Char() {" "c}, 2)
        Dim params() As String
        Dim records As New List(Of String)
        Dim record() As String

        Select Case parts(0).ToUpper()
            Case "*IDN?"
                Console.WriteLine(IDN)
            Case ":MEM:NUMB?"
                Console.WriteLine(m_Info.Count)
            Case ":MEM:READ:IDEN?"
                Console.WriteLine(m_Info(CInt(parts(1)) - 1))
            Case ":MEM:READ:MEAS?"
                params = parts(1).Split(","c)
                For Each record In m_Records(CInt(params(0)) - 1)
                    If record(0) = params(1).Trim() Then
                        records.Add(record(1).Trim())
                    End If
                Next
                If records.Count = 0 Then
                    Console.WriteLine("0")
                Else
                    Console.WriteLine(String.Join(",", records))
                End If
        End Select
    End Sub

End Module
