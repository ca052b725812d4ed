Public Class CMeasDataTests

    ' A record of 9 fields from the instrument becomes the 10 columns of the grid: the mode is
    ' inserted third, each code becomes its text, and the reading takes the culture's decimal sign.
    <Fact>
    Public Sub DecodesAnInstrumentRecord()
        Dim saved As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim data As New ST5540Mem.CMeasData
        ST5540Mem.CMeasData.initFirst()
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            data.setMeasData(11, "+150.2E-3,1,1,3,2,2,2,1,7")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = saved
        End Try

        Assert.Equal({"+150,2E-3", "FAIL", FormDriver.Resource("Str1111"), FormDriver.Resource("Str1151"),
                      FormDriver.Resource("Str1155"), "ON1(U2)", "DC", FormDriver.Resource("Str1160"),
                      FormDriver.Resource("Str1161"), "S10=ON_S12=ON_S13=ON"}, data.getMeasDataStrArray())
    End Sub

End Class
