''' <summary>
''' Runs IniFile against real files in a new random temp folder. The read test shows how a lookup
''' works: a key is found only in its own section, spaces around "=" are trimmed, the value is split
''' at the first "=", and a missing file, section or key gives an empty string. The write tests show
''' that sections and keys are added in the order they are first written, and no file but the target
''' appears in the folder. A replacement matches key and section names without regard to case and
''' leaves every other line untouched.
''' </summary>
Public Class IniFileTests
    ''' <summary>
    ''' xUnit builds a new class instance for each Fact, so each test gets its own empty folder and
    ''' no file is shared between tests.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    <Fact>
    Public Sub ReadsAValueFromItsSectionOnly()
        Dim ini As New IniFile With {.FileName = Path.Combine(folder, "automation.ini")}
        Assert.Equal("", ini.GetString("AppStatus", "AUTOMATION"))

        File.WriteAllLines(ini.FileName, {"[OTHER]", "AppStatus=0", "MarkingStatus=1", "", "[AUTOMATION]", "AppStatus = 1", "ErrorMessage=a=b"})
        Assert.Equal("1", ini.GetString("AppStatus", "AUTOMATION"))
        Assert.Equal("a=b", ini.GetString("ErrorMessage", "AUTOMATION"))
        Assert.Equal("", ini.GetString("MarkingStatus", "AUTOMATION"))
        Assert.Equal("", ini.GetString("AppStatus", "MISSING"))
    End Sub

    <Fact>
    Public Sub WriteAddsTheFileASectionAndAKey()
        Dim ini As New IniFile With {.FileName = Path.Combine(folder, "automation.ini")}
        ini.WriteString("AppStatus", "1", "AUTOMATION")
        ini.WriteString("Mode", "2", "OTHER")
        ini.WriteString("MachineStatus", "0", "AUTOMATION")

        Assert.Equal({"[AUTOMATION]", "AppStatus=1", "MachineStatus=0", "[OTHER]", "Mode=2"}, File.ReadAllLines(ini.FileName))
        Assert.Equal({"automation.ini"}, Directory.GetFiles(folder).Select(Function(name) Path.GetFileName(name)))
    End Sub

    <Fact>
    Public Sub WriteReplacesAValueAndKeepsTheOtherLines()
        Dim ini As New IniFile With {.FileName = Path.Combine(folder, "automation.ini")}
        Dim lines As String() = {"; written by the marking software", "[OTHER]", "ConnectCommand=1", "", "[AUTOMATION]", "ConnectCommand=1", "  MachineStatus = 0", "", "[LAST]"}
        File.WriteAllLines(ini.FileName, lines)

        ini.WriteString("connectcommand", "0", "automation")

        ' Index 5 is the AUTOMATION entry, not the OTHER one at index 2. The rewritten line takes
        ' the key's casing as passed and has no spaces around "=".
        lines(5) = "connectcommand=0"
        Assert.Equal(lines, File.ReadAllLines(ini.FileName))
    End Sub
End Class
