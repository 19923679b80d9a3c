''' <summary>
''' Plain holder for one module's settings; mode has indices 0–3 by 0–4, so twenty flags.
''' </summary>
Public Class LMSettings
    Public version As Byte
    Public pulse1 As UInt16
    Public pulse2 As UInt16
    Public delay As Byte
    Public mode(3, 4) As Boolean
End Class
