' Main window that loads 19 drivers from driver.ini into seven team lists, lets the user reshuffle
' teams at random, and saves the new team numbers and orders to a chosen INI file. Drivers live in
' the shared TableauPilote list filled at load. The shuffle button rewrites each driver's Ecurie
' in place, and the save button reads them back in list order. The random generator is seeded once
' from the module's time-based value, and its last drawn team persists across shuffles.
Option Explicit On 
Imports System.IO

Public Class frm_team
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' The seed is reduced below Integer.MaxValue because the Random constructor takes an Integer.
    ''' </summary>
    Private objRandom As New System.Random(CInt(lTime Mod Integer.MaxValue))
    ''' <summary>
    ''' Last team handed out by RandomizeEcurie; -1 lets any team be drawn first.
    ''' </summary>
    Private p_lastEcurie As Long = -1
#End Region

    <System.STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New frm_team)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Temps As Long
        Dim MonPilote As Pilote
        Dim i As Long
        Call ClearList()
        ' Minute times second gives from 0 up to 3481 (59 × 59) draws, which are discarded below
        ' to advance the generator by a time-dependent amount.
        Temps = Minute(Now()) * Second(Now())

        For i = 1 To Temps
            objRandom.NextDouble()
        Next i
        For Each MonPilote In mdl_variable.TableauPilote
            MonPilote.Ecurie = RandomizeEcurie()
        Next MonPilote
        For Each MonPilote In mdl_variable.TableauPilote
            ' Team numbers 0 to 6 map to the seven lists; any other value puts the driver in no
            ' list.
            Select Case MonPilote.Ecurie
                Case 0
                    Me.lst_brabham.Items.Add(MonPilote.NomFamille)
                Case 1
                    Me.lst_brm.Items.Add(MonPilote.NomFamille)
                Case 2
                    Me.lst_coventry.Items.Add(MonPilote.NomFamille)
                Case 3
                    Me.lst_eagle.Items.Add(MonPilote.NomFamille)
                Case 4
                    Me.lst_ferrari.Items.Add(MonPilote.NomFamille)
                Case 5
                    Me.lst_lotus.Items.Add(MonPilote.NomFamille)
                Case 6
                    Me.lst_murasama.Items.Add(MonPilote.NomFamille)
                Case Else
            End Select
        Next MonPilote
        Refresh()
    End Sub
    Private Sub ClearList()
        Me.lst_brabham.Items.Clear()
        Me.lst_brm.Items.Clear()
        Me.lst_coventry.Items.Clear()
        Me.lst_eagle.Items.Clear()
        Me.lst_ferrari.Items.Clear()
        Me.lst_lotus.Items.Clear()
        Me.lst_murasama.Items.Clear()

    End Sub
    Private Function RandomizeEcurie() As Long
        Dim Ecurie As Long
        Ecurie = Int(objRandom.NextDouble * 7)
        ' Redraws until the team differs from the previous one, so consecutive drivers never share
        ' a team, even across clicks; team sizes are not balanced.
        While p_lastEcurie = Ecurie
            Ecurie = Int(objRandom.NextDouble * 7)
        End While
        p_lastEcurie = Ecurie
        Return Ecurie
    End Function
    ''' <summary>
    ''' Clears the read-only attribute of a file. Returns True only when the file was read-only and
    ''' SetAttr succeeded. Returns False if the attributes could not be read, if the file was not
    ''' read-only, or if the change failed.
    ''' </summary>
    Public Function EnleverLectureSeul(ByVal sChemin As String) As Boolean
        Dim Continuer As Long
        Dim iAttr As Long
        On Error Resume Next
        iAttr = GetAttr(sChemin)
        Continuer = Err.Number
        On Error GoTo 0
        EnleverLectureSeul = False

        If Continuer = 0 Then
            If iAttr And vbReadOnly Then
                iAttr = iAttr And (Not vbReadOnly)
                On Error Resume Next
                SetAttr(sChemin, iAttr)
                Continuer = Err.Number
                On Error GoTo 0
                EnleverLectureSeul = (Continuer = 0)
            End If
        End If
    End Function

    Private Sub frm_team_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MonPilote As Pilote
        Dim i As Long
        ' Showing the form first means a missing-file message appears once the window is visible.
        Me.Show()
        Me.Refresh()
        If Not File.Exists(sChemin) Then
            MsgBox("Le fichier de base driver.ini n'est pas présent dans le répertoire d'installation du logiciel.", MsgBoxStyle.Critical)
            Me.Close()
            Exit Sub
        End If


        ' Creates drivers 1 to 19, each reading its own section, so the initial lists reflect the
        ' team numbers already in the file.
        For i = 0 To 18
            TableauPilote.Add(New Pilote(i + 1))  ' 1 to 19
        Next i
        TableauPilote.Capacity = 19

        For Each MonPilote In TableauPilote
            Select Case MonPilote.Ecurie
                Case 0
                    Me.lst_brabham.Items.Add(MonPilote.NomFamille)
                Case 1
                    Me.lst_brm.Items.Add(MonPilote.NomFamille)
                Case 2
                    Me.lst_coventry.Items.Add(MonPilote.NomFamille)
                Case 3
                    Me.lst_eagle.Items.Add(MonPilote.NomFamille)
                Case 4
                    Me.lst_ferrari.Items.Add(MonPilote.NomFamille)
                Case 5
                    Me.lst_lotus.Items.Add(MonPilote.NomFamille)
                Case 6
                    Me.lst_murasama.Items.Add(MonPilote.NomFamille)
                Case Else
            End Select
        Next MonPilote
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sName As String
        Dim brabham As Long
        Dim brm As Long
        Dim coventry As Long
        Dim eagle As Long
        Dim ferrari As Long
        Dim lotus As Long
        Dim murasama As Long
        Dim ecurie As Long
        Dim index As Long
        Dim TeamOrder As Long

        Dim myFile As FichierINI

        Dim MonPilote As Pilote
        Dim Position As String
        ferrari = 0 : brabham = 0 : brm = 0 : lotus = 0 : murasama = 0 : eagle = 0

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            sName = SaveFileDialog1.FileName
            If File.Exists(sName) Then
                ' The backup is taken only when no driver.ini.bak exists yet; an existing one is
                ' left as it is.
                If Not File.Exists(Application.StartupPath & "\driver.ini.bak") Then
                    File.Copy(sName, Application.StartupPath & "\driver.ini.bak", True)
                End If
                Call EnleverLectureSeul(sName)
            Else
                ' A new target starts as a copy of the base driver.ini, so sections and keys other
                ' than the two written below are kept.
                File.Copy(sChemin, sName, True)
            End If
        Else
            MsgBox("Fichier non sauvegardé.")
            Exit Sub
        End If
        myFile = New FichierINI(sName)
        For Each MonPilote In TableauPilote
            ecurie = MonPilote.Ecurie
            index = MonPilote.Index
            ' TeamOrder is the driver's 1-based position within its team in list order: drivers 3
            ' and 8, both on team 0, get orders 1 and 2.
            Select Case ecurie
                Case 0 'brabham
                    brabham = brabham + 1
                    TeamOrder = brabham
                Case 1 'brm
                    brm = brm + 1
                    TeamOrder = brm
                Case 2 'coventry
                    coventry = coventry + 1
                    TeamOrder = coventry
                Case 3 'eagle
                    eagle = eagle + 1
                    TeamOrder = eagle
                Case 4 'ferrari
                    ferrari = ferrari + 1
                    TeamOrder = ferrari
                Case 5 'lotus
                    lotus = lotus + 1
                    TeamOrder = lotus
                Case 6 'murasama
                    murasama = murasama + 1
                    TeamOrder = murasama
            End Select
            Position = " driver_" & index & " "
            ' Values are written with a leading space, into the same section format the drivers
            ' were read from.
            myFile.EcrireValeur(Position, "team_number", " " & ecurie)
            myFile.EcrireValeur(Position, "team_order", " " & TeamOrder)
        Next MonPilote
        myFile = Nothing
        MsgBox("Opération terminé.", MsgBoxStyle.Exclamation)
    End Sub
End Class
