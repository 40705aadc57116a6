Imports System.IO

''' <summary>
''' xUnit builds a new instance for each test and disposes it afterwards, so every test gets its own
''' temp INI file.
''' </summary>
Public Class IniTests
    Implements IDisposable

    Private ReadOnly _file As String = Path.Combine(Path.GetTempPath(), "CommonUtilityTests_" & Guid.NewGuid().ToString("N") & ".ini")

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does not throw for a file that was never written.
        File.Delete(_file)
    End Sub

    <Fact>
    Public Sub IniFile_WritesEachTypeAndReadsItBack()
        IniFile.IniFilePath = _file
        ' The value is read back trimmed, because GetINI trims the text after "=".
        IniFile.Write("Main", "Name", "  clip one ")
        IniFile.Write("Main", "Count", 42)
        IniFile.Write("Main", "Scale", 1.5F)
        IniFile.Write("Main", "Enabled", True)
        IniFile.Write("Colors", "Back", Color.Red)

        Assert.Equal("clip one", IniFile.Get("Main", "Name", "none"))
        Assert.Equal(42, IniFile.Get("Main", "Count", 0))
        Assert.Equal(1.5F, IniFile.Get("Main", "Scale", 0F))
        Assert.True(IniFile.Get("Main", "Enabled", False))
        Assert.Equal(Color.Red.ToArgb(), IniFile.Get("Colors", "Back", Color.Blue).ToArgb())
        ' Missing keys and text that does not parse give the defaults.
        Assert.Equal("none", IniFile.Get("Main", "Other", "none"))
        Assert.Equal(Color.Blue, IniFile.Get("Colors", "Fore", Color.Blue))
        ' "clip one" does not parse as an integer, so the default 7 comes back.
        Assert.Equal(7, IniFile.Get("Main", "Name", 7))
    End Sub

    <Fact>
    Public Sub Config_SetConfigAndGetConfig_RoundTripThroughTheFile()
        Config.SetConfig("CommUtilities", "Output", "C:\out", _file)
        ' The second write replaces the key's line instead of adding another.
        Config.SetConfig("CommUtilities", "Output", "D:\out", _file)
        Assert.Equal("D:\out", Config.GetConfig("CommUtilities", "Output", "", _file))
        Assert.Equal("fallback", Config.GetConfig("CommUtilities", "Missing", "fallback", _file))
        ' With no file present, the default is returned.
        Assert.Equal("fallback", Config.GetConfig("CommUtilities", "Output", "fallback", _file & ".absent"))
    End Sub

    <Fact>
    Public Sub WriteINI_UpdatesInPlaceAndAddsKeysToTheirOwnSection()
        File.WriteAllLines(_file, {"; settings", "[A]", "x = 1", "", "[B]", "x=2"})
        ' "a" and "X" match [A] and "x = 1" in any case; the whole line becomes "X=10", spelled as
        ' the caller wrote it.
        Utils.INI.WriteINI("a", "X", "10", _file)
        ' y goes after the last non-blank line of [A], so the blank line stays before [B].
        Utils.INI.WriteINI("A", "y", "3", _file)
        ' An unknown section is appended at the end of the file, followed by its key.
        Utils.INI.WriteINI("C", "z", "4", _file)

        Assert.Equal({"; settings", "[A]", "X=10", "y=3", "", "[B]", "x=2", "[C]", "z=4"}, File.ReadAllLines(_file))
        Assert.Equal("2", Utils.INI.GetINI("b", "X", "", _file))
        ' y exists only in [A], so [B] gives the default.
        Assert.Equal("-", Utils.INI.GetINI("B", "y", "-", _file))
    End Sub
End Class
