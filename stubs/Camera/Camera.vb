' Stand-in camera: a plain replacement for a Pelco-D camera on a serial line. It makes a
' pseudo-terminal, links its slave end as COM<port> in the folder it runs in, prints each 7-byte
' frame it reads in hex and answers the address and version query (byte 4 = 45h).
' Usage: mono Camera.exe <port number> <address> <version text>; a camera at address 0 answers the
' query with FF alone.
Module Camera

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100

    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function
    <DllImport("libc")> Private Function read(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function

    Sub Main(ByVal args As String())
        Dim link As String = "COM" & args(0)
        Dim address As Byte = CByte(args(1))
        Dim version As String = args(2)

        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IOException("no pseudo-terminal: errno " & Marshal.GetLastWin32Error())
        End If
        Dim slaveName As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' Held open here, so that the program can close and reopen the port without a hang-up.
        Dim slave As Integer = open(slaveName, O_RDWR Or O_NOCTTY)
        Dim termios(127) As Byte
        tcgetattr(slave, termios)
        cfmakeraw(termios)
        tcsetattr(slave, 0, termios)
        File.Delete(link)
        If symlink(slaveName, link) <> 0 Then Throw New IOException("cannot link " & link)
        Console.WriteLine("camera " & address & " on " & link & " (" & slaveName & ")")

        Dim frame As New List(Of Byte)
        Dim buffer(255) As Byte
        Do
            Dim count As Integer = read(master, buffer, New IntPtr(buffer.Length)).ToInt32()
            If count <= 0 Then Exit Do
            For i As Integer = 0 To count - 1
                ' A frame starts at FF; anything before it is skipped.
                If frame.Count = 0 AndAlso buffer(i) <> &HFF Then Continue For
                frame.Add(buffer(i))
                If frame.Count = 7 Then
                    Take(master, frame.ToArray(), address, version)
                    frame.Clear()
                End If
            Next
        Loop
    End Sub

    Private Sub Take(ByVal master As Integer, ByVal frame As Byte(), ByVal address As Byte, ByVal version As String)
        Dim sum As Integer = 0
        For i As Integer = 1 To 5
            sum += frame(i)
        Next
        Console.WriteLine(BitConverter.ToString(frame).Replace("-", " ") &
                          If((sum And 255) = frame(6), "", "  checksum wrong, expected " & (sum And 255).ToString("X2")))
        If frame(3) = &H45 Then
            Dim reply As New List(Of Byte) From {&HFF}
            If address <> 0 Then
                reply.Add(address)
                reply.AddRange(Text.Encoding.ASCII.GetBytes(version))
            End If
            write(master, reply.ToArray(), New IntPtr(reply.Count))
        End If
    End Sub
End Module
