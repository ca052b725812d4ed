''' <summary>
''' One serial port, chosen by its number (see CCOMPortManage), that sends command lines and
''' receives reply lines.
''' </summary>
Public Class CCOMPort

    Private m_Port As Integer
    Private m_Speed As Integer
    Private m_Timeout As Integer
    Private m_SerialPort As IO.Ports.SerialPort

    Public Property Port() As Integer
        Get
            Return m_Port
        End Get
        Set(ByVal value As Integer)
            m_Port = value
        End Set
    End Property

    Public Property Speed() As Integer
        Get
            Return m_Speed
        End Get
        Set(ByVal value As Integer)
            m_Speed = value
        End Set
    End Property

    Public Sub SetTimeout(ByVal ms As Integer)
        m_Timeout = ms
        If m_SerialPort IsNot Nothing Then
            m_SerialPort.ReadTimeout = ms
        End If
    End Sub

    ''' <summary>
    ''' Opens the listed port whose number is Port.
    ''' </summary>
    Public Sub Open()
        Dim portarray As New CCOMPortArray
        Dim portname As String = ""
        Dim portmanage As New CCOMPortManage
        Dim i As Integer

        portmanage.Search(portarray)
        For i = 0 To portarray.getCount() - 1
            If portarray.getPort(i) = m_Port Then
                portname = portarray.getPortName(i)
            End If
        Next i

        m_SerialPort = New IO.Ports.SerialPort(portname, m_Speed)
        m_SerialPort.NewLine = vbLf
        m_SerialPort.ReadTimeout = m_Timeout
        m_SerialPort.Open()
    End Sub

    Public Sub Close()
        If m_SerialPort IsNot Nothing Then
            m_SerialPort.Close()
            m_SerialPort = Nothing
        End If
    End Sub

    Public Sub SendString(ByVal text As String)
        m_SerialPort.WriteLine(text)
    End Sub

    ''' <summary>
    ''' One reply line without its line end; throws TimeoutException when none comes in time.
    ''' </summary>
    Public Function RecvLineString() As String
        Return m_SerialPort.ReadLine().TrimEnd(vbCr)
    End Function

End Class
