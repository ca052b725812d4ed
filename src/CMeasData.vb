''' <summary>
''' Turns one raw comma-separated instrument result into ten display strings, and converts those
''' strings to and from a single text line. The shared tables map numeric codes to labels, and
''' initFirst must fill them before the first setMeasData call; it fills them only once. Each
''' instance keeps its own ten-field m_Data row, while the header names and the mode command strings
''' are shared by all instances.
''' </summary>
Public Class CMeasData

    ''' <summary>
    ''' Count of fields in a row; the header names, m_Data and the line format all depend on it.
    ''' </summary>
    Public Const Items As Integer = 10
    Private Shared m_Header(Items - 1) As String
    Private Shared m_CmdStrMode(20) As String
    Private Shared m_ResultStrMode(20) As String

    Private Shared m_ResultStrJudge(4) As String
    Private Shared m_ResultStrPolarity(2) As String
    Private Shared m_ResultStrCondition(7) As String
    Private Shared m_ResultStrFilter(6) As String
    Private Shared m_ResultStrCurrMode(4) As String
    Private Shared m_ResultStr110(3) As String
    Private Shared m_ResultStr110Sp(3) As String
    Private Shared m_ResultStrSW(8) As String

    Private m_Data(Items - 1) As String
    Private Shared m_FinishInit As Boolean

    ''' <summary>
    ''' Guarded by m_FinishInit, so later calls return at once and the tables are never loaded
    ''' twice.
    ''' </summary>
    Public Shared Sub initFirst()
        '
        '  information:    リソースから項目名とモードコマンド文字列の取得
        '  date:           2006/06/06(火）
        '
        If m_FinishInit = True Then
            Return
        End If

        m_Header(0) = My.Resources.Str1050
        m_Header(1) = My.Resources.Str1051
        m_Header(2) = My.Resources.Str1052
        m_Header(3) = My.Resources.Str1053
        m_Header(4) = My.Resources.Str1054
        m_Header(5) = My.Resources.Str1055
        m_Header(6) = My.Resources.Str1056
        m_Header(7) = My.Resources.Str1057
        m_Header(8) = My.Resources.Str1058
        m_Header(9) = My.Resources.Str1059

        ' Entries 0 to 19 here line up with entries 0 to 19 of m_ResultStrMode, so a single mode
        ' index selects both the command string and its label.
        m_CmdStrMode(0) = "EART"
        m_CmdStrMode(1) = "ENCL1"
        m_CmdStrMode(2) = "ENCL2"
        m_CmdStrMode(3) = "ENCL3"
        m_CmdStrMode(4) = "PAT1"
        m_CmdStrMode(5) = "PAT2"
        m_CmdStrMode(6) = "PAT3"
        m_CmdStrMode(7) = "PAUX"
        m_CmdStrMode(8) = "TOUC1"
        m_CmdStrMode(9) = "TOUC2"
        m_CmdStrMode(10) = "TOUC3"
        m_CmdStrMode(11) = "PATP2E"
        m_CmdStrMode(12) = "PATSIPSOP"
        m_CmdStrMode(13) = "PATFTYPE"
        m_CmdStrMode(14) = "PATMP"
        m_CmdStrMode(15) = "TPATP2E"
        m_CmdStrMode(16) = "TPATSIPSOP"
        m_CmdStrMode(17) = "TPATFTYPE"
        m_CmdStrMode(18) = "TPATMP"
        m_CmdStrMode(19) = "FREE"

        m_ResultStrMode(0) = My.Resources.Str1100
        m_ResultStrMode(1) = My.Resources.Str1101
        m_ResultStrMode(2) = My.Resources.Str1102
        m_ResultStrMode(3) = My.Resources.Str1103
        m_ResultStrMode(4) = My.Resources.Str1104
        m_ResultStrMode(5) = My.Resources.Str1105
        m_ResultStrMode(6) = My.Resources.Str1106
        m_ResultStrMode(7) = My.Resources.Str1107
        m_ResultStrMode(8) = My.Resources.Str1108
        m_ResultStrMode(9) = My.Resources.Str1109
        m_ResultStrMode(10) = My.Resources.Str1110
        m_ResultStrMode(11) = My.Resources.Str1111
        m_ResultStrMode(12) = My.Resources.Str1112
        m_ResultStrMode(13) = My.Resources.Str1113
        m_ResultStrMode(14) = My.Resources.Str1114
        m_ResultStrMode(15) = My.Resources.Str1115
        m_ResultStrMode(16) = My.Resources.Str1116
        m_ResultStrMode(17) = My.Resources.Str1117
        m_ResultStrMode(18) = My.Resources.Str1118
        m_ResultStrMode(19) = My.Resources.Str1119

        ' Code 0 maps to PASS, so a judge field that Val reads as 0, blank text included, shows as
        ' PASS.
        m_ResultStrJudge(0) = "PASS"
        m_ResultStrJudge(1) = "FAIL"
        m_ResultStrJudge(2) = "LOW"
        m_ResultStrJudge(3) = "NONE"

        m_ResultStrPolarity(0) = My.Resources.Str1150
        m_ResultStrPolarity(1) = My.Resources.Str1151

        m_ResultStrCondition(0) = My.Resources.Str1152
        m_ResultStrCondition(1) = My.Resources.Str1153
        m_ResultStrCondition(2) = My.Resources.Str1154
        m_ResultStrCondition(3) = My.Resources.Str1155
        m_ResultStrCondition(4) = My.Resources.Str1156
        m_ResultStrCondition(5) = My.Resources.Str1157
        m_ResultStrCondition(6) = My.Resources.Str1158

        m_ResultStrFilter(0) = "OFF"
        m_ResultStrFilter(1) = "ON"
        m_ResultStrFilter(2) = "ON1(U2)"
        m_ResultStrFilter(3) = "ON2(U3)"
        m_ResultStrFilter(4) = "ON1(U1)"
        m_ResultStrFilter(5) = "ON2(U1)"

        m_ResultStrCurrMode(0) = "AC+DC"
        m_ResultStrCurrMode(1) = "AC"
        m_ResultStrCurrMode(2) = "DC"
        m_ResultStrCurrMode(3) = "ACPeak"

        m_ResultStr110(0) = "OFF"
        m_ResultStr110(1) = My.Resources.Str1159
        m_ResultStr110(2) = My.Resources.Str1160

        m_ResultStr110Sp(0) = "OFF"
        m_ResultStr110Sp(1) = My.Resources.Str1161
        m_ResultStr110Sp(2) = My.Resources.Str1162

        m_ResultStrSW(0) = "OFF"
        m_ResultStrSW(1) = "S10=ON_S12=OFF_S13=OFF"
        m_ResultStrSW(2) = "S10=OFF_S12=ON_S13=OFF"
        m_ResultStrSW(3) = "S10=ON_S12=ON_S13=OFF"
        m_ResultStrSW(4) = "S10=OFF_S12=OFF_S13=ON"
        m_ResultStrSW(5) = "S10=ON_S12=OFF_S13=ON"
        m_ResultStrSW(6) = "S10=OFF_S12=ON_S13=ON"
        m_ResultStrSW(7) = "S10=ON_S12=ON_S13=ON"

        m_FinishInit = True
    End Sub

    ''' <summary>
    ''' Returns the shared array itself, not a copy, so a change made by a caller shows up for every
    ''' instance.
    ''' </summary>
    Public Shared Function getHeaderStrArray() As String()
        '
        '  information:    項目名配列の取得
        '  date:           2006/06/06(火）
        '
        Return m_Header
    End Function

    Public Shared Function getHeaderStrLine() As String
        '
        '  information:    ヘッダデータ文字列行の取得
        '  date:           2006/06/28(水）
        '
        Dim sepchar As String

        sepchar = GetListSeparator()
        getHeaderStrLine = JoinStr(m_Header, sepchar)
    End Function

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Raw field 0 goes through ChangeNumberDecimalSeparator, and raw fields 1 to 8 are codes
    ''' looked up in the tables. Output slot 2 is filled from mode, so raw fields 2 to 8 move to
    ''' slots 3 to 9. For example, with raw "x,1,0,2,0,1,0,0,3" and mode 4, slot 1 is FAIL, slot 2
    ''' is mode label 4 and slot 9 is "S10=ON_S12=ON_S13=OFF".
    ''' </summary>
    Public Sub setMeasData(ByVal mode As Integer, ByVal RawString As String)
        '
        '  information:    字符列から行の字符列に
        '  date:           2006/06/07(火）
        '
        Dim rData() As String
        ' No limit is given, so every comma splits; the line needs at least nine fields.
        rData = Split(RawString, ",", , CompareMethod.Binary)
        m_Data(0) = ChangeNumberDecimalSeparator(rData(0))
        ' Val returns a Double that is converted to an Integer index, and non-numeric text reads
        ' as 0.
        m_Data(1) = m_ResultStrJudge(Val(rData(1)))
        m_Data(2) = m_ResultStrMode(mode)
        m_Data(3) = m_ResultStrPolarity(Val(rData(2)))
        m_Data(4) = m_ResultStrCondition(Val(rData(3)))
        m_Data(5) = m_ResultStrFilter(Val(rData(4)))
        m_Data(6) = m_ResultStrCurrMode(Val(rData(5)))
        m_Data(7) = m_ResultStr110(Val(rData(6)))
        m_Data(8) = m_ResultStr110Sp(Val(rData(7)))
        m_Data(9) = m_ResultStrSW(Val(rData(8)))

    End Sub

    Public Sub setMeasDataStrLine(ByVal loadstr As String)
        '
        '  information:    文字列行のデータから
        '  date:           2006/06/29(水）
        '
        Dim i As Integer
        Dim sepchar As String
        Dim measlinedatas() As String

        sepchar = GetListSeparator()
        ' The line is expected to come from getMeasDataStrLine; a field that contains the
        ' separator would shift every later field.
        measlinedatas = loadstr.Split(sepchar)
        For i = 0 To Items - 1
            m_Data(i) = measlinedatas(i)
        Next

    End Sub

    Public Function getMeasDataStrLine() As String
        '
        '  information:    文字列行のデータにして返す
        '  date:           2006/06/29(水）
        '
        Dim sepchar As String

        sepchar = GetListSeparator()
        ' Writes the same ten fields in the same order that setMeasDataStrLine reads back.
        getMeasDataStrLine = JoinStr(m_Data, sepchar)

    End Function

    ''' <summary>
    ''' Returns the instance's own array, so changing it changes this row.
    ''' </summary>
    Public Function getMeasDataStrArray() As String()
        '
        '  information:    計測データ文字列配列の取得
        '  date:           2006/06/06(火）
        '
        Return m_Data

    End Function

    ''' <summary>
    ''' index must be in 0 to 19 to get a command string.
    ''' </summary>
    Public Shared Function getCmdModeStr(ByVal index As Integer) As String
        '
        '  information:    モードコマンド文字列取得
        '  date:           2006/08/10（木）
        '
        Return m_CmdStrMode(index)

    End Function

End Class
