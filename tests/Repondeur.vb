''' <summary>
''' Test helper: answers the modal dialogs that the form opens, from a timer on the test's thread.
''' A save dialog gets the path given, or is cancelled when that path is Nothing; a message box is
''' confirmed and counted. After ten seconds every open window is closed so that no run hangs.
''' </summary>
Friend Class Repondeur
    Implements IDisposable
    Private WithEvents Minuteur As New Timer With {.Interval = 100}
    Private ReadOnly Chemin As String
    Private Tours As Integer
    Public Messages As Integer

    Public Sub New(ByVal CheminChoisi As String)
        Chemin = CheminChoisi
        Minuteur.Start()
    End Sub

    Private Sub Minuteur_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Minuteur.Tick
        Dim Fenetres As New List(Of Form)
        For Each Fenetre As Form In Application.OpenForms
            Fenetres.Add(Fenetre)
        Next
        Tours += 1
        For Each Fenetre As Form In Fenetres
            If Tours > 100 Then Fenetre.Close()
        Next
        ' The last modal window is the one on top. The click is posted so that this tick returns
        ' and the timer goes on while a dialog opened by the click waits.
        Dim Dessus As Form = Fenetres.LastOrDefault(Function(f) f.Modal)
        If Dessus Is Nothing Then Exit Sub
        Dim Saisie As ComboBox = ChampNom(Dessus)
        Dim Bouton As IButtonControl = Dessus.AcceptButton
        If Saisie Is Nothing Then
            Messages += 1
        ElseIf Chemin Is Nothing Then
            Bouton = Dessus.CancelButton
        Else
            Saisie.Text = Chemin
        End If
        Dessus.BeginInvoke(New MethodInvoker(AddressOf Bouton.PerformClick))
    End Sub

    ' The file name box is the one editable combo box of a file dialog.
    Private Function ChampNom(ByVal Parent As Control) As ComboBox
        For Each Enfant As Control In Parent.Controls
            If TypeOf Enfant Is ComboBox AndAlso CType(Enfant, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then Return Enfant
            ChampNom = ChampNom(Enfant)
            If ChampNom IsNot Nothing Then Exit Function
        Next
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Minuteur.Dispose()
    End Sub
End Class
