''' <summary>
''' Checks MainAWG.Cfg against a GUID-named XML file in temp: Read gives the default while the file
''' does not exist yet and for a key never written, and each written key reads back its own value.
''' </summary>
Public Class CfgTests

    <Fact>
    Public Sub WriteThenReadGivesTheValueAndDefaultsWhenMissing()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "awg-cfg-" & Guid.NewGuid.ToString & ".xml")
        Dim oCfg As New MainAWG.Cfg
        Assert.Equal("700", oCfg.Read("Grv_CD", "700", sFile))
        oCfg.Write("Grv_CD", "650", sFile)
        oCfg.Write("WPW", "x.exe", sFile)
        Assert.Equal("650", oCfg.Read("Grv_CD", "700", sFile))
        Assert.Equal("x.exe", oCfg.Read("WPW", "", sFile))
        Assert.Equal("def", oCfg.Read("Absent", "def", sFile))
        File.Delete(sFile)
    End Sub

End Class
