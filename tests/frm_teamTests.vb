''' <summary>
''' Drives frm_team through two helpers: Roster writes the program's driver.ini and clears the
''' shared TableauPilote, and Repondeur answers the modal dialogs. Loading fills seven team lists
''' with last names, Button1 draws new teams in memory only, and Button2 saves the roster with its
''' teams to a chosen file, backing up an existing target. Each test closes its window before the
''' helpers are disposed.
''' </summary>
Public Class frm_teamTests
    Private Shared Function Listes(ByVal Fenetre As frm_team) As ListBox()
        ' The array index is the team number, so Listes(f)(n) is the list for team_number n.
        Return New ListBox() {Fenetre.lst_brabham, Fenetre.lst_brm, Fenetre.lst_coventry, Fenetre.lst_eagle, _
            Fenetre.lst_ferrari, Fenetre.lst_lotus, Fenetre.lst_murasama}
    End Function

    <Fact> Public Sub Load_PutsEachLastNameIntoItsTeamList()
        ' The text after the semicolon must be dropped, leaving "Clark".
        Using r As New Roster("Clark ; note")
            Dim Fenetre As frm_team = r.Ouvrir()
            Dim Equipes() As ListBox = Listes(Fenetre)
            For Equipe As Integer = 0 To 6
                ' Team 0, for example, holds drivers 1, 8 and 15, so its list is Clark, Nom8,
                ' Nom15.
                Assert.Equal(Enumerable.Range(1, 19).Where(Function(i) (i - 1) Mod 7 = Equipe).Select(Function(i) IIf(i = 1, "Clark", "Nom" & i)), _
                    Equipes(Equipe).Items.Cast(Of Object))
            Next
            Fenetre.Close()
        End Using
    End Sub

    <Fact> Public Sub Load_WithoutDriverIni_ClosesWindow()
        Using r As New Roster(), Reponses As New Repondeur(Nothing)
            ' Deleting driver.ini after Roster has written it makes loading fail.
            File.Delete(sChemin)
            Dim Fenetre As New frm_team
            ' Run gives the form its own message loop, so Repondeur can confirm the error box, and
            ' it returns once the window has closed itself.
            Application.Run(Fenetre)
            Assert.Equal(1, Reponses.Messages)
            Assert.True(Fenetre.IsDisposed)
            Assert.Empty(TableauPilote)
        End Using
    End Sub

    <Fact> Public Sub Button1_DrawsNewTeamsShownInTheirLists()
        Using r As New Roster()
            Dim Fenetre As frm_team = r.Ouvrir()
            Dim Avant As String = File.ReadAllText(sChemin)
            Fenetre.Button1.PerformClick()
            Dim Pilotes As Pilote() = TableauPilote.Cast(Of Pilote).ToArray()
            ' No two drivers next to each other in TableauPilote may share a team.
            For i As Integer = 0 To 18
                Assert.InRange(Pilotes(i).Ecurie, 0, 6)
                If i > 0 Then Assert.NotEqual(Pilotes(i - 1).Ecurie, Pilotes(i).Ecurie)
            Next
            Dim Equipes() As ListBox = Listes(Fenetre)
            For Equipe As Integer = 0 To 6
                Assert.Equal(Pilotes.Where(Function(p) p.Ecurie = Equipe).Select(Function(p) p.NomFamille), _
                    Equipes(Equipe).Items.Cast(Of String))
            Next
            ' The draw must leave driver.ini unchanged.
            Assert.Equal(Avant, File.ReadAllText(sChemin))
            Fenetre.Close()
        End Using
    End Sub

    <Fact> Public Sub Button2_NewTarget_IsCopiedFromRosterAndGetsTeams()
        Dim Cible As String = Path.Combine(Path.GetTempPath(), "gpl_nouveau.ini")
        File.Delete(Cible)
        Using r As New Roster(), Reponses As New Repondeur(Cible)
            Dim Fenetre As frm_team = r.Ouvrir()
            Fenetre.Button1.PerformClick()
            Fenetre.Button2.PerformClick()
            Dim Ini As New FichierINI(Cible)
            ' Ordres counts each team's drivers in TableauPilote order, so the second driver met
            ' in team 3 must have team_order 2.
            Dim Ordres(6) As Integer
            For Each MonPilote As Pilote In TableauPilote
                Dim Section As String = "driver_" & MonPilote.Index
                Ordres(MonPilote.Ecurie) += 1
                ' first_name is taken from driver.ini, which shows that the target was copied from
                ' the roster.
                Assert.Equal("Prenom" & MonPilote.Index, Ini.LireValeur(Section, "first_name"))
                Assert.Equal(CStr(MonPilote.Ecurie), Ini.LireValeur(Section, "team_number"))
                Assert.Equal(CStr(Ordres(MonPilote.Ecurie)), Ini.LireValeur(Section, "team_order"))
            Next
            Assert.Equal(1, Reponses.Messages)
            Fenetre.Close()
        End Using
        File.Delete(Cible)
    End Sub

    <Fact> Public Sub Button2_ExistingTarget_IsBackedUpOnceAndMadeWritable()
        Dim Cible As String = Path.Combine(Path.GetTempPath(), "gpl_existant.ini")
        Dim Contenu As String = "[ driver_1 ]" & vbCrLf & "team_number=9" & vbCrLf
        Dim Fenetre As frm_team
        Using r As New Roster(), Reponses As New Repondeur(Cible)
            Fenetre = r.Ouvrir()
            File.WriteAllText(Cible, Contenu)
            File.SetAttributes(Cible, FileAttributes.ReadOnly)
            Fenetre.Button2.PerformClick()
            ' The target's previous content goes to driver.ini.bak in the program folder.
            Assert.Equal(Contenu, File.ReadAllText(Roster.Bak))
            Assert.False(File.GetAttributes(Cible).HasFlag(FileAttributes.ReadOnly))
            ' Without Button1, driver 1 keeps its team from the roster, which is (1 - 1) Mod 7 =
            ' 0.
            Assert.Equal("0", New FichierINI(Cible).LireValeur("driver_1", "team_number"))
            Fenetre.Button2.PerformClick()
            ' A second save leaves the first backup in place.
            Assert.Equal(Contenu, File.ReadAllText(Roster.Bak))
            Fenetre.Close()
        End Using
        File.SetAttributes(Cible, FileAttributes.ReadOnly)
        ' EnleverLectureSeul returns True when it clears the read-only flag and False when the
        ' file is already writable.
        Assert.True(Fenetre.EnleverLectureSeul(Cible))
        Assert.False(Fenetre.EnleverLectureSeul(Cible))
        File.Delete(Cible)
    End Sub

    <Fact> Public Sub Button2_Cancel_WritesNothing()
        Using r As New Roster(), Reponses As New Repondeur(Nothing)
            Dim Fenetre As frm_team = r.Ouvrir()
            Dim Avant As String() = Directory.GetFiles(Application.StartupPath)
            Fenetre.Button2.PerformClick()
            ' A cancelled save adds no file to the program folder, and a single message box is
            ' still shown.
            Assert.Equal(Avant, Directory.GetFiles(Application.StartupPath))
            Assert.Equal(1, Reponses.Messages)
            Fenetre.Close()
        End Using
    End Sub
End Class
