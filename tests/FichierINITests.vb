''' <summary>
''' Checks FichierINI against a file written to the temp folder: a key is read from its own section,
''' and a missing key or section gives "non configuré". Writing replaces a key, adds a key to a
''' section or appends a new section, and returns nonzero.
''' </summary>
Public Class FichierINITests
    Private ReadOnly Chemin As String = Path.Combine(Path.GetTempPath(), "gpl_fichier.ini")

    <Fact> Public Sub LireValeur_FindsKeyInSectionElseDefault()
        ' The same key in the earlier [autre] section must not match, and the queried names differ
        ' from the file's in case and surrounding spaces.
        File.WriteAllText(Chemin, "[autre]" & vbCrLf & "last_name=Faux" & vbCrLf & _
            "[ Driver_1 ]" & vbCrLf & " Last_Name = Hill " & vbCrLf)
        Dim Ini As New FichierINI(Chemin)
        Assert.Equal("Hill", Ini.LireValeur(" driver_1 ", "last_name"))
        Assert.Equal("non configuré", Ini.LireValeur(" driver_1 ", "team_number"))
        Assert.Equal("non configuré", Ini.LireValeur(" driver_2 ", "last_name"))
        File.Delete(Chemin)
    End Sub

    <Fact> Public Sub EcrireValeur_ReplacesOrAddsKeyAndSection()
        ' Lines end in LF only and the last line has no line break, so parsing cannot rely on CRLF
        ' or a final newline.
        File.WriteAllText(Chemin, "[ driver_1 ]" & vbLf & "team_number=3" & vbLf & "[ driver_2 ]" & vbLf & "team_number=4")
        Dim Ini As New FichierINI(Chemin)
        Assert.NotEqual(0, Ini.EcrireValeur(" driver_1 ", "team_number", " 5"))
        Assert.NotEqual(0, Ini.EcrireValeur(" driver_1 ", "team_order", " 2"))
        ' driver_3 does not exist yet, so this write has to create the section.
        Assert.NotEqual(0, Ini.EcrireValeur(" driver_3 ", "team_order", " 1"))
        Assert.Equal("5", Ini.LireValeur(" driver_1 ", "team_number"))
        Assert.Equal("2", Ini.LireValeur(" driver_1 ", "team_order"))
        Assert.Equal("4", Ini.LireValeur(" driver_2 ", "team_number"))
        Assert.Equal("non configuré", Ini.LireValeur(" driver_2 ", "team_order"))
        Assert.Equal("1", Ini.LireValeur(" driver_3 ", "team_order"))
        File.Delete(Chemin)
    End Sub
End Class
