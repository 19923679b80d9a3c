' Stand-in for the light module, a device that these machines lack; it is not the module's own
' firmware. It answers the program over a pseudo-terminal the way the module answers on its serial
' port. Start it with a port name and a device code, e.g. "COM3 6": it links ./COM3 in its working
' directory to the terminal, which Mono's SerialPort opens when the program's COM Port says 3. The
' program is run with modemlines.so preloaded, which lets Mono open a pseudo-terminal as a port.
Module LightModule
    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1

    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer
    Private Declare Function poll Lib "libc" (ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr

    Sub Main(ByVal args() As String)
        Dim portName As String = args(0)
        Dim frame() As Byte = startFrame(CByte(args(1)))

        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        grantpt(master)
        unlockpt(master)
        Dim slaveName As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open and never read, so that the terminal stays up while the program has the port
        ' closed.
        open(slaveName, O_RDWR Or O_NOCTTY)
        File.Delete(portName)
        symlink(slaveName, portName)
        Console.WriteLine(portName & " -> " & slaveName)

        Do
            Select Case readByte(master, -1)
                Case 23
                    write(master, frame, New IntPtr(frame.Length))
                Case Asc("7")
                    ' The frame is what follows until the line is quiet for 100 ms.
                    Dim received As New List(Of Byte)
                    Dim b As Integer = readByte(master, 100)
                    Do While b >= 0
                        received.Add(b)
                        b = readByte(master, 100)
                    Loop

                    Dim data() As Byte = received.ToArray()
                    Dim answer As Byte = &H15
                    If accepts(frame, data) Then
                        frame = data
                        answer = &H6
                    End If
                    write(master, {answer}, New IntPtr(1))
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' The module's own settings in the program's layout: pulses 1500 and 1800, the modes &amp;H1,
    ''' &amp;H6 and &amp;HF, a delay of 5, for code 6 the levels 25 to 150, and the checksum last.
    ''' </summary>
    Private Function startFrame(ByVal code As Byte) As Byte()
        Dim frame As New List(Of Byte) From {code, &HDC, &H5, &H8, &H7, &H1, &H6, &HF, 5}
        If code = 6 Then frame.AddRange({25, 50, 75, 100, 125, 150})
        frame.Add(frame.Sum(Function(b) CInt(b)) Mod 255)
        Return frame.ToArray()
    End Function

    ''' <summary>
    ''' A frame is kept when its length, code and checksum are right and its pulses and delay lie
    ''' within the program's bounds.
    ''' </summary>
    Private Function accepts(ByVal frame() As Byte, ByVal data() As Byte) As Boolean
        If data.Length <> frame.Length OrElse data(0) <> frame(0) OrElse Not Functions.checkSumOk(data) Then Return False

        For Each pulse As Integer In {Functions.bytesToInt(data(1), data(2)), Functions.bytesToInt(data(3), data(4))}
            If pulse < Functions.MIN_PULSE OrElse pulse > Functions.MAX_PULSE Then Return False
        Next
        Return data(8) >= Functions.MIN_DELAY AndAlso data(8) <= Functions.MAX_DELAY
    End Function

    ''' <summary>
    ''' One byte from the terminal, or -1 when none comes within timeout milliseconds (-1 waits).
    ''' </summary>
    Private Function readByte(ByVal fd As Integer, ByVal timeout As Integer) As Integer
        Dim p As New PollFd With {.fd = fd, .events = POLLIN}
        Dim buf(0) As Byte
        If poll(p, 1, timeout) < 1 OrElse read(fd, buf, New IntPtr(1)).ToInt32() < 1 Then Return -1
        Return buf(0)
    End Function
End Module
