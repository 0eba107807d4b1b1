''' <summary>
''' Tests INI reads and writes on a fresh temporary file for each test: names matched whatever their
''' case, defaults for missing or empty values, long values cut, keys kept inside their section, and
''' non-ASCII characters kept.
''' </summary>
Public Class IniTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so each test gets its own empty file.
        INI_File = IO.Path.GetTempFileName()
    End Sub

    <Fact>
    Public Sub Get_MatchesNamesWhateverTheirCase_AndGivesTheDefaultForWhatIsMissing()
        ' No file of this name exists, so the default comes back.
        Assert.Equal("dflt", C_INIgetFSK(INI_File & ".none", "Sect", "Key", "dflt"))
        C_INIputSK("Sect", "Key", "value")
        C_INIputSK("Sect", "Empty", "")
        Assert.Equal("value", C_INIgetSK("SECT", "kEY", "dflt"))
        Assert.Equal("dflt", C_INIgetSK("Other", "Key", "dflt"))
        Assert.Equal("dflt", C_INIgetSK("Sect", "Other", "dflt"))
        Assert.Equal("dflt", C_INIgetSK("Sect", "Empty", "dflt"))
        C_INIputSK("Sect", "Long", StrDup(300, "x"))
        ' 300 characters written come back as 255.
        Assert.Equal(StrDup(255, "x"), C_INIgetSK("Sect", "Long", ""))
    End Sub

    <Fact>
    Public Sub Put_WritesIntoTheSection_ReplacesAndDeletes_AndKeepsEveryCharacter()
        C_INIputSK("A", "One", "1")
        C_INIputSK("B", "Two", "2")
        C_INIputSK("A", "Three", "3")
        ' Three goes after One inside [A], not at the end of the file.
        Assert.Equal({"[A]", "One=1", "Three=3", "[B]", "Two=2"}, IO.File.ReadAllLines(INI_File))
        ' The expected lines below show that "¬" as a value removes the key, "¬" as a key removes
        ' the section, and ONE replaces One under its own spelling.
        C_INIputSK("a", "ONE", "first")
        C_INIputSK("A", "Three", "¬")
        C_INIputSK("B", "¬", "¬")
        Dim Crypted As String = Chr(143) & Chr(136) & Chr(206) & Chr(200)
        C_INIputSK("A", "Dat", Crypted)
        Assert.Equal({"[A]", "ONE=first", "Dat=" & Crypted}, IO.File.ReadAllLines(INI_File))
        Assert.Equal(Crypted, C_INIgetSK("A", "Dat", ""))
    End Sub
End Class
