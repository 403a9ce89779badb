Option Explicit On
Option Strict On
Imports System.Math
Imports System.Threading

Public Class Form1

    ' commands are 1 to 7
    ' command 1 is always FF
    ' command 2 is cam number
    ' command 3 is a variable
    ' command 4 is a variable
    ' command 5 is a variable
    ' command 6 is a variable 
    ' command 7 is the checksum
    '       this is the sum of commands 2 to 6 AND FF

    Public Command(7) As Integer
    ''' <summary>
    ''' OSDMode skips the 500 ms hold on the arrow buttons and changes the iris captions. SetPattern
    ''' chooses which pattern command the next click sends.
    ''' </summary>
    Public OSDMode, SetPattern As Boolean


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OSDMode = False
        SetPattern = False
        ResetCOMport()
    End Sub


    ''' <summary>
    ''' Builds and writes one 7-byte frame from Command(1) to Command(7); Command(0) is never used.
    ''' Example: camera 1, pan left at speed 32 gives 1+0+4+32+0 = 37, so the frame is FF 01 00 04
    ''' 20 00 25. Any exception is swallowed, so a closed port or a non-numeric address sends
    ''' nothing and shows nothing.
    ''' </summary>
    Public Sub SendCommand()
        Try
            Dim CheckSum, J As Integer

            CheckSum = 0
            Command(1) = 255
            Command(2) = CInt(TextBox_CamNumber.Text)

            For J = 2 To 6
                CheckSum += Command(J)
            Next
            ' Keeps only the low byte, e.g. a sum of 300 gives 44.
            CheckSum = CheckSum And 255
            Command(7) = CheckSum


            For J = 1 To 7
                ' Each value goes out as one character. The port encoding set in ResetCOMport
                ' (code page 1252, single-byte) decides which byte is written.
                SerialPort1.Write(Chr(Command(J)))
            Next

        Catch ex As Exception
        End Try

    End Sub


    Public Sub ReadPort()

    End Sub

    

    Private Sub Button_LEFT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_LEFT.Click
        '   SEND   variable speed pan left
        ''hex "Send “FF 01 00 04 xx 00 ck”, in which xx is pan speed, is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command turns the          camera camera to the left at a variable speed. "

        Command(3) = 0
        Command(4) = 4
        Command(5) = TrackBar_Speed.Value
        Command(6) = 0
        SendCommand()
        ' In OSD mode the stop follows the move at once. Otherwise the camera moves for about 500
        ' ms with the form blocked.
        If Not OSDMode Then
            Thread.Sleep(500)
        End If
        SendStop()

    End Sub

    Private Sub Button_RIGHT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RIGHT.Click
        '   SEND   variable speed pan right
        ''Send “FF 01 00 02 xx 00 ck”, in which xx is pan speed, in which sum of all command bytes except the first byte (FF),and the last one is check sum. This command turns the camera to the right at a variable speed. "

        Command(3) = 0
        Command(4) = 2
        Command(5) = TrackBar_Speed.Value
        Command(6) = 0
        SendCommand()
        If Not OSDMode Then
            Thread.Sleep(500)
        End If
        SendStop()

    End Sub
    ''' <summary>
    ''' Zero in bytes 3 to 6 halts motion. For camera 1 this is FF 01 00 00 00 00 01.
    ''' </summary>
    Private Sub SendStop()
        Command(3) = 0
        Command(4) = 0
        Command(5) = 0
        Command(6) = 0
        SendCommand()
    End Sub


    Private Sub Button_UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_UP.Click
        '   SEND   variable speed Tilt UP
        ''Send “FF 01 00 08 00 xx ck”, in which xx is tilt speed, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command turns the camera up at a variable speed. “

        Command(3) = 0
        ' Tilt commands carry the speed in byte 6; pan commands carry it in byte 5.
        Command(4) = 8
        Command(6) = TrackBar_Speed.Value
        Command(5) = 0
        SendCommand()
        If Not OSDMode Then
            Thread.Sleep(500)
        End If
        SendStop()

    End Sub

    Private Sub Button_DOWN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DOWN.Click
        '   SEND   variable speed Tilt DOWN
        ''"hex "Send “FF 01 00 10 00 xx ck”, in which xx is tilt speed, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command turns the camera down at a variable speed. "


        Command(3) = 0
        Command(4) = 16
        Command(6) = TrackBar_Speed.Value
        Command(5) = 0
        SendCommand()
        If Not OSDMode Then
            Thread.Sleep(500)
        End If
        SendStop()

    End Sub

    ''' <summary>
    ''' Resends zoom every 100 ms while any mouse button is down. DoEvents keeps the form painting
    ''' during the loop.
    ''' </summary>
    Private Sub Button_ZoomIN_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZoomIN.MouseDown
        '   SEND    start camera zoom IN

        ''  hex "Send “FF 01 00 20 00 00 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command initiates a camera zoom-in action. "

        Do
            Command(3) = 0
            Command(4) = 32
            Command(5) = 0
            Command(6) = 0
            SendCommand()
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(100)
        Loop While Control.MouseButtons <> MouseButtons.None
        SendStop()

    End Sub

    Private Sub Button_ZoomOUT_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ZoomOUT.MouseDown
        '   SEND    start camera zoom OUT
        '' "Send “FF 01 00 40 00 00 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command initiates a camera zoom-out action."


        Do
            Command(3) = 0
            Command(4) = 64
            Command(5) = 0
            Command(6) = 0
            SendCommand()
            System.Windows.Forms.Application.DoEvents()
            Thread.Sleep(100)
        Loop While Control.MouseButtons <> MouseButtons.None
        SendStop()
    End Sub

    ''' <summary>
    ''' Opening sends the same bytes as the SET preset buttons, with preset number &amp;H5F. Leaving
    ''' OSD mode sends nothing to the camera; only the flag and captions change.
    ''' </summary>
    Private Sub Button_OSDMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OSDMenu.Click
        If Not OSDMode Then
            OSDMode = True

            ' open OSD Menu

            Command(3) = 0
            Command(4) = 3
            Command(5) = 0
            Command(6) = &H5F
            SendCommand()
            SendStop()

            Button_OSDMenu.Text = "Click for CAMERA Mode"
            ' The iris buttons still send iris open and close under these captions.
            Button_IrisOpen.Text = "Select"
            Button_IrisClose.Text = "Back..."

        Else
            OSDMode = False

            Button_OSDMenu.Text = "Click for OSD Mode"
            Button_IrisOpen.Text = "Iris OPEN"
            Button_IrisClose.Text = "Iris CLOSE"
        End If
    End Sub

    Private Sub Button_IrisOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IrisOpen.Click
        '   SEND   camera iris open
        '' "hex "Send “FF 01 02 00 00 00 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically increase the iris. "


        Command(3) = 2
        Command(4) = 0
        Command(5) = 0
        Command(6) = 0
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_IrisClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_IrisClose.Click
        '   SEND   camera iris Close
        ''"hex "Send “FF 01 01 00 00 00 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically decrease the iris. "

        Command(3) = 1
        Command(4) = 0
        Command(5) = 0
        Command(6) = 0
        SendCommand()
        SendStop()

    End Sub


    ''' <summary>
    ''' Byte 4 = 7 recalls a preset and byte 4 = 3 stores one. Byte 6 is the preset number.
    ''' </summary>
    Private Sub Button_GoP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP1.Click
        '   SEND   go present 01
        ''"hex "Send “FF 01 00 07 00 01 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically call preset 01"

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 1
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_GoP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP2.Click
        '   SEND   go present
        ''"hex "Send “FF 01 00 07 00 02 ck”, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically call preset 02"

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 2
        SendCommand()
        SendStop()
    End Sub

    Private Sub Button_GoP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP3.Click
        '   SEND   go present

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 3
        SendCommand()
        SendStop()
    End Sub

    Private Sub Button_GoP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP4.Click
        '   SEND   go present

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 4
        SendCommand()
        SendStop()
    End Sub

    Private Sub Button_GoP5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP5.Click
        '   SEND   go present

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 5
        SendCommand()
        SendStop()
    End Sub

    Private Sub Button_GoP6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoP6.Click
        '   SEND   go present

        ' go present

        Command(3) = 0
        Command(4) = 7
        Command(5) = 0
        Command(6) = 6
        SendCommand()
        SendStop()
    End Sub

    Private Sub Button_SetP1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP1.Click
        '   SEND   set present 1
        '' "hex "Send FF 01 00 03 00 01 ck, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically keep the current point preset to 01"a preset position

        ' set preset 1
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 1
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_SetP2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP2.Click
        '   SEND   set present 2
        '' "hex "Send FF 01 00 03 00 02 ck, that is the sum of all command bytes except the first byte (FF), and the last one is check sum. This command makes the camera automatically keep the current point preset to 02"a preset position

        ' set preset 2
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 2
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_SetP3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP3.Click
        '   SEND   set present 3
 
        ' set preset 3
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 3
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_SetP4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP4.Click
        '   SEND   set present 4
      
        ' set preset 4
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 4
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_SetP5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP5.Click
        '   SEND   set present 5
      
        ' set preset 5
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 5
        SendCommand()
        SendStop()

    End Sub

    Private Sub Button_SetP6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetP6.Click
        '   SEND   set present 6
 
        ' set preset 6
        Command(3) = 0
        Command(4) = 3
        Command(5) = 0
        Command(6) = 6
        SendCommand()
        SendStop()

    End Sub


    Private Sub Button_ResetCOMport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ResetCOMport.Click
        ResetCOMport()
    End Sub

    Public Sub ResetCOMport()
        Dim CamAddress, CamVersion, AllChar, BuildVersion As String

        '  set window title
        Try
            ' My.Application.Deployment throws when the program is not network-deployed. The title
            ' then keeps its designer text.
            Me.Text = "Pelco-D Controller    Build: " & My.Application.Deployment.CurrentVersion.ToString
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        ' socket balls  grrrr

        Try

            ' Closes any open port before the settings change; the button shows blue during the
            ' one-second pause.
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
                Button_ResetCOMport.BackColor = Color.Blue
                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(1000)
                System.Windows.Forms.Application.DoEvents()
            End If

            ' E.g. "10" gives COM10.
            SerialPort1.PortName = "COM" & TextBox_ComPort.Text
            SerialPort1.BaudRate = 9600                      ' need this speed for different manufactureers
            SerialPort1.Parity = IO.Ports.Parity.None
            SerialPort1.DataBits = 8
            SerialPort1.StopBits = IO.Ports.StopBits.One
            ' A single-byte code page, so each character written in SendCommand or read back by
            ' ReadExisting stands for one byte.
            SerialPort1.Encoding = System.Text.Encoding.GetEncoding(1252)
            SerialPort1.Open()

        Catch oh As Exception
            Button_ResetCOMport.BackColor = Color.Red
            MessageBox.Show("Got a Doh! when connecting to port  COM" & TextBox_ComPort.Text)
            ' On failure the button turns red and the version query is skipped.
            Exit Sub
        End Try
        ' don't need this - no address yet, so can't read end user camera's version number 
        ' ... fudged it :-(
        '   read camera version number                             

        ' i.e. reads a string with less than 500ms   add 500ms waiting for camera to start up

        ' get version and camera address
        Command(3) = 0
        ' Asks the camera for its address and version. Only what arrives within 500 ms is read;
        ' later bytes stay in the buffer for the next read.
        Command(4) = &H45
        Command(5) = 0
        Command(6) = 0
        SendCommand()
        SendStop()
        Thread.Sleep(500)
        AllChar = SerialPort1.ReadExisting         ' string - should be bytes

        BuildVersion = ""

        If Len(AllChar) > 1 Then
            ' The expected reply has the address as its second character and the version text from
            ' the third character on. A shorter reply leaves the title as it is.
            CamAddress = CStr(Asc(Mid$(AllChar, 2, 1)))   ' camera address
            CamVersion = Mid$(AllChar, 3)           ' version

            '  get version number and revert back to 0.1.0.1
            Try
                BuildVersion = My.Application.Deployment.CurrentVersion.ToString
            Catch rt As Exception
                BuildVersion = "0.1.0.1"
            End Try
            Me.Text = "Pelco-D Controller    Build: " & BuildVersion & "    Camera Addr: " & CamAddress & "  " & CamVersion
            System.Windows.Forms.Application.DoEvents()
        End If

        AllChar = ""
        ' Lime means the port opened, whether or not the camera answered.
        Button_ResetCOMport.BackColor = Color.Lime

    End Sub

    Private Sub TextBox_CamNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_CamNumber.TextChanged
        Dim CamAddress As Double
        ' Val gives 0 for empty or non-numeric text, so clearing the box already shows the
        ' warning. This only warns; SendCommand still uses whatever text is there.
        CamAddress = Val(TextBox_CamNumber.Text)
        If CamAddress < 1 Then
            MsgBox("Camera address should be between 1 to 128")
        ElseIf CamAddress > 128 Then
            MsgBox("Camera address should be between 1 to 128")
        End If

    End Sub

    ''' <summary>
    ''' No stop frame follows this command.
    ''' </summary>
    Private Sub Button_RebootCamera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RebootCamera.Click
        Command(3) = 0
        Command(4) = &HF
        Command(5) = 0
        Command(6) = 0
        SendCommand()
    End Sub

    
    ''' <summary>
    ''' Drag control for the oval. While any mouse button is held, the cursor's offset from the oval
    ''' centre sets both the direction and the speed. With the 500x500 oval, the centre is 250,250
    ''' inside the shape. The cursor position is taken as relative to the oval's top-left corner.
    ''' </summary>
    Private Sub OvalShape_Coords_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OvalShape_Coords.MouseDown
        '' This is all for the oval area on the form

        Dim X1, Y1, X2, Y2, CX1, CY1, w, h, lx, ly, LinePointX, LinePointY, Radius As Integer
        Dim Angle, angleInDegrees As Single
        Dim MousePosition1, MousePosition2 As System.Drawing.Point

        ' get size and location of oval

        X1 = OvalShape_Coords.Location.X    ' shape location
        Y1 = OvalShape_Coords.Location.Y   ' shape location
        w = OvalShape_Coords.Size.Width
        h = OvalShape_Coords.Size.Height
        ' get centre
        CX1 = CInt(X1 + (w / 2))
        CY1 = CInt(Y1 + (h / 2))

        Dim container As New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        container.Parent = Me
        Dim oneLine As New Microsoft.VisualBasic.PowerPacks.LineShape()
        oneLine.Parent = container

        Do
            ' get mouse position relative to the oval
            MousePosition1 = OvalShape_Coords.PointToClient(System.Windows.Forms.Cursor.Position)
            X2 = MousePosition1.X
            Y2 = MousePosition1.Y

            LinePointY = CInt(Y2 - (h / 2))
            LinePointX = CInt(X2 - (w / 2))

            Radius = CInt(Sqrt((Abs((LinePointX * LinePointX))) _
                + (Abs((LinePointY * LinePointY)))))

            ' Angle 0 means the cursor is straight left of the centre. For X < 0, Atan gives -90
            ' to 90 degrees, and adding PI for X >= 0 gives 90 to 270, so the angle spans -90 to
            ' 270. At X = 0, Y/0 is an infinity, so straight up gives 90 and straight down gives
            ' 270. At the exact centre, 0/0 is NaN, no Case matches, and nothing is sent.
            Angle = CSng(Math.Atan(LinePointY / LinePointX))   ' rads
            If LinePointX >= 0 Then
                Angle = CSng(Math.PI + Angle)
            End If
            angleInDegrees = CSng(Angle * (180 / Math.PI))


            ' get line end points             - note Y is inverted
            Dim LineLength As Integer = CInt(w / 2 - 4)

            ' With w = 500, LineLength is 246. Speed is Int(Radius / 246 * 63), so a radius of 123
            ' gives 31. Like the drawn line, which stops at 246 pixels, speed stops at 63.
            If Radius >= LineLength Then
                lx = CInt((w / 2) - (Cos(Angle) * LineLength))
                ly = CInt((h / 2) - (Sin(Angle) * LineLength))

                lx += X1            ' move line to suit the Oval orientation on the form
                ly += Y1
            Else
                lx = X2 + X1
                ly = Y2 + Y1
            End If

            ' get speed for pan and tilt commands
            ' from distance between mouse and centre of oval
            '     0 = slowest speed
            ' 63 = highest speed

            Dim Speed As Integer = Min(63, CInt(Int(Radius / LineLength * 63)))

            ' create line from centre of oval to new end point of mouse

            oneLine.StartPoint = New System.Drawing.Point(CX1, CY1)
            oneLine.EndPoint = New System.Drawing.Point(lx, ly)

            System.Windows.Forms.Application.DoEvents()


            Dim XL As Integer = X2
            Dim YL As Integer = Y2

            ' Resends the same command every 100 ms until the cursor moves or the button is
            ' released. The outer loop then recomputes the angle and speed. This loop runs at
            ' least once, so every outer pass sends a command.
            Do
                '   get mouse location and 'translate' to oval shape location on form
                MousePosition2 = OvalShape_Coords.PointToClient(System.Windows.Forms.Cursor.Position)
                X2 = MousePosition2.X
                Y2 = MousePosition2.Y

                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(100)               ' automatic repeat speed

                ' Screen Y grows downward, so negative angles are below-left. &HC is up+left, &HA
                ' is up+right, &H12 is down+right and &H14 is down+left. Case ranges share their
                ' end values, so the first listed Case takes a boundary angle, e.g. exactly 22.5
                ' is left.
                Select Case angleInDegrees      '  don't ask - it works!

                    ' Both pan byte 5 and tilt byte 6 carry Speed for every direction.
                    Case -22.5 To 22.5
                        Command(3) = 0
                        Command(4) = &H4     ' left
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 22.5 To 67.5
                        Command(3) = 0
                        Command(4) = &HC
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 67.5 To 112.5
                        Command(3) = 0
                        Command(4) = &H8     ' up
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 112.5 To 157.5
                        Command(3) = 0
                        Command(4) = &HA
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 157.5 To 202.5
                        Command(3) = 0
                        Command(4) = &H2    ' right
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 202.5 To 247.5
                        Command(3) = 0
                        Command(4) = &H12
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case 247.5 To 360
                        Command(3) = 0
                        Command(4) = &H10   ' down
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case -90 To -67.5
                        Command(3) = 0
                        Command(4) = &H10   ' down
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()
                    Case -67.5 To -22.5
                        Command(3) = 0
                        Command(4) = &H14  
                        Command(5) = Speed
                        Command(6) = Speed
                        SendCommand()

                End Select

            Loop While X2 = XL And Y2 = YL And Control.MouseButtons <> MouseButtons.None

        Loop While Control.MouseButtons <> MouseButtons.None

        'This disposes the Line Shape and its container.
        oneLine.Dispose()
        container.Dispose()

        ' Sent once after the button is released, so the camera stops when the drag ends.
        SendStop()

    End Sub

    Private Sub Button_GoPattern1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GoPattern1.Click
        Command(3) = 0
        Command(4) = &H23
        Command(5) = 0
        Command(6) = 0
        SendCommand()
    End Sub

    Private Sub Button_SetPattern1Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SetPattern1Start.Click

        ' First click sends &H1F to start recording pattern 1, the next sends &H21 to end it. &H23
        ' runs it.
        Select Case SetPattern
            Case False          ' pattern start

                SetPattern = True
                Command(3) = 0
                Command(4) = &H1F
                Command(5) = 0
                Command(6) = 0
                SendCommand()
                Button_SetPattern1Start.Text = "END Pattern1"
            Case True
                SetPattern = False      ' pattern end
                Command(3) = 0
                Command(4) = &H21
                Command(5) = 0
                Command(6) = 0
                SendCommand()
                Button_SetPattern1Start.Text = "SET Pattern1"
        End Select


    End Sub
End Class
