''' <summary>
''' Maps a module version byte to a long display name, a short code and a support flag, and each
''' function returns by assigning to its own name. None of them reads instance state, so they can be
''' called in any order on any instance. Versions 1 to 5 are known, and 4 is the small variant of
''' the second module. Any other byte yields "Unknown", and isSupported is true only for 4.
''' </summary>
Public Class LMVersion
    Public Function getNameFromVersion(ByVal Version As Byte) As String
        Select Case Version
            Case 1
                getNameFromVersion = "Light Module 1"
            Case 2
                getNameFromVersion = "Light Module 2"
            Case 3
                getNameFromVersion = "Light Module 3"
            Case 4
                getNameFromVersion = "Light Module 2-Small"
            Case 5
                getNameFromVersion = "Light Module 4"
            Case Else
                getNameFromVersion = "Unknown"
        End Select
    End Function

    Public Function getShortNameFromVersion(ByVal Version As Byte) As String
        Select Case Version
            Case 1
                getShortNameFromVersion = "LM1"
            Case 2
                getShortNameFromVersion = "LM2"
            Case 3
                getShortNameFromVersion = "LM3"
            Case 4
                getShortNameFromVersion = "LM2-S"
            Case 5
                getShortNameFromVersion = "LM4"
            Case Else
                getShortNameFromVersion = "Unknown"
        End Select
    End Function

    Public Function isSupported(ByVal Version As Byte) As Boolean
        isSupported = False
        Select Case Version
            Case 4
                isSupported = True
        End Select
    End Function
End Class
