''' <summary>
''' Reading the memory from the instrument stand-in (stubs/instrument.sh), linked at /dev/ttyS5.
''' </summary>
Public Class InstrumentTests

    Private Const PortNumber As Integer = 5
    Private Const Link As String = "/dev/ttyS5"

    ' Starts the stand-in with tests/memory.txt and waits for it; Dispose stops it.
    Private Class StandIn
        Implements IDisposable

        Private ReadOnly m_Process As Process

        Public Sub New()
            Dim root As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.File.Exists(IO.Path.Combine(root, "stubs/instrument.sh"))
                root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
            Loop
            IO.File.Delete(Link)
            m_Process = Process.Start("bash", String.Format("{0}/stubs/instrument.sh {0}/tests/memory.txt {1}", root, PortNumber))
            Do Until IO.File.Exists(Link)
                Threading.Thread.Sleep(100)
            Loop
            ' Waits for the stand-in's first answer, so that a read does not time out on its start.
            Dim probe As New ST5540Mem.CCOMPort With {.Port = PortNumber, .Speed = 9600}
            Try
                probe.SetTimeout(10000)
                probe.Open()
                probe.SendString("*IDN?")
                probe.RecvLineString()
                probe.Close()
            Catch
                Dispose()
                Throw
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Process.Kill()
            m_Process.WaitForExit()
            ' Killed, socat leaves its link behind.
            IO.File.Delete(Link)
        End Sub
    End Class

    ' Read with AUTO finds the stand-in and lists its units: the names, the numbers of the chosen
    ' name and its records decoded in the grid with its date; the same read works from the port
    ' chosen in Settings > COM Ports, which is stored.
    <Fact>
    Public Sub ReadListsTheUnitsOfTheInstrumentByAutoAndByChosenPort()
        FormDriver.SetSetting("COMPortNo", 0)
        Using New StandIn
            FormDriver.Run(
                Sub(driver)
                    Dim mode As String = FormDriver.Resource("Str1100")
                    Dim normal As String = FormDriver.Resource("Str1150")
                    Dim expected As String() = {
                        "1:+012.5E-3,PASS," & mode & "," & normal & "," & FormDriver.Resource("Str1152") & ",ON,AC+DC,OFF,OFF,OFF",
                        "2:+013.0E-3,FAIL," & mode & "," & FormDriver.Resource("Str1151") & "," & FormDriver.Resource("Str1153") & ",OFF,AC,110 ON1,110 Sp ON1,S10=ON_S12=OFF_S13=OFF",
                        "3:+100.0E-6,LOW," & FormDriver.Resource("Str1105") & "," & normal & "," & FormDriver.Resource("Str1158") & ",ON2(U1),ACPeak,110 ON2,110 Sp ON2,S10=ON_S12=ON_S13=ON"}

                    driver.CallForm("Button1_Click")
                    Assert.Empty(driver.Messages)
                    Assert.Equal({"PUMP", "MONITOR"}, driver.Items("ListBox1"))
                    Assert.Equal({"0007"}, driver.Items("ListBox2"))
                    Assert.Equal(expected, driver.GridRows())
                    Assert.Equal(New ST5540Mem.CMakeString().getDateString(New Date(2026, 3, 4)), driver.Control(Of Label)("Label4").Text)
                    driver.Control(Of ListBox)("ListBox1").SelectedIndex = 1
                    Assert.Equal({"0012"}, driver.Items("ListBox2"))
                    Assert.Single(driver.GridRows())

                    Dim ports As ToolStripItemCollection = driver.Control(Of ToolStripMenuItem)("COMPortsToolStripMenuItem").DropDownItems
                    Dim port As ToolStripMenuItem = ports.OfType(Of ToolStripMenuItem)().Single(Function(item) item.Text = Link)
                    port.PerformClick()
                    Assert.Equal(PortNumber, FormDriver.Setting("COMPortNo"))
                    Assert.True(port.Checked)
                    Assert.False(driver.Control(Of ToolStripMenuItem)("AUTOToolStripMenuItem").Checked)

                    driver.Answers.Enqueue(DialogResult.OK)
                    driver.CallForm("Button1_Click")
                    Assert.Single(driver.Messages)
                    Assert.Equal(expected, driver.GridRows())
                End Sub)
        End Using
        FormDriver.SetSetting("COMPortNo", 0)
    End Sub

    <Fact>
    Public Sub ReadWithNoInstrumentShowsNotFoundAndNoUnits()
        FormDriver.SetSetting("COMPortNo", 0)
        FormDriver.Run(
            Sub(driver)
                driver.CallForm("Button1_Click")
                Assert.Equal({FormDriver.Resource("Str1355")}, driver.Messages)
                Assert.Empty(driver.Items("ListBox1"))
                Assert.Null(GetType(ST5540Mem.CCOMPort).GetField("m_SerialPort", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(driver.Field("Comm1")))
            End Sub)
    End Sub

End Class
