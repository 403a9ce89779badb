''' <summary>
''' Each job of the form, run through a real Form1 on a real serial port, with the stand-in camera
''' at address 1 on COM10 in the test's folder.
''' </summary>
Public Class FormJobs
    Implements IDisposable

    ''' <summary>
    ''' Checksum is the low byte of bytes 1 to 5: 01+00+00+00+00 = 01.
    ''' </summary>
    Private Const StopFrame As String = "FF 01 00 00 00 00 01"
    ''' <summary>
    ''' Declared before form, so the camera has made its COM10 link before Form1 is built and shown.
    ''' </summary>
    Private ReadOnly camera As New CameraRun(10, 1, "V1.0")
    Private ReadOnly form As New Form1()
    Private ReadOnly startFrames As String()
    Private ReadOnly messages As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 100}

    Public Sub New()
        ' Started before Show, so message boxes raised while the form loads are closed too.
        closer.Start()
        form.Show()
        ' Opening the form gives two frames, the query and a stop.
        startFrames = camera.Take(2)
    End Sub

    ''' <summary>
    ''' The form goes before the camera, so its port is closed while the other end is still there.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        form.Dispose()
        camera.Dispose()
    End Sub

    ' A message box is modal: this timer ticks inside its loop, keeps its text and closes it.
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        ' The list is copied because closing a box changes Application.OpenForms. Boxes are
        ' matched by type name, and their text is read by reflection from a non-public field.
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
            messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)))
            box.Close()
        Next
    End Sub

    ''' <summary>Clicks a button and gives how long the form took to come back, in ms.</summary>
    Private Function Click(ByVal name As String) As Long
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' PerformClick runs the click handler on this thread, so the time measured is how long the
        ' handler held the form.
        CType(form.Controls(name), Button).PerformClick()
        Return watch.ElapsedMilliseconds
    End Function

    ''' <summary>A mouse press with no button held, so that a hold loop runs once.</summary>
    Private Shared Sub Press(ByVal target As Control, ByVal x As Integer, ByVal y As Integer)
        ' Reflection calls the protected OnMouseDown, so the form's MouseDown handlers run as for
        ' a real press without any window message.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(target, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>Presses in the oval dx, dy from its centre (552, 340 on the form), the cursor there.</summary>
    Private Sub Drag(ByVal dx As Integer, ByVal dy As Integer)
        ' The event point and the cursor are set to the same place, so the result is the same
        ' whichever one the form reads.
        Cursor.Position = form.PointToScreen(New Point(552 + dx, 340 + dy))
        Press(form, 552 + dx, 340 + dy)
    End Sub

    Private Function Captions() As String()
        Return {form.Controls("Button_OSDMenu").Text, form.Controls("Button_IrisOpen").Text, form.Controls("Button_IrisClose").Text}
    End Function

    <Fact> Public Sub StartAsksTheCameraForItsAddressAndVersion()
        ' The query's checksum is 01+00+45+00+00 = 46.
        Assert.Equal({"FF 01 00 45 00 00 46", StopFrame}, startFrames)
        Assert.Equal("Pelco-D Controller    Build: 0.1.0.1    Camera Addr: 1  V1.0", form.Text)
        Assert.Equal(Color.Lime, form.Controls("Button_ResetCOMport").BackColor)
    End Sub

    <Fact> Public Sub ResetCommunicationsReopensOnTheNewPort()
        Using other As New CameraRun(11, 2, "V2.0")
            Dim button As Control = form.Controls("Button_ResetCOMport")
            Dim colours As New List(Of Color)
            ' A Windows Forms timer ticks only while messages are pumped, so colours fills only if
            ' the reset lets the message loop run.
            Using watch As New Timer With {.Interval = 50}
                AddHandler watch.Tick, Sub() colours.Add(button.BackColor)
                watch.Start()
                form.Controls("TextBox_ComPort").Text = "11"
                Click("Button_ResetCOMport")
            End Using
            Assert.Contains(Color.Blue, colours)
            Assert.Equal(Color.Lime, button.BackColor)
            Assert.Equal({"FF 01 00 45 00 00 46", StopFrame}, other.Take(2))
            ' Take(0) just waits 200 ms, so any frame sent on the old port would show here.
            Assert.Empty(camera.Take(0))
            Assert.EndsWith("Camera Addr: 2  V2.0", form.Text)
            ' A camera that answers with FF alone.
            Using oneByte As New CameraRun(12, 0, "V0")
                form.Controls("TextBox_ComPort").Text = "12"
                Click("Button_ResetCOMport")
                Assert.Equal({"FF 01 00 45 00 00 46", StopFrame}, oneByte.Take(2))
                Assert.Equal(Color.Lime, button.BackColor)
            End Using
        End Using
    End Sub

    <Fact> Public Sub ResetCommunicationsOnAMissingPortTurnsRedAndSendsNothing()
        form.Controls("TextBox_ComPort").Text = "99"
        Click("Button_ResetCOMport")
        Assert.Equal(Color.Red, form.Controls("Button_ResetCOMport").BackColor)
        ' The text, double space included, is compared exactly.
        Assert.Equal({"Got a Doh! when connecting to port  COM99"}, messages)
        Click("Button_IrisOpen")
        ' After the failed reset, nothing reaches the camera on COM10.
        Assert.Empty(camera.Take(0))
    End Sub

    <Fact> Public Sub PanAndTiltCarryTheTrackBarSpeedAndStopAfterHalfASecond()
        ' Pan carries the speed in byte 5, tilt in byte 6.
        For Each arrow As String() In {New String() {"Button_LEFT", "32", "FF 01 00 04 20 00 25"},
                                       New String() {"Button_RIGHT", "63", "FF 01 00 02 3F 00 42"},
                                       New String() {"Button_UP", "32", "FF 01 00 08 00 20 29"},
                                       New String() {"Button_DOWN", "63", "FF 01 00 10 00 3F 50"}}
            CType(form.Controls("TrackBar_Speed"), TrackBar).Value = CInt(arrow(1))
            ' Each arrow holds about half a second before sending the stop, so the click takes at
            ' least 450 ms.
            Assert.InRange(Click(arrow(0)), 450, 2000)
            Assert.Equal({arrow(2), StopFrame}, camera.Take(2))
        Next
    End Sub

    <Fact> Public Sub ZoomIsSentWhileHeldThenStopped()
        Press(form.Controls("Button_ZoomIN"), 5, 5)
        Press(form.Controls("Button_ZoomOUT"), 5, 5)
        Assert.Equal({"FF 01 00 20 00 00 21", StopFrame, "FF 01 00 40 00 00 41", StopFrame}, camera.Take(4))
    End Sub

    <Fact> Public Sub IrisOpensAndCloses()
        Click("Button_IrisOpen")
        Click("Button_IrisClose")
        Assert.Equal({"FF 01 02 00 00 00 03", StopFrame, "FF 01 01 00 00 00 02", StopFrame}, camera.Take(4))
    End Sub

    <Fact> Public Sub PresetButtonsGoToAndSetTheirOwnPreset()
        Dim expected As New List(Of String)
        For preset As Integer = 1 To 6
            Click("Button_GoP" & preset)
            Click("Button_SetP" & preset)
            ' Go-to uses command 07, so the checksum is 01+07+preset = 8+preset. Set uses 03,
            ' giving 4+preset. Preset 6 gives FF 01 00 07 00 06 0E.
            expected.AddRange({String.Format("FF 01 00 07 00 {0:X2} {1:X2}", preset, 8 + preset), StopFrame,
                               String.Format("FF 01 00 03 00 {0:X2} {1:X2}", preset, 4 + preset), StopFrame})
        Next
        ' 6 presets × 2 buttons × 2 frames = 24.
        Assert.Equal(expected, camera.Take(24))
    End Sub

    <Fact> Public Sub OsdModeOpensTheMenuAndDropsTheHold()
        Click("Button_OSDMenu")
        ' This is a set frame (command 03) with data 5F: 01+03+5F = 63.
        Assert.Equal({"FF 01 00 03 00 5F 63", StopFrame}, camera.Take(2))
        Assert.Equal({"Click for CAMERA Mode", "Select", "Back..."}, Captions())
        For Each arrow As String In {"Button_LEFT", "Button_RIGHT", "Button_UP", "Button_DOWN"}
            ' In OSD mode the arrows return within 300 ms, since there is no half-second hold.
            Assert.InRange(Click(arrow), 0, 300)
        Next
        ' Although relabelled Select and Back, these buttons still send the iris frames.
        Click("Button_IrisOpen")
        Click("Button_IrisClose")
        Assert.Equal({"FF 01 00 04 20 00 25", StopFrame, "FF 01 00 02 20 00 23", StopFrame,
                      "FF 01 00 08 00 20 29", StopFrame, "FF 01 00 10 00 20 31", StopFrame,
                      "FF 01 02 00 00 00 03", StopFrame, "FF 01 01 00 00 00 02", StopFrame}, camera.Take(12))
        Click("Button_OSDMenu")
        ' Leaving OSD mode sends no frame.
        Assert.Empty(camera.Take(0))
        Assert.Equal({"Click for OSD Mode", "Iris OPEN", "Iris CLOSE"}, Captions())
    End Sub

    <Fact> Public Sub RebootSendsNoStop()
        Click("Button_RebootCamera")
        ' Take(1) still waits 200 ms more, so a stop sent after the reboot would make the arrays
        ' differ.
        Assert.Equal({"FF 01 00 0F 00 00 10"}, camera.Take(1))
    End Sub

    <Fact> Public Sub Pattern1StartsEndsAndRuns()
        Click("Button_SetPattern1Start")
        ' Pattern start is command 1F (checksum 01+1F = 20), end is 21, and run is 23.
        Assert.Equal({"FF 01 00 1F 00 00 20"}, camera.Take(1))
        Assert.Equal("END Pattern1", form.Controls("Button_SetPattern1Start").Text)
        Click("Button_SetPattern1Start")
        Assert.Equal({"FF 01 00 21 00 00 22"}, camera.Take(1))
        Assert.Equal("SET Pattern1", form.Controls("Button_SetPattern1Start").Text)
        Click("Button_GoPattern1")
        Assert.Equal({"FF 01 00 23 00 00 24"}, camera.Take(1))
    End Sub

    <Fact> Public Sub DragInTheOvalSendsDirectionAndSpeedThenStops()
        Drag(123, 0)
        ' 123 px to the right gives pan right (02) with both speeds 1F: 01+02+1F+1F = 41.
        Assert.Equal({"FF 01 00 02 1F 1F 41", StopFrame}, camera.Take(2))
    End Sub

    <Fact> Public Sub DragDirectionFollowsTheCursorAboutTheCentre()
        ' Screen y grows downward, so -100 is up. The diagonals combine bits: 0C = left 04 + up
        ' 08, and 12 = right 02 + down 10.
        Dim compass As Integer()() = {New Integer() {-100, 0, &H4}, New Integer() {-100, -100, &HC}, New Integer() {0, -100, &H8},
            New Integer() {100, -100, &HA}, New Integer() {100, 0, &H2}, New Integer() {100, 100, &H12},
            New Integer() {0, 100, &H10}, New Integer() {-100, 100, &H14}}
        For Each point As Integer() In compass
            Drag(point(0), point(1))
            ' "FF 01 00 " is 9 characters, so Substring(9, 2) is the command byte. Take(2) also
            ' drains the stop.
            Assert.Equal(point(2).ToString("X2"), camera.Take(2)(0).Substring(9, 2))
        Next
    End Sub

    <Fact> Public Sub CamAddressSetsByte2AndTheLowByteOfTheChecksum()
        form.Controls("TextBox_CamNumber").Text = "5"
        Click("Button_IrisOpen")
        ' Address 5 goes into byte 2, and the checksums become 05+02 = 07 and 05.
        Assert.Equal({"FF 05 02 00 00 00 07", "FF 05 00 00 00 00 05"}, camera.Take(2))
        form.Controls("TextBox_CamNumber").Text = "128"
        Drag(248, 0)
        ' 128 is 80h, and 80+02+3F+3F = 100h, so only its low byte 00 is sent.
        Assert.Equal({"FF 80 00 02 3F 3F 00", "FF 80 00 00 00 00 80"}, camera.Take(2))
        Assert.Empty(messages)
    End Sub

    <Fact> Public Sub CamAddressOutside1To128Warns()
        ' Only 129 and the empty text fall outside 1 to 128, hence two warnings.
        For Each text As String In {"129", "128", "", "1"}
            form.Controls("TextBox_CamNumber").Text = text
        Next
        ' Setting Text raises the warning at once, and the closer timer records and closes each
        ' box inside its modal loop.
        Assert.Equal(Enumerable.Repeat("Camera address should be between 1 to 128", 2), messages)
    End Sub
