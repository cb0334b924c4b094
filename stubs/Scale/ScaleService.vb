' Stand-in for the scale that SS's scale screens read through their SerialPort1: a pseudo-terminal pair on this machine,
' whose terminal end (linked at the path given, the port that SS's setup names) sends the weight over and over as the
' scale's indicator does: "=" and the weight in kilograms, digits right to left when asked (the setup's IsRightToLeft).
' Each line typed on its standard input is the new weight.
' usage: mono out/ScaleService.exe [link, /tmp/welvotro-scale] [weight, 12.34] [rtl]
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports System.Threading

Module ScaleService
    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function grantpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function unlockpt(fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function ptsname(fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function tcgetattr(fd As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(termios As Byte())
    End Sub
    <DllImport("libc", SetLastError:=True)> Private Function tcsetattr(fd As Integer, actions As Integer, termios As Byte()) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function write(fd As Integer, buffer As Byte(), count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Private Function symlink(target As String, link As String) As Integer
    End Function
    <DllImport("libc")> Private Function unlink(path As String) As Integer
    End Function

    Private Weight As Decimal

    Sub Main(args As String())
        Dim link = If(args.Length > 0, args(0), "/tmp/welvotro-scale")
        Weight = If(args.Length > 1, Decimal.Parse(args(1), CultureInfo.InvariantCulture), 12.34D)
        Dim rtl = args.Length > 2 AndAlso args(2) = "rtl"
        Const O_RDWR = 2, O_NOCTTY = &H100
        Dim master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then Throw New IO.IOException("no pseudo-terminal: " & Marshal.GetLastWin32Error())
        ' Raw, as a serial line: set on the master, the terminal end takes it (no echo, no line editing).
        Dim termios(255) As Byte
        tcgetattr(master, termios) : cfmakeraw(termios) : tcsetattr(master, 0, termios)
        Dim terminal = Marshal.PtrToStringAnsi(ptsname(master))
        unlink(link)
        If symlink(terminal, link) <> 0 Then Throw New IO.IOException("can't link " & link)
        Console.WriteLine(link & " -> " & terminal)
        Dim reader As New Thread(Sub()
                                     Do
                                         Dim line = Console.ReadLine()
                                         If line Is Nothing Then Exit Do
                                         Dim value As Decimal
                                         If Decimal.TryParse(line.Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, value) Then Weight = value
                                     Loop
                                 End Sub) With {.IsBackground = True}
        reader.Start()
        Do
            Dim shown = Weight.ToString("0000.00", CultureInfo.InvariantCulture)
            If rtl Then shown = StrReverse(shown)
            Dim frame = Text.Encoding.ASCII.GetBytes("=" & shown)
            write(master, frame, New IntPtr(frame.Length))
            Thread.Sleep(200)
        Loop
    End Sub
End Module
