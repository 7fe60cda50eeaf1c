' Declares the winmm sndPlaySound function through its ANSI entry point, plus nine public Boolean
' fields shared across the program.
Imports System.Runtime.InteropServices

Module soundmodule
    Public Declare Function sndPlaySound Lib "winmm.dll" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, _
   ByVal uFlags As Integer) As Integer
    Public RumoreMescola As Boolean
    Public BjSnd As Boolean
    Public Snd21 As Boolean
    Public PushSnd As Boolean
    Public BustSnd As Boolean
    Public PwSnd As Boolean
    Public DwSnd As Boolean
    Public ShufSnd As Boolean
    Public InsSnd As Boolean

End Module
