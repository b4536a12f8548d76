' Shared state: the driver list, the base driver.ini path beside the executable, and a
' time-derived seed for shuffling.
Option Explicit On 

Module mdl_variable
    Public TableauPilote As New ArrayList
    Public sChemin As String = Application.StartupPath & "\driver.ini"
    Public sCheminSortie As String = "c:\sierra\gpl\driver.ini"
    Public objTemps As DateTime = TimeOfDay
    Public lTime As Long = CLng(objTemps.Ticks * Second(Now) * System.Math.Cos(Minute(Now) / 100))

End Module
