' Builds one driver from the base driver.ini, reading last name, first name and team number from
' the section named after its index; the team can be reassigned later.
Option Explicit On 

Public Class Pilote
    Private p_nom As String
    Private p_ecurie As Long
    Private p_index As Long
    Private p_nomfamille As String

    Public ReadOnly Property Nom() As String
        Get
            Nom = p_nom
        End Get
    End Property
    Public Property Ecurie() As Long
        Get
            Ecurie = p_ecurie
        End Get
        Set(ByVal Value As Long)
            p_ecurie = Value
        End Set
    End Property
    Public ReadOnly Property NomFamille() As String
        Get
            Return p_nomfamille
        End Get
    End Property
    Public ReadOnly Property Index() As Long
        Get
            Return p_index
        End Get
    End Property

    Public Sub New(ByVal indexp As Long)
        Dim ini As New FichierINI(sChemin)
        Dim number As String
        Dim nom As String
        Dim nomfamille As String
        p_index = indexp

        ' Section names carry a space on each side, the same format frm_team writes back.
        nomfamille = GetTexte(ini.LireValeur(" driver_" & indexp & " ", "last_name"))
        p_nomfamille = nomfamille
        nom = GetTexte(ini.LireValeur(" driver_" & indexp & " ", "first_name"))
        nom = nomfamille & " " & nom
        p_nom = nom
        number = GetTexte(ini.LireValeur(" driver_" & indexp & " ", "team_number"))
        ' CLng raises an exception when the text is not numeric, for instance the default text
        ' returned for a missing key.
        p_ecurie = CLng(number)
    End Sub
    Private Function GetTexte(ByVal sTexte) As String
        Dim sTableau As Array
        sTexte = Replace(sTexte, vbCr, " ")
        sTableau = Split(sTexte, ";")
        ' Carriage returns become spaces, and only the trimmed text before the first semicolon is
        ' kept, so " Clark ; note" gives "Clark".
        GetTexte = Trim(sTableau(LBound(sTableau)))
    End Function
End Class