End Class

''' <summary>The stand-in camera, run in the test's folder, and the frames it prints.</summary>
Friend Class CameraRun
    Implements IDisposable

    Private ReadOnly process As Process
    ''' <summary>
    ''' Filled from the process's output thread and emptied by Take, so both sides lock it.
    ''' </summary>
    Private ReadOnly frames As New List(Of String)

    Public Sub New(ByVal port As Integer, ByVal address As Integer, ByVal version As String)
        Dim linked As New Threading.ManualResetEventSlim()
        Dim camera As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Camera.exe")
        ' The path is quoted so that a folder with spaces stays one argument to mono.
        process = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2} {3}", camera, port, address, version)) With
                                {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler process.OutputDataReceived,
            Sub(sender, e)
                If e.Data Is Nothing Then Return
                ' The camera prints its banner only after its link is made, so the first line that
                ' does not start with FF means the port exists. A frame printed with a
                ' checksum-wrong note is kept whole and so fails the comparison.
                If Not e.Data.StartsWith("FF") Then linked.Set() : Return
                SyncLock frames
                    frames.Add(e.Data)
                End SyncLock
            End Sub
        process.BeginOutputReadLine()
        If Not linked.Wait(10000) Then Throw New TimeoutException("the stand-in camera did not start")
    End Sub

    ''' <summary>
    ''' Waits for count frames, and 200 ms more so that a frame too many shows, then takes them all.
    ''' </summary>
    Public Function Take(ByVal count As Integer) As String()
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' Gives up after 3 s, so missing frames show as a shorter array instead of a hang.
        Do While frames.Count < count AndAlso watch.ElapsedMilliseconds < 3000
            Threading.Thread.Sleep(20)
        Loop
        Threading.Thread.Sleep(200)
        SyncLock frames
            Dim result As String() = frames.ToArray()
            frames.Clear()
            Return result
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The COM link left behind is deleted by the next camera run before it links again.
        process.Kill()
        process.WaitForExit()
    End Sub
End Class
