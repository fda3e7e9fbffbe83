Imports Xunit

' cIniFiles' own rules, on a real file through the preloaded private-profile calls.
Public Class IniFileTests

    ''' <summary>
    ''' Each test instance gets a fresh GUID-named file in the temp folder, so no test reads
    ''' another's keys.
    ''' </summary>
    Private ReadOnly Ini As New cIniFiles(IO.Path.GetTempPath() & "\ralvafen-" & Guid.NewGuid().ToString() & ".ini")

    <Fact>
    Public Sub MissingKeyAndNonNumericTextGiveTheDefault()
        Assert.Equal("d", Ini.GetString("Seriale", "com", "d"))
        Ini.WriteString("Seriale", "com", "abc")
        ' abc is not a number, so the default 4 comes back.
        Assert.Equal(4, Ini.GetInteger("Seriale", "com", 4))
        ' Section and key are found whatever their letter case.
        Assert.Equal("abc", Ini.GetString("SERIALE", "Com"))
    End Sub

    <Fact>
    Public Sub GetBooleanReadsTheWords()
        For Each word As String In {"y", "si", "vero", "1"}
            Ini.WriteString("Opzioni", "flag", word)
            Assert.True(Ini.GetBoolean("Opzioni", "flag"), word)
        Next
        For Each word As String In {"n", "no"}
            Ini.WriteString("Opzioni", "flag", word)
            Assert.False(Ini.GetBoolean("Opzioni", "flag", True), word)
        Next
        ' An empty value is neither a yes nor a no word, so the default True stands.
        Ini.WriteString("Opzioni", "flag", "")
        Assert.True(Ini.GetBoolean("Opzioni", "flag", True))
    End Sub

    <Fact>
    Public Sub WriteBooleanReadsBackThroughGetBoolean()
        ' Whatever words WriteBoolean stores, GetBoolean must read them back as the same value.
        Ini.WriteBoolean("Opzioni", "flag", True)
        Assert.True(Ini.GetBoolean("Opzioni", "flag"))
        Ini.WriteBoolean("Opzioni", "flag", False)
        Assert.False(Ini.GetBoolean("Opzioni", "flag", True))
    End Sub

End Class
