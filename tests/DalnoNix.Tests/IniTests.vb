Imports System.IO

Public Class IniTests
    <Fact>
    Public Sub WritesAndReadsKeysInSections()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Dim ini As String = dir & "\t.ini"
        Assert.Equal(1L, BSini.WriteINI(ini, "A", "size", "10"))
        BSini.WriteINI(ini, "B", "size", "20")
        BSini.WriteINI(ini, "A", "name", "x y")
        BSini.WriteINI(ini, "A", "size", "30")
        Assert.Equal("30", BSini.GetINI(ini, "A", "size", "0"))
        Assert.Equal("20", BSini.GetINI(ini, "B", "size", "0"))
        Assert.Equal("x y", BSini.GetINI(ini, "A", "name", ""))
        Assert.Equal("def", BSini.GetINI(ini, "B", "name", "def"))
        Assert.Equal("def", BSini.GetINI(dir & "\none.ini", "A", "size", "def"))
        Assert.Equal(3, IO.File.ReadAllLines(Path.Combine(dir, "t.ini")).Count(Function(l) l.Contains("=")))
    End Sub

    <Fact>
    Public Sub ShortOverloadsUseConfigBesideTheProgram()
        BSini.WriteINI("Test", "key", "v1")
        Assert.Equal("v1", BSini.GetINI("Test", "key"))
        Assert.Equal("", BSini.GetINI("Test", "none"))
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "config.ini")))
    End Sub
End Class
