Imports System.IO
Imports Xunit

Public Class SaveToDiskTests
    <Fact>
    Public Sub WritesMatchCaseInsensitivelyReplacingTheFile()
        Dim target As String = Path.GetTempFileName()
        ' Prefilling 1000 bytes makes leftover content fail the equality check unless the file is
        ' fully replaced.
        File.WriteAllText(target, New String("x"c, 1000))
        ' The mixed-case argument, against the lowercase search below, checks that matching
        ' ignores case.
        Program.Main({"pLACEHOLDER", target})

        Dim programAssembly = GetType(Program).Assembly
        Dim name = programAssembly.GetManifestResourceNames().First(Function(n) n.ToLower().Contains("placeholder"))
        Dim expected As New MemoryStream()
        programAssembly.GetManifestResourceStream(name).CopyTo(expected)
        Assert.Equal(expected.ToArray(), File.ReadAllBytes(target))
        File.Delete(target)
    End Sub

    <Fact>
    Public Sub NameMatchingNothingWritesNothing()
        ' A fresh GUID name means the file cannot exist beforehand, so the final check shows
        ' nothing was created.
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Program.Main({"no-such-part", target})
        Assert.False(File.Exists(target))
    End Sub
End Class
