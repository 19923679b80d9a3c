''' <summary>
''' Holds the pulses, delay, channel flags and PWM indices passed between the module classes and the
''' form.
''' </summary>
Public Class GuiData
    Public port As Integer
    Public pulse1 As Integer
    Public pulse2 As Integer
    Public delay As Byte
    Public channels(3, 4) As Boolean
    Public pwm(3, 2) As Byte
    Public pwmsVisible As Boolean = False
    Public deviceName As String

    Public Sub New()

    End Sub
End Class
