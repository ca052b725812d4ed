Public Class ST5540Memory
    Private DataUnitCount As Integer
    Private MeasDataCount As Integer

    'DataGridView表示用
    Private ListedDataUnitNo(MEM_NUMB_MAX) As Integer    '名称から番号で検索するDataUnit用

    Private DataUnit1(MEM_NUMB_MAX) As CDataUnit
    Private MeasData1(2000) As CMeasData
    Private SelectedNameIndex As Integer
    Private SelectedNoIndex As Integer
    Private SelectedDataUnitIndex As Integer

    Private MakeStr As New CMakeString

    Private MemFileName As New CFileName
    Private DispTable1 As CDispTable
    Private Comm1 As CCOMPort

    Private COMPortManage1 As New CCOMPortManage
    Private COMPortArray1 As New CCOMPortArray
    Private COMPortSelectMenuItem(20) As ToolStripMenuItem
    Private MenuStripSeparator1 As New ToolStripSeparator
    Private MenuStripSeparator2 As New ToolStripSeparator

    Private FILE_HEAD_STR As String
    Private FILE_SAVE_STR As String
    Private FILE_NAME_STR As String
    Private FILE_NUMB_STR As String
    Private FILE_DATE_STR As String

    Private ForceClose As Boolean

    Private Sub FirstInitMemData()
        Dim i As Integer

        CMeasData.initFirst()
        For i = 0 To MEM_NUMB_MAX
            DataUnit1(i) = New CDataUnit
        Next i
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '非表示
        Me.Visible = False

        ' The form is hidden here so that restoring the saved size below does not write the size
        ' back to the settings.
        Label5.Text = ""

        '文字列設定の為に必須
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture

        'アップグレードした時
        If My.Settings.UpdateRequired Then
            ' Copies the settings of the previous build; clearing and saving the flag makes this
            ' run only once.
            My.Settings.Upgrade()
            My.Settings.UpdateRequired = False
            My.Settings.Save()
        End If


        '初期化
        FirstInitMemData()
        ' Cells can only be filled from code, and no empty new-row line is shown.
        DataGridView1.EditMode = DataGridViewEditMode.EditProgrammatically
        DataGridView1.AllowUserToAddRows = False
        DispTable1 = New CDispTable(DataGridView1)
        DispTable1.ColumnCount = CMeasData.Items
        DispTable1.SetColumnName(CMeasData.getHeaderStrArray())

        Label4.Text = ""

        'Text属性を設定する
        Button1.Text = My.Resources.Str1220
        Button2.Text = My.Resources.Str1221
        Button3.Text = My.Resources.Str1222
        GroupBox1.Text = My.Resources.Str1223
        Label1.Text = My.Resources.Str1224
        Label2.Text = My.Resources.Str1402
        Label3.Text = My.Resources.Str1225
        Me.Text = Me.Name
        'メニューの設定
        FileToolStripMenuItem.Text = My.Resources.Str1300
        OpenToolStripMenuItem.Text = My.Resources.Str1301
        OpenToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.O
        SaveToolStripMenuItem.Text = My.Resources.Str1302
        SaveToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.S
        SaveAsToolStripMenuItem.Text = My.Resources.Str1303
        SaveAsToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.A
        ExitToolStripMenuItem.Text = My.Resources.Str1304
        ExitToolStripMenuItem.ShortcutKeys = Keys.Control Or Keys.W
        SettingsToolStripMenuItem.Text = My.Resources.Str1305
        COMPortsToolStripMenuItem.Text = My.Resources.Str1306
        UpdateToolStripMenuItem.Text = My.Resources.Str1307
        HelpToolStripMenuItem.Text = My.Resources.Str1308
        AboutToolStripMenuItem.Text = My.Resources.Str1309

        'COMポート設定
        Comm1 = New CCOMPort
        Comm1.Port = My.Settings.COMPortNo
        ' Serial line speed in baud.
        Comm1.Speed = 9600

        COMPortManage1.Search(COMPortArray1)

        UpdateMenuCOM()

        '初期化
        FileHeaderInit()

        'ウィンドウサイズの復元
        Me.Width = My.Settings.FormWidth
        Me.Height = My.Settings.FormHeight

        '表示
        Me.Visible = True

    End Sub

    Private Sub UpdateMenuCOM()
        Dim i As Integer
        Dim port_selected As Boolean


        'メニュー更新
        COMPortsToolStripMenuItem.DropDownItems.Clear()
        ' Clear also removes the fixed AUTO and UpDate items, so they and the separators are added
        ' again around the port list.
        COMPortsToolStripMenuItem.DropDownItems.Add(AUTOToolStripMenuItem)
        COMPortsToolStripMenuItem.DropDownItems.Add(MenuStripSeparator1)

        port_selected = False

        ' COMPortSelectMenuItem holds at most 21 entries (0 to 20).
        For i = 0 To COMPortArray1.getCount() - 1

            'COMPort選択
            COMPortSelectMenuItem(i) = New ToolStripMenuItem(Str(i + 1))
            COMPortSelectMenuItem(i).Text = COMPortArray1.getPortName(i)
            COMPortSelectMenuItem(i).Tag = COMPortArray1.getPort(i)
            COMPortsToolStripMenuItem.DropDownItems.Add(COMPortSelectMenuItem(i))

            '一旦Clickイベントを取得
            AddHandler COMPortSelectMenuItem(i).Click, AddressOf COMPortSelectMenuItem_Click

            If My.Settings.COMPortNo = COMPortArray1.getPort(i) Then
                COMPortSelectMenuItem(i).Checked = True
                port_selected = True
            Else
                COMPortSelectMenuItem(i).Checked = False
            End If
        Next i

        'ポートが見つからない時AUTOへ
        If port_selected = False Then
            ' A saved port that is no longer present falls back to automatic selection, and 0 is
            ' stored in the settings.
            SetComPort(0)
        End If

        If My.Settings.COMPortNo = 0 Then
            AUTOToolStripMenuItem.Checked = True
        End If

        COMPortsToolStripMenuItem.DropDownItems.Add(MenuStripSeparator2)
        COMPortsToolStripMenuItem.DropDownItems.Add(UpdateToolStripMenuItem)
    End Sub

    Private Sub SetComPort(ByVal port As Integer)
        Dim i As Integer

        My.Settings.COMPortNo = port

        ' For port 0 Comm1.Port is left as it is; readMemData resolves it by searching before each
        ' read.
        If port = 0 Then
            AUTOToolStripMenuItem.Checked = True
        Else
            Comm1.Port = port
            AUTOToolStripMenuItem.Checked = False
        End If

        '他を無効に
        For i = 0 To COMPortArray1.getCount - 1
            If port = COMPortArray1.getPort(i) Then
                COMPortSelectMenuItem(i).Checked = True
            Else
                COMPortSelectMenuItem(i).Checked = False
            End If
        Next i
    End Sub


    Private Sub COMPortSelectMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetComPort(CType(CType(sender, ToolStripMenuItem).Tag, Integer))
    End Sub

    Private Sub AUTOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUTOToolStripMenuItem.Click
        SetComPort(0)
    End Sub


    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        COMPortManage1.Search(COMPortArray1)

        UpdateMenuCOM()
    End Sub

    'COMポートからデータを追加
    Private Sub addMeasDataCom(ByVal dunit As CDataUnit, ByVal mode As Integer, ByVal mdatastr As String)
        ' MeasData1 holds the records of every unit in one sequence, indexed by MeasDataCount, so
        ' its size limits the total number of records.
        MeasData1(MeasDataCount) = New CMeasData
        MeasData1(MeasDataCount).setMeasData(mode, mdatastr)
        dunit.addMeasData(MeasData1(MeasDataCount))
        MeasDataCount += 1
    End Sub

    'ファイルからデータ追加
    Private Sub addMeasDataFile(ByVal dunit As CDataUnit, ByVal mdatastr As String)
        MeasData1(MeasDataCount) = New CMeasData
        MeasData1(MeasDataCount).setMeasDataStrLine(mdatastr)
        dunit.addMeasData(MeasData1(MeasDataCount))
        MeasDataCount += 1
    End Sub


    'メモリデータを消去
    Private Sub clearMemData()
        Dim i As Integer

        ' Also clears the file name, so the title falls back to the form name and the data counts
        ' as not saved.
        DataUnitCount = 0
        MeasDataCount = 0
        SelectedNameIndex = 0
        SelectedNoIndex = 0
        SelectedDataUnitIndex = 0

        For i = 0 To MEM_NUMB_MAX
            DataUnit1(i).clear()
            ListedDataUnitNo(i) = 0
        Next i

        For i = 0 To 2 * MEM_NUMB_MAX
            MeasData1(i) = Nothing
        Next i

        DispTable1.Clear()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        Label4.Text = ""

        MemFileName.clear()
        updateFormFileName()

    End Sub

    Private Sub readMemData()
        Dim receive As String
        Dim tmp As String
        Dim dataunitno As Integer
        Dim modeno As Integer
        Dim commano As Integer
        Dim i As Integer
        Dim mdatastr As String

        '保存されていないか聞く
        If MemFileName.isNosave() And MeasDataCount > 0 Then
            ' Asked only when records are held and not saved; Cancel leaves the current data
            ' untouched.
            tmp = My.Resources.Str1350 & vbCr & My.Resources.Str1351 & vbCr & My.Resources.Str1352
            If MessageBox.Show(tmp, "", MessageBoxButtons.OKCancel) = vbCancel Then
                Exit Sub
            End If
        End If

        Try

            Dialog1.Owner = Me
            Dialog1.setDialogText(My.Resources.Str1353)
            Dialog1.setMsgText(My.Resources.Str1354, My.Resources.Str1320)
            Dialog1.Show2()


            ' Earlier data is cleared before the port is opened, so it is lost even when the read
            ' then fails.
            clearMemData()

            If My.Settings.COMPortNo = 0 Then
                Comm1.Port = 0
                Dim idn_str_list() As String = {"BRILAVEL,ST5540", "BRILAVEL,ST5541"}
                ' Port 0 means automatic selection; the port that answers one of these identity
                ' strings is used, and 0 means none answered.
                Dim foundport As Integer = COMPortManage1.SearchIdn(COMPortArray1, idn_str_list)
                ' Rebuilds the port menu after the search.
                UpdateMenuCOM()
                Comm1.Port = foundport
                If Comm1.Port = 0 Then
                    Throw New Exception(My.Resources.Str1355)
                End If
            End If

            ' A short timeout for the identity query; it is raised to 30000 before the memory
            ' reads, which take longer.
            Comm1.SetTimeout(1000)
            Comm1.Open()

            Comm1.SendString("*CLS")
            Comm1.SendString("*IDN?")
            Try
                receive = Comm1.RecvLineString()
            Catch ex As Exception
                receive = "TIME_OUT"
            End Try

            ' The prefix accepts both the ST5540 and the ST5541 listed for the automatic search. A
            ' timed-out reply is replaced by "TIME_OUT" so it fails this same test.
            If receive.StartsWith("BRILAVEL,ST554") = False Then
                Throw New Exception(My.Resources.Str1355)
            End If

            Dialog1.setMsgText(My.Resources.Str1356, My.Resources.Str1320)

            Comm1.SetTimeout(30000)
            Comm1.SendString(":MEM:NUMB?")
            receive = Comm1.RecvLineString()
            ' Val returns 0 for a reply with no leading number, and then no unit is read.
            DataUnitCount = Val(receive)


            For dataunitno = 0 To DataUnitCount - 1

                ' Instrument memory numbers start at 1 while DataUnit1 starts at 0. Str adds a
                ' leading space for positive numbers, so the command carries a space before the
                ' number.
                Comm1.SendString(":MEM:READ:IDEN? " & Str(dataunitno + 1))
                receive = Comm1.RecvLineString()
                DataUnit1(dataunitno).setInfoStr(receive)


                For modeno = 0 To 19
                    ' Lets the progress dialog handle its events so that CancelFlg can be set
                    ' while the read runs.
                    My.Application.DoEvents()
                    If (CancelFlg) Then
                        Throw New MyAppException("MyAppCancel")
                    End If

                    Comm1.SendString(":MEM:READ:MEAS? " & Str(dataunitno + 1) & "," & CMeasData.getCmdModeStr(modeno))
                    receive = Comm1.RecvLineString()

                    ' An empty reply or "0" means the unit holds no records for this mode.
                    If receive <> "" And receive <> "0" Then
                        ' A trailing comma makes the last record end with a comma like the others,
                        ' so the ninth-comma search also finds its end.
                        receive = receive & ","

                        Do
                            commano = 0
                            ' Each record from the instrument is nine comma-separated fields, so
                            ' the end of a record is the ninth comma counted from the start of the
                            ' remaining text.
                            For i = 0 To 8
                                commano = InStr(commano + 1, receive, ",")
                            Next
                            ' InStr returns 0 when no comma is found, and a 0 from the ninth
                            ' search ends the split for this mode.
                            If commano <= 0 Then
                                Exit Do
                            End If
                            ' Worked example: for "a,b,c,d,e,f,g,h,i,j,..." the ninth comma sits
                            ' after "i", so mdatastr is "a" to "i" and the text resumes at "j".
                            mdatastr = receive.Substring(0, commano - 1)
                            receive = receive.Substring(commano)

                            addMeasDataCom(DataUnit1(dataunitno), modeno, mdatastr)
                        Loop
                    End If
                Next
            Next dataunitno

            If MeasDataCount = 0 Then
                MessageBox.Show(My.Resources.Str1357, My.Resources.Str1361, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As MyAppException
            If ex.Message = "MyAppCancel" Then
                MessageBox.Show(My.Resources.Str1363, My.Resources.Str1362, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' Runs on success, error and cancel alike, and the units read before a failure are still
        ' listed below.
        Comm1.Close()
        Comm1.SetTimeout(0)

        Dialog1.Hide()
        Me.Focus()

        UpdateNameList()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        readMemData()
    End Sub


    Private Sub test()
        Dim receive As String
        Dim dataunitno As Integer
        Dim modeno As Integer
        Dim commano As Integer
        Dim i As Integer
        Dim mdatastr As String

        Dialog1.Owner = Me
        Dialog1.setDialogText(My.Resources.Str1353)
        Dialog1.setMsgText(My.Resources.Str1354, My.Resources.Str1320)
        Dialog1.Show2()

        clearMemData()

        Try

            Dialog1.setMsgText(My.Resources.Str1356, My.Resources.Str1320)

            receive = "20"
            DataUnitCount = Val(receive)

            For dataunitno = 0 To DataUnitCount - 1

                receive = getDummyIden(dataunitno + 1)
                DataUnit1(dataunitno).setInfoStr(receive)

                For modeno = 0 To 19
                    receive = getDummyMeas(dataunitno + 1, modeno + 1)

                    If receive <> "" And receive <> "0" Then
                        receive = receive & ","

                        Do
                            commano = 0
                            For i = 0 To 8
                                commano = InStr(commano + 1, receive, ",")
                            Next
                            If commano <= 0 Then
                                Exit Do
                            End If
                            mdatastr = receive.Substring(0, commano - 1)
                            receive = receive.Substring(commano)

                            addMeasDataCom(DataUnit1(dataunitno), modeno, mdatastr)
                        Loop
                    End If
                Next
            Next dataunitno

            If MeasDataCount = 0 Then
                MessageBox.Show(My.Resources.Str1357, My.Resources.Str1361, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As MyAppException
            If ex.Message = "MyAppCancel" Then
                MessageBox.Show(My.Resources.Str1363, My.Resources.Str1362, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Dialog1.Hide()

        UpdateNameList()
    End Sub

    Private Function getDummyIden(ByVal dataunitno As Integer) As String
        ' Static, so the number keeps growing across calls and repeated test runs.
        Static tmp1 As Integer = 1
        Dim tmp As String

        ' Mod 5 gives only five distinct names, so several units share each name.
        tmp = "ABC" & Str(dataunitno Mod 5)
        tmp = tmp & "," & "111222333" & "-" & Str(tmp1)
        tmp = tmp & "," & "2013/10/7"
        tmp1 += 1

        Return tmp
    End Function

    Private Function getDummyMeas(ByVal dataunitno As Integer, ByVal mode As Integer) As String
        Dim measval As Integer
        Dim tmp As String = ""
        Dim datano As Integer
        Dim i As Integer

        datano = 5
        ' Worked example: unit 1, mode 1 gives 5000 - 5000 + 1 = 1, shown as 0.0001.
        measval = (5000 + (dataunitno - 51) * 100) + mode

        ' Builds five records of nine fields each, matching what the splitting loop expects.
        For i = 1 To datano
            tmp = tmp & Format(measval / 10000, "+000.0E+0") & ","
            tmp = tmp & "0,0,0,1,0,0,0,0"
            If (i <> datano) Then
                tmp = tmp & ","
            End If
        Next

        Return tmp

    End Function

    Private Sub UpdateNameList()
        Dim i As Integer

        ListBox1.Items.Clear()
        ' Reset to -1 so that setting SelectedIndex to 0 below still differs from the stored index
        ' and the handler refreshes the number list, even when index 0 was already selected.
        SelectedNameIndex = -1

        For i = 0 To DataUnitCount - 1
            ' In VB a string compared with Nothing is compared with "", so units with a null or
            ' empty name are skipped.
            If DataUnit1(i).Name <> Nothing Then
                ' Several units can share a name; each name is listed once and the units are told
                ' apart by number.
                If Not ListBox1.Items.Contains(DataUnit1(i).Name) Then
                    ListBox1.Items.Add(DataUnit1(i).Name)
                End If
            End If
        Next i

        If ListBox1.Items.Count > 0 Then
            ListBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub UpdateNoList()
        Dim selname As String
        Dim i As Integer

        selname = ListBox1.SelectedItem

        ListBox2.Items.Clear()
        ' Reset to -1 for the same reason, so the first number always redraws the table.
        SelectedNoIndex = -1

        For i = 0 To DataUnitCount - 1
            If DataUnit1(i).Name = selname Then
                ListBox2.Items.Add(DataUnit1(i).NumberText)
                ' Maps each ListBox2 position to its index in DataUnit1, because units with the
                ' same name are not contiguous.
                ListedDataUnitNo(ListBox2.Items.Count - 1) = i
            End If
        Next i


        If ListBox2.Items.Count > 0 Then
            ListBox2.SelectedIndex = 0
        End If
    End Sub

    Private Sub dispMemDataTable()
        Dim i As Integer
        Dim linedata() As String

        If ListBox2.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' Translates the ListBox2 position into the DataUnit1 index through ListedDataUnitNo.
        SelectedDataUnitIndex = ListedDataUnitNo(ListBox2.SelectedIndex)

        Label4.Text = MakeStr.getDateString(DataUnit1(SelectedDataUnitIndex).LastUpDate)

        DispTable1.Clear()

        For i = 0 To DataUnit1(SelectedDataUnitIndex).DataCount - 1
            linedata = DataUnit1(SelectedDataUnitIndex).getMeasData(i).getMeasDataStrArray()
            DispTable1.AddRowData(linedata)
        Next

        DispTable1.AutoSetColumnWidth()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If SelectedNameIndex <> ListBox1.SelectedIndex Then
            SelectedNameIndex = ListBox1.SelectedIndex
            UpdateNoList()
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        If SelectedNoIndex <> ListBox2.SelectedIndex Then
            SelectedNoIndex = ListBox2.SelectedIndex
            dispMemDataTable()
        End If
    End Sub

    '拡張子csv、ファイル存在チェックなしで
    Private Function openFileDialog(ByVal fdlg As System.Windows.Forms.FileDialog) As Boolean

        fdlg.AddExtension = True
        fdlg.DefaultExt = "csv"
        fdlg.Filter = My.Resources.Str1364
        ' Applies to both dialogs, so Open may also return a path that does not exist.
        fdlg.CheckFileExists = False

        If fdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function

    '保存
    Private Sub SaveFile(ByVal savefilename As String)

        Try
            ' Written in the system ANSI code page; LoadFile reads with the same encoding, so the
            ' file must be read on a system with the same code page.
            Using sw As New System.IO.StreamWriter(savefilename, False, System.Text.Encoding.Default)
                Me.Cursor = Cursors.WaitCursor

                SaveFileMemData(sw)
            End Using

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FileHeaderInit()
        '文字定義
        FILE_HEAD_STR = My.Resources.Str1400
        FILE_SAVE_STR = My.Resources.Str1404
        FILE_NAME_STR = My.Resources.Str1401
        FILE_NUMB_STR = My.Resources.Str1402
        FILE_DATE_STR = My.Resources.Str1403
    End Sub


    Private Sub SaveFileMemData(ByVal sw As System.IO.StreamWriter)
        Dim i As Integer
        Dim j As Integer
        Dim listsep As String

        '文字定義
        listsep = GetListSeparator()

        ' File layout: header line, save date line, then for each unit a blank line, name, number
        ' and date lines, the column header line and one line per record.
        sw.WriteLine(FILE_HEAD_STR)
        sw.WriteLine(FILE_SAVE_STR & listsep & MakeStr.getDateString(Date.Today))

        For i = 0 To DataUnitCount - 1
            sw.WriteLine()

            sw.WriteLine(FILE_NAME_STR & listsep & DataUnit1(i).Name)
            sw.WriteLine(FILE_NUMB_STR & listsep & DataUnit1(i).NumberText)
            sw.WriteLine(FILE_DATE_STR & listsep & MakeStr.getDateString(DataUnit1(i).LastUpDate))

            sw.WriteLine(CMeasData.getHeaderStrLine())

            For j = 0 To DataUnit1(i).DataCount - 1
                sw.WriteLine(DataUnit1(i).getMeasData(j).getMeasDataStrLine())
            Next

        Next
    End Sub


    '読み込み
    Private Sub LoadFile(ByVal loadfilename As String)
        Try
            '読み込みのために共有する
            Dim fileStream As New System.IO.FileStream(loadfilename, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

            Using sr As New System.IO.StreamReader(fileStream, System.Text.Encoding.Default)
                Me.Cursor = Cursors.WaitCursor

                LoadFileMemData(sr)
            End Using
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub LoadFileMemData(ByVal sr As System.IO.StreamReader)
        Dim linedata As String
        Dim readeddata() As String
        Dim listsep As String
        Dim ch() As Char

        '文字定義
        listsep = GetListSeparator()

        'ヘッダチェック
        Try

            linedata = sr.ReadLine()
            readeddata = linedata.Split(listsep)
            ' The header text comes from resources, so a file saved under one UI language is
            ' rejected under another.
            If readeddata(0) <> FILE_HEAD_STR Then
                MessageBox.Show(My.Resources.Str1358, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' The separator comes from GetListSeparator in both save and load, so the two must
            ' agree for a file to parse.
            While sr.EndOfStream <> True

                linedata = sr.ReadLine()
                readeddata = linedata.Split(listsep)
                If readeddata(0) = FILE_NAME_STR Then
' Reached both from the name test above and by GoTo from the inner loop; in both cases readeddata
' already holds the name line.
MeasEnd:
                    ch = {""""c}
                    ' Double quotes around the name and number are removed, in case the file was
                    ' quoted by another program.
                    DataUnit1(DataUnitCount).Name = readeddata(1).Trim(ch)

                    ' The number line and the date line must directly follow the name line in this
                    ' order, as SaveFileMemData writes them.
                    linedata = sr.ReadLine()
                    readeddata = linedata.Split(listsep)
                    DataUnit1(DataUnitCount).NumberText = readeddata(1).Trim(ch)

                    linedata = sr.ReadLine()
                    readeddata = linedata.Split(listsep)
                    DataUnit1(DataUnitCount).LastUpDate = readeddata(1)

                    ' Lines whose first field is numeric are measurement rows; blank lines, the
                    ' column header line and any other text are skipped.
                    While sr.EndOfStream <> True

                        linedata = sr.ReadLine()
                        readeddata = linedata.Split(listsep)
                        If readeddata(0) = FILE_NAME_STR Then
                            ' A new name line closes the current unit, and the jump parses the new
                            ' unit from the line already read.
                            DataUnitCount += 1
                            GoTo MeasEnd
                        ElseIf readeddata(0) = "" Then
                            Continue While
                        ElseIf IsNumeric(readeddata(0)) Then
                            'データの追加
                            addMeasDataFile(DataUnit1(DataUnitCount), linedata)
                        End If
                    End While

                    ' Closes the last unit once the stream ends, so a file with one unit gives a
                    ' count of 1.
                    DataUnitCount += 1
                End If


            End While

        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Resources.Str1321, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Called after an error too, so units read before the error are still listed.
        UpdateNameList()

    End Sub

    Private Sub updateFormFileName()
        If MemFileName.FullPath = "" Then
            Me.Text = Me.Name
        Else
            Me.Text = Me.Name & " - " & MemFileName.FileName
        End If
    End Sub

    Private Sub setFileName(ByVal pathname As String)
        MemFileName.FullPath = pathname
        updateFormFileName()
    End Sub

    Private Sub SaveAsFile()
        If openFileDialog(SaveFileDialog1) Then
            setFileName(SaveFileDialog1.FileName)
            SaveFile(MemFileName.FullPath)
        End If
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        If openFileDialog(OpenFileDialog1) Then
            ' Current data is cleared before the file is read, without the unsaved-data prompt.
            clearMemData()
            setFileName(OpenFileDialog1.FileName)
            LoadFile(MemFileName.FullPath)
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If MemFileName.FullPath = "" Then
            SaveAsFile()
        Else
            SaveFile(MemFileName.FullPath)
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        SaveAsFile()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveAsFile()
    End Sub

    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the grid filling the form; at width 684 it is 684 - 166 - 30 = 488 wide.
        DataGridView1.Width = Me.Width - DataGridView1.Left - 30
        DataGridView1.Height = Me.Height - DataGridView1.Top - 50

        ' Resize also fires while the form is hidden during load; sizes are saved only once it is
        ' shown.
        If Me.Visible Then '表示されていないとき実行されるような
            'サイズの保存
            My.Settings.FormWidth = Me.Width
            My.Settings.FormHeight = Me.Height
        End If
    End Sub

    '安全にアプリを終了
    Private Function ExitForm() As Boolean
        Dim tmp As String

        If MemFileName.isNosave() And MeasDataCount > 0 Then
            tmp = My.Resources.Str1359 & vbCr & My.Resources.Str1360
            If MessageBox.Show(tmp, "", MessageBoxButtons.OKCancel) = vbCancel Then
                Return False
            End If
        End If

        ' Set before Close so the FormClosing handler returns at once instead of asking again.
        ForceClose = True
        Me.Close()

        Return True
    End Function

    'ファイルメニューの終了コマンド
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitForm()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ExitForm()
    End Sub

    Private Sub ST5540Memory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ForceClose Then
            Exit Sub
        End If

        ' Closing by the window frame goes through the same unsaved-data prompt, and Cancel keeps
        ' the form open.
        If ExitForm() = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        DialogVersion.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        test()
    End Sub
End Class
