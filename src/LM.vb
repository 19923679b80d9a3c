''' <summary>
''' Contract for one module type: its names, device code, frame size, defaults, and frame sending
''' and receiving.
''' </summary>
Public Interface LM
    Function getName() As String
    Function getShort() As String
    Sub send()
    Sub received(ByVal data() As Byte)
    Function getDeviceCode() As Byte
    Function getDefaults() As GuiData
    Function getFrameSize() As Integer
End Interface
