''' <summary>
''' Test helper: writes the program's driver.ini (sChemin, in the test host's own folder) with 19
''' drivers, driver i in team (i - 1) Mod 7, and removes it and driver.ini.bak afterwards.
''' </summary>
Friend Class Roster
    Implements IDisposable
    Public Shared ReadOnly Bak As String = Application.StartupPath & "\driver.ini.bak"

    Public Sub New(Optional ByVal Premier As String = "Clark")
        Dim Texte As String = ""
        For i As Integer = 1 To 19
            Texte &= "[ driver_" & i & " ]" & vbCrLf & "first_name=Prenom" & i & vbCrLf & _
                "last_name=" & IIf(i = 1, Premier, "Nom" & i) & vbCrLf & _
                "team_number=" & ((i - 1) Mod 7) & vbCrLf & "team_order=1" & vbCrLf
        Next
        File.WriteAllText(sChemin, Texte)
        File.Delete(Bak)
        TableauPilote.Clear()
    End Sub

    ' Creates and shows the window as Main does, which loads the roster.
    Public Function Ouvrir() As frm_team
        Ouvrir = New frm_team
        Ouvrir.Show()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(sChemin)
        File.Delete(Bak)
    End Sub
End Class
