''' <summary>
''' The serial ports found by CCOMPortManage: each port's number and name.
''' </summary>
Public Class CCOMPortArray

    ''' <summary>
    ''' m_Ports and m_Names stay parallel: add and clear always change both, so index i of each
    ''' describes the same port.
    ''' </summary>
    Private m_Ports As New List(Of Integer)
    Private m_Names As New List(Of String)

    Public Function getCount() As Integer
        Return m_Ports.Count
    End Function

    ''' <summary>
    ''' An index outside 0 to getCount() - 1 throws from the list.
    ''' </summary>
    Public Function getPort(ByVal index As Integer) As Integer
        Return m_Ports(index)
    End Function

    Public Function getPortName(ByVal index As Integer) As String
        Return m_Names(index)
    End Function

    Friend Sub clear()
        m_Ports.Clear()
        m_Names.Clear()
    End Sub

    Friend Sub add(ByVal port As Integer, ByVal name As String)
        m_Ports.Add(port)
        m_Names.Add(name)
    End Sub

End Class
