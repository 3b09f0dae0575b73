' Device stand-in: plays the motor/turntable controller that this machine lacks. It opens a
' pseudo-terminal, links its terminal side at a serial port name, prints each byte that the program
' sends with the seconds since it started, and sends each line typed on its standard input.
Public Class SerialDevice
    Implements IDisposable

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal fd As Integer) As IntPtr
    Private Declare Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios As Byte()) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal termios As Byte())
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal action As Integer, ByVal termios As Byte()) As Integer
    Private Declare Function symlink Lib "libc" (ByVal target As String, ByVal link As String) As Integer

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    Private ReadOnly master As Integer
    Private ReadOnly terminal As Integer
    Private ReadOnly clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private ReadOnly bytesIn As New Text.StringBuilder
    Public ReadOnly PortName As String

    Public Sub New(ByVal portName As String)
        Me.PortName = portName
        master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IO.IOException("No pseudo-terminal")
        End If
        Dim terminalName As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open so that the line stays up while the program closes and reopens the port.
        terminal = open(terminalName, O_RDWR Or O_NOCTTY)
        ' A raw line, as a serial port is: no echo, and bytes pass as they are.
        Dim termios(63) As Byte
        tcgetattr(terminal, termios)
        cfmakeraw(termios)
        tcsetattr(terminal, 0, termios)
        If IO.File.Exists(portName) Then
            If (IO.File.GetAttributes(portName) And IO.FileAttributes.ReparsePoint) = 0 Then
                Throw New IO.IOException(portName & " exists and is not a symbolic link")
            End If
            IO.File.Delete(portName)
        End If
        If symlink(terminalName, portName) <> 0 Then Throw New IO.IOException("Cannot link " & portName)
        Dim reader As New Threading.Thread(AddressOf ReadBytes)
        reader.IsBackground = True
        reader.Start()
    End Sub

    ' Every byte that the program has sent so far.
    Public ReadOnly Property Received As String
        Get
            SyncLock bytesIn
                Return bytesIn.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Send(ByVal line As String)
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(line)
        write(master, bytes, New IntPtr(bytes.Length))
    End Sub

    Private Sub ReadBytes()
        Dim buffer(0) As Byte
        ' read fails once the terminal side is closed here and in the program; the master closes only
        ' then, so that no later device gets its number while this thread still reads it.
        Do While read(master, buffer, New IntPtr(1)).ToInt64() = 1
            SyncLock bytesIn
                bytesIn.Append(ChrW(buffer(0)))
            End SyncLock
            Console.WriteLine("{0,8:0.00} s  {1}", clock.Elapsed.TotalSeconds, ChrW(buffer(0)))
        Loop
        close(master)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(PortName)
        close(terminal)
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Using device As New SerialDevice(If(args.Length > 0, args(0), "/dev/ttyUSB0"))
            Console.WriteLine("Device stand-in on {0}; each line typed here is sent to the program.", device.PortName)
            Dim line As String = Console.ReadLine()
            Do While line IsNot Nothing
                device.Send(line)
                line = Console.ReadLine()
            Loop
        End Using
    End Sub
End Class
