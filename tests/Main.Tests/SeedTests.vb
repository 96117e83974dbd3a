Imports System.Text.RegularExpressions
Imports Main

' The seed data the jobs need: the texts every screen asks LANG for (GetTextoLang throws on a missing key).
Public Class SeedTests
    Public Sub New()
        TestEnv.ConectarBD()
    End Sub

    <Fact>
    Public Sub EveryLiteralKeyTheCodeAsksForIsInLang()
        ' Climbs from the test build folder until a folder holds Main/Main.vbproj. TrimEnd keeps a
        ' trailing slash from stopping GetDirectoryName from going up.
        Dim src As String = Path.GetDirectoryName(GetType(SeedTests).Assembly.Location)
        Do Until File.Exists(Path.Combine(src, "Main", "Main.vbproj"))
            src = Path.GetDirectoryName(src.TrimEnd("/"c))
        Loop
        Dim claves As New SortedSet(Of String)
        For Each f In Directory.GetFiles(Path.Combine(src, "Main"), "*.vb")
            ' Only keys written as a literal inside GetTextoLang("…") are collected; keys built at
            ' run time are not seen.
            For Each m As Match In Regex.Matches(File.ReadAllText(f), "GetTextoLang\(""([^""]+)""\)")
                claves.Add(m.Groups(1).Value)
            Next
        Next
        ' Guards against a wrong folder or pattern letting the checks below pass on an empty set.
        Assert.True(claves.Count > 100)
        Assert.Empty(claves.Where(Function(c) Not LANG.diccLANG.ContainsKey(c)))
        For Each idioma In {"ES", "EN", "CAT"}
            LANG.LangApp = idioma
            ' Each of the three languages must give text for every key, not only hold the key.
            Assert.Empty(claves.Where(Function(c) LANG.GetTextoLang(c) = ""))
        Next
        ' LANG is shared, so Spanish is set back before the last check and before any later code
        ' that reads it.
        LANG.LangApp = "ES"
        Assert.Equal("Enero", LANG.GetTextoLang("sMsgEnero"))
    End Sub
End Class
