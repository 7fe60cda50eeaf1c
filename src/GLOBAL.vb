''' <summary>
''' Shared constants for card face state, card size in pixels, and the rank label offset used by
''' Carta.
''' </summary>
Module [GLOBAL]
    Public Const FACEDOWN As Short = 0
    Public Const FACEUP As Short = 1
    Public Const CARDWIDTH As Short = 71                  ' larghezza carta
    Public Const CARDHEIGHT As Short = 96                  ' altezza carta
    Public Const OFFSET As Short = 16
End Module
