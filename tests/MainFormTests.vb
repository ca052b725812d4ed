''' <summary>
''' Drives the main form through FormDriver to check its file handling and Exit. Units made by the
''' TEST button must come back unchanged after Save As and Open. A file without the header line, or
''' a missing file, must give one error each and leave the unit list empty. Exit with unsaved
''' records must ask before closing. Each test queues its dialog answers before the call that shows
''' the dialog.
''' </summary>
Public Class MainFormTests

    Private Shared Function TempFile(ByVal name As String) As String
        ' A fresh random folder under the temp path, so a test never meets a file left by an
        ' earlier run.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function

    ' The TEST button fills 20 dummy units; Save As writes them and Open reads the same units,
    ' numbers and rows back.
    <Fact>
    Public Sub TestFillThenSaveAsThenOpenGivesTheSameUnits()
        Dim path As String = TempFile("units.csv")
        FormDriver.Run(
            Sub(driver)
                driver.CallForm("Button4_Click")
                Dim names As String() = driver.Items("ListBox1")
                Assert.Equal({"ABC 1", "ABC 2", "ABC 3", "ABC 4", "ABC 0"}, names)
                Assert.Equal(20, CInt(driver.Field("DataUnitCount")))
                ' 20 units with 20 × 5 records each gives 2000 records in all.
                Assert.Equal(20 * 20 * 5, CInt(driver.Field("MeasDataCount")))

                Dim numbers As New List(Of String())
                ' One grid snapshot for each name and number pair, in list order, walked after
                ' Open with a single running index.
                Dim rows As New List(Of String())
                For Each name As String In names
                    driver.Control(Of ListBox)("ListBox1").SelectedItem = name
                    For i As Integer = 0 To driver.Items("ListBox2").Length - 1
                        driver.Control(Of ListBox)("ListBox2").SelectedIndex = i
                        rows.Add(driver.GridRows())
                    Next
                    numbers.Add(driver.Items("ListBox2"))
                Next

                ' Queued without ".csv"; the file then exists as units.csv, so the save adds the
                ' extension.
                driver.Answers.Enqueue(path.Substring(0, path.Length - 4))
                driver.CallForm("Button2_Click")
                Assert.True(IO.File.Exists(path))
                Assert.Equal("ST5540Memory - units.csv", driver.Form.Text)

                ' Clearing first makes the checks below show what Open read, not what the TEST
                ' fill left.
                driver.CallForm("clearMemData")
                driver.Answers.Enqueue(path)
                driver.CallForm("OpenToolStripMenuItem_Click")
                Assert.Empty(driver.Messages)
                Assert.Equal(names, driver.Items("ListBox1"))
                Dim row As Integer = 0
                For n As Integer = 0 To names.Length - 1
                    driver.Control(Of ListBox)("ListBox1").SelectedItem = names(n)
                    Assert.Equal(numbers(n), driver.Items("ListBox2"))
                    For i As Integer = 0 To numbers(n).Length - 1
                        driver.Control(Of ListBox)("ListBox2").SelectedIndex = i
                        Assert.Equal(rows(row), driver.GridRows())
                        row += 1
                    Next
                Next
            End Sub)
    End Sub

    ' A file without the header line, or a typed name that does not exist, gives an error and no units.
    <Fact>
    Public Sub OpeningAWrongOrMissingFileShowsAnErrorAndNoUnits()
        Dim path As String = TempFile("other.csv")
        ' The second line looks like a unit line, but the first is not the header, so the whole
        ' file is rejected.
        IO.File.WriteAllLines(path, {"Some other file", FormDriver.Resource("Str1401") & ",PUMP"})
        FormDriver.Run(
            Sub(driver)
                driver.Answers.Enqueue(path)
                driver.CallForm("OpenToolStripMenuItem_Click")
                Assert.Equal({FormDriver.Resource("Str1358")}, driver.Messages)
                Assert.Empty(driver.Items("ListBox1"))

                driver.Answers.Enqueue(path & ".missing")
                driver.CallForm("OpenToolStripMenuItem_Click")
                Assert.Equal(2, driver.Messages.Count)
                Assert.Empty(driver.Items("ListBox1"))
            End Sub)
    End Sub

    ' With records held and not saved, Exit asks first: Cancel keeps the program open, OK ends it.
    <Fact>
    Public Sub ExitAsksBeforeLosingUnsavedRecords()
        FormDriver.Run(
            Sub(driver)
                driver.CallForm("Button4_Click")
                ' Cancel answers the first Exit's question. The second Exit finds nothing queued
                ' and gets OK, which ends the program and hides the form.
                driver.Answers.Enqueue(DialogResult.Cancel)
                driver.CallForm("Button3_Click")
                Assert.Single(driver.Messages)
                Assert.True(driver.Form.Visible)

                driver.CallForm("Button3_Click")
                Assert.Equal(2, driver.Messages.Count)
                Assert.False(driver.Form.Visible)
            End Sub)
    End Sub

End Class
