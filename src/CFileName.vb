''' <summary>
''' The file that the memory data was saved to or opened from.
''' </summary>
Public Class CFileName

    Private m_FullPath As String = ""

    Public Property FullPath() As String
        Get
            Return m_FullPath
        End Get
        Set(ByVal value As String)
            m_FullPath = value
        End Set
    End Property

    Public ReadOnly Property FileName() As String
        Get
            Return IO.Path.GetFileName(m_FullPath)
        End Get
    End Property

    Public Sub clear()
        m_FullPath = ""
    End Sub

    ''' <summary>
    ''' True while no file name is held, so the data has not been saved to a file.
    ''' </summary>
    Public Function isNosave() As Boolean
        Return m_FullPath = ""
    End Function

End Class
