''' <summary>
''' Drives a DataGridView handed in by the caller as a numbered table. ColumnCount must be set first
''' because SetColumnName names only that many columns, and afterwards the column widths are fitted
''' to their content. Each AddRowData call appends one row and labels its row header with a 1-based
''' number, while Clear removes the rows and keeps the columns.
''' </summary>
Public Class CDispTable

    '-------------------------------------------------------------------------------
    '   変数
    '-------------------------------------------------------------------------------
    Private m_Grid As DataGridView
    Private m_ColumnCount As Integer

    '-------------------------------------------------------------------------------
    '   プロパティ
    '-------------------------------------------------------------------------------

    Public Property ColumnCount() As Integer
        '
        '  information:    項目数のゲット
        '  date:           2006/07/21（金）
        '
        Get
            Return m_ColumnCount

        End Get
        Set(ByVal number As Integer)
            '
            '  information:    項目数のセット
            '  date:           2006/07/21（金）
            '
            m_ColumnCount = number
            ' Setting ColumnCount on the grid creates or removes columns straight away, so this
            ' must come before SetColumnName.
            m_Grid.ColumnCount = m_ColumnCount
        End Set
    End Property

    '-------------------------------------------------------------------------------
    '   メソッド
    '-------------------------------------------------------------------------------
    Sub New(ByRef grid As DataGridView)
        '
        '  information:    コンストラクタ
        '  date:           2006/07/21（金）
        '
        m_Grid = grid
    End Sub

    Public Sub SetColumnName(ByVal names() As String)
        '
        '  information:    項目名のセット
        '  date:           2006/07/21（金）
        '
        Dim i As Integer

        m_Grid.TopLeftHeaderCell.Value = "No."
        ' names must hold at least ColumnCount entries; any extra entries are ignored.
        For i = 0 To m_ColumnCount - 1
            m_Grid.Columns(i).Name = names(i)
        Next

        _AutoSetColumnWidth()
    End Sub

    Public Sub AddRowData(ByVal datastrs() As String)
        '
        '  information:    データ行の追加
        '  date:           2006/07/21（金）
        '
        Dim addindex As Integer

        m_Grid.Rows.Add(datastrs)
        addindex = m_Grid.RowCount - 1
        ' The label is RowCount after the add; Str puts a leading space before a positive number,
        ' so the third row shows " 3".
        m_Grid.Rows(addindex).HeaderCell.Value = Str(addindex + 1)
    End Sub

    Private Sub _AutoSetColumnWidth()
        '
        '  information:    列幅自動設定
        '  date:           2006/07/21（金）
        '
        m_Grid.AutoResizeColumns()
    End Sub

    Public Sub AutoSetColumnWidth()
        _AutoSetColumnWidth()
    End Sub

    Public Sub Clear()
        ' Only the rows go; columns and their names stay for the next fill.
        m_Grid.RowCount = 0
    End Sub

End Class
