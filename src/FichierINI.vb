' Reads and writes key values in a Windows INI file through the ANSI profile-string functions of
' Kernel32. The constructor stores the path and prepares a 255-character buffer, a default text
' and a buffer size, and every later LireValeur call reuses them through shared fields.
' EcrireValeur passes section, key and value straight to the write function.
Option Explicit On 

Public Class FichierINI
    Private p_CheminFichierINI As String = ""
    Private p_Section As String = ""
    Private p_Parametre As String = ""
    Private p_Valeur As String = ""

    Public ReadOnly Property CheminFichierINI() As String
        Get
            CheminFichierINI = p_CheminFichierINI
        End Get
    End Property

#Region "initialisation"
    Public Sub New(ByVal PathFichierINI As String)
        p_CheminFichierINI = PathFichierINI

        ' The read buffer, default text and file name are set only when the file exists; a missing
        ' file only shows the message.
        If Not System.IO.File.Exists(p_CheminFichierINI) Then
            MsgBox("Le fichier " & p_CheminFichierINI & " n'existe pas.", MsgBoxStyle.Critical)
        Else
            sTemp = Space(255)
            lpFileName = p_CheminFichierINI
            lpDefault = "non configuré"
            nSize = 255
        End If

    End Sub
#End Region


#Region "Declaration et API Windows"
    Private x As Integer
    Private lpApplicationName As String
    Private lpKeyName As String
    Private lpString As String
    Private lpFileName As String
    Private lpDefault As String
    Private sTemp As String
    Private ReturnedString As String
    Private nSize As Long

    Private Declare Function GetPrivateProfileString Lib "Kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal ReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "Kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region

#Region "Procédure de lecture"

    Public Function LireValeur(ByVal Section As String, ByVal Entree As String) As String
        lpApplicationName = Section
        lpKeyName = Entree
        ' The function fills sTemp and returns how many characters it copied, so Left drops the
        ' remaining padding; a missing key yields the default text instead.
        x = GetPrivateProfileString(lpApplicationName, lpKeyName, lpDefault, sTemp, nSize, lpFileName)
        LireValeur = Left(sTemp, x)
    End Function
#End Region

#Region "Procédure d'écriture"
    Public Function EcrireValeur(ByVal Section As String, ByVal Entree As String, ByVal Valeur As String) As Integer
        lpFileName = p_CheminFichierINI
        lpApplicationName = Section
        lpKeyName = Entree
        lpString = Valeur
        ' Returns the function's result, nonzero on success; lpFileName is set again from the
        ' stored path before each write.
        EcrireValeur = WritePrivateProfileString(lpApplicationName, lpKeyName, lpString, lpFileName)
    End Function
#End Region

End Class
