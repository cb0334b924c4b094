' Stand-in for the framework's System.IO.Ports.SerialPort, under its name so that the scale screens' SerialPort1 takes it.
' It opens the framework's own port; where that refuses a terminal with no modem lines (Mono's Open sets DTR and RTS
' through the TIOCMGET ioctl, which a pseudo-terminal such as the scale stand-in's, stubs/Scale, answers with ENOTTY),
' it reads the terminal itself: opened without blocking, raw, what has come in taken as it stands.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Namespace Global.System.IO.Ports
    Public Class SerialPort : Inherits Component
        ''' <summary>
        ''' These libc calls are used only when the framework's port refuses to open.
        ''' </summary>
        <DllImport("libc", SetLastError:=True)> Private Shared Function open(path As String, flags As Integer) As Integer
        End Function
        <DllImport("libc", SetLastError:=True)> Private Shared Function read(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
        End Function
        <DllImport("libc")> Private Shared Function close(fd As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcflush(fd As Integer, queue As Integer) As Integer
        End Function
        <DllImport("libc")> Private Shared Function tcgetattr(fd As Integer, termios As Byte()) As Integer
        End Function
        <DllImport("libc")> Private Shared Sub cfmakeraw(termios As Byte())
        End Sub
        <DllImport("libc")> Private Shared Function tcsetattr(fd As Integer, actions As Integer, termios As Byte()) As Integer
        End Function

        ''' <summary>
        ''' Holds the framework's SerialPort, created by reflection because this class's own name
        ''' hides that type here. All calls on it are late-bound.
        ''' </summary>
        Private Port As Object
        ''' <summary>
        ''' The fallback's file descriptor, or -1. Open clears Port before setting it and Close
        ''' resets both, so only one of the two is live.
        ''' </summary>
        Private Terminal As Integer = -1

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity = Parity.None
        Public Property DataBits As Integer = 8
        Public Property StopBits As StopBits = StopBits.One
        Public Property Handshake As Handshake = Handshake.None

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Terminal >= 0 OrElse (Port IsNot Nothing AndAlso Port.IsOpen)
            End Get
        End Property

        ''' <summary>
        ''' The settings are copied to the framework port only here, so changing them after Open has
        ''' no effect. The fallback is tried only for an IOException on Unix. Any other exception
        ''' goes to the caller.
        ''' </summary>
        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            ' Parity's assembly is the one that defines the framework's port types, so this lookup
            ' finds that class and not this one.
            Port = Activator.CreateInstance(GetType(Parity).Assembly.GetType("System.IO.Ports.SerialPort"))
            Port.PortName = PortName : Port.BaudRate = BaudRate : Port.Parity = Parity
            Port.DataBits = DataBits : Port.StopBits = StopBits : Port.Handshake = Handshake
            Try
                Port.Open()
            Catch ex As IOException When Environment.OSVersion.Platform = PlatformID.Unix
                Port = Nothing
                ' Opened without blocking, so read returns at once when nothing is waiting.
                Terminal = open(PortName, &H2 Or &H100 Or &H800) ' O_RDWR, O_NOCTTY, O_NONBLOCK
                If Terminal < 0 Then Throw New IOException(ex.Message & " (" & PortName & ")")
                ' Kept as an opaque buffer with room for the platform's termios struct.
                Dim termios(255) As Byte
                tcgetattr(Terminal, termios) : cfmakeraw(termios) : tcsetattr(Terminal, 0, termios)
            End Try
        End Sub

        ''' <summary>
        ''' Reads 4096-byte chunks until read gives 0 or an error, which is what a non-blocking read
        ''' gives once the input is empty. For example, 10 waiting bytes give one read of 10, then a
        ''' read of -1, so 10 characters are returned. Bytes above 127 come back as '?' under ASCII.
        ''' </summary>
        Public Function ReadExisting() As String
            If Port IsNot Nothing Then Return Port.ReadExisting()
            If Terminal < 0 Then Throw New InvalidOperationException("The port is closed.")
            Dim got As New Text.StringBuilder, buffer(4095) As Byte
            Do
                Dim count = read(Terminal, buffer, New IntPtr(buffer.Length)).ToInt32()
                If count <= 0 Then Return got.ToString()
                got.Append(Text.Encoding.ASCII.GetString(buffer, 0, count))
            Loop
        End Function

        Public Sub DiscardInBuffer()
            ' On the fallback, queue 0 flushes input and queue 1 output.
            If Port IsNot Nothing Then Port.DiscardInBuffer() Else tcflush(Terminal, 0)
        End Sub

        Public Sub DiscardOutBuffer()
            If Port IsNot Nothing Then Port.DiscardOutBuffer() Else tcflush(Terminal, 1)
        End Sub

        ''' <summary>
        ''' On an already closed port this does nothing beyond resetting the fields.
        ''' </summary>
        Public Sub Close()
            If Port IsNot Nothing Then Port.Close()
            If Terminal >= 0 Then close(Terminal)
            Port = Nothing : Terminal = -1
        End Sub

        ''' <summary>
        ''' Closes the port whether or not disposing is True.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
