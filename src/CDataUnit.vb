''' <summary>
''' Holds one unit of measurement records: a name, a number text, a last-update time and up to 2001
''' CMeasData references kept in the order they are added. The header comes from the properties or
''' from setInfoStr, and both paths turn an empty name or number into a placeholder. addMeasData
''' appends, getMeasData reads by index, and clear empties the unit so it can be refilled.
''' </summary>
Public Class CDataUnit

    '  date:        2006/10/12(火）

    Private m_Name As String
    Private m_NoStr As String
    Private m_DataCount As Integer
    Private m_Date As DateTime
    ''' <summary>
    ''' The bound 2000 gives 2001 slots, indices 0 to 2000; m_DataCount is always the next free
    ''' slot.
    ''' </summary>
    Private m_MeasData(2000) As CMeasData

    Public ReadOnly Property DataCount() As Integer
        '
        '  information:    項目数のゲット
        '  date:           2006/09/03(日）
        '
        Get
            Return m_DataCount
        End Get
    End Property

    Public Property Name() As String
        '
        '  information:    名前の設定、ゲット
        '  date:           2006/08/10（木）
        '
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' In VB both Nothing and "" compare equal to "", so either one is stored as "(NO
            ' NAME)".
            m_Name = checkNameStr(value)
        End Set
    End Property

    Public Property NumberText() As String
        ' 
        ' information:    番号テキストの設定、ゲット
        '  date:           2006/09/02(土）
        '
        Get
            Return m_NoStr
        End Get
        Set(ByVal value As String)
            m_NoStr = checkNoStr(value)
        End Set
    End Property

    Public Property LastUpDate() As DateTime
        '
        '  information:    最終更新日
        '  date:           2006/08/10（木）
        '
        Get
            Return m_Date
        End Get
        Set(ByVal value As DateTime)
            m_Date = value
        End Set
    End Property

    Public Sub setInfoStr(ByVal RawString As String)
        '
        '   information:    データヘッダー情報の取得
        '   date:           2006/09/02(土）
        '
        Dim ArySeps() As String
        Dim ArySepsDate() As String
        ' The limit of 3 keeps any further commas inside the third, date part; the line needs at
        ' least two commas, or ArySeps(2) does not exist.
        ArySeps = Split(RawString, ",", 3, CompareMethod.Binary)
        ArySepsDate = Split(ArySeps(2), "/", 3, CompareMethod.Binary)
        m_Name = checkNameStr(ArySeps(0))
        m_NoStr = checkNoStr(ArySeps(1))
        ' Parsed with the current culture's date rules; text that cannot be read as a date throws
        ' FormatException and leaves m_Date unchanged.
        m_Date = DateTime.Parse(ArySeps(2))

    End Sub

    Public Sub clear()
        '
        '   information:    このユニットのクリア
        '   date:           2006/09/08(金）
        '
        Dim i As Integer
        m_DataCount = 0
        m_Name = Nothing
        m_NoStr = Nothing
        ' Assigning Nothing to a DateTime sets it to DateTime.MinValue, not to a null value.
        m_Date = Nothing
        ' Runs over the whole bound, not just DataCount, so no stale reference survives a refill.
        For i = 0 To 2000
            m_MeasData(i) = Nothing
        Next
    End Sub

    Public Sub addMeasData(ByRef MeasData As CMeasData)
        '
        '   information:    データ追加
        '   date:           2006/08/24(木）
        '
        m_MeasData(m_DataCount) = MeasData
        ' The count rises only after the store, so after three adds the items are at 0 to 2 and
        ' DataCount is 3.
        m_DataCount += 1
    End Sub

    ''' <summary>
    ''' Index is not checked against DataCount, so a slot that was never filled returns Nothing.
    ''' </summary>
    Public Function getMeasData(ByVal Index As Integer) As CMeasData
        '
        '   information:    データ取得
        '   date:           2006/08/24(木）
        '
        Return m_MeasData(Index)

    End Function

    Private Function checkNameStr(ByVal namestr As String) As String
        '
        '   information:    名前の妥当性チェック
        '   date:           2006/09/02(土）
        '
        If namestr = "" Then
            namestr = "(NO NAME)"

        End If
        Return namestr
    End Function

    Private Function checkNoStr(ByVal numberstr As String) As String
        '
        '   information:    番号の妥当性チェック
        '   date:           2006/09/02(土）
        '
        If numberstr = "" Then
            numberstr = "(NO NUMBER)"

        End If
        Return numberstr
    End Function

End Class
