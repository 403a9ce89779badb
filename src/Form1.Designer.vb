<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button_UP = New System.Windows.Forms.Button()
        Me.Button_DOWN = New System.Windows.Forms.Button()
        Me.Button_LEFT = New System.Windows.Forms.Button()
        Me.Button_RIGHT = New System.Windows.Forms.Button()
        Me.TextBox_ComPort = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TextBox_CamNumber = New System.Windows.Forms.TextBox()
        Me.TrackBar_Speed = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_ZoomIN = New System.Windows.Forms.Button()
        Me.Button_ZoomOUT = New System.Windows.Forms.Button()
        Me.Button_OSDMenu = New System.Windows.Forms.Button()
        Me.Button_IrisOpen = New System.Windows.Forms.Button()
        Me.Button_IrisClose = New System.Windows.Forms.Button()
        Me.Button_SetP1 = New System.Windows.Forms.Button()
        Me.Button_GoP1 = New System.Windows.Forms.Button()
        Me.Button_GoP2 = New System.Windows.Forms.Button()
        Me.Button_SetP2 = New System.Windows.Forms.Button()
        Me.Button_GoP3 = New System.Windows.Forms.Button()
        Me.Button_SetP3 = New System.Windows.Forms.Button()
        Me.Button_GoP4 = New System.Windows.Forms.Button()
        Me.Button_SetP4 = New System.Windows.Forms.Button()
        Me.Button_GoP5 = New System.Windows.Forms.Button()
        Me.Button_SetP5 = New System.Windows.Forms.Button()
        Me.Button_GoP6 = New System.Windows.Forms.Button()
        Me.Button_SetP6 = New System.Windows.Forms.Button()
        Me.Button_ResetCOMport = New System.Windows.Forms.Button()
        Me.Button_RebootCamera = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.OvalShape_Coords = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button_GoPattern1 = New System.Windows.Forms.Button()
        Me.Button_SetPattern1Start = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.TrackBar_Speed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_UP
        '
        Me.Button_UP.Location = New System.Drawing.Point(92, 107)
        Me.Button_UP.Name = "Button_UP"
        Me.Button_UP.Size = New System.Drawing.Size(75, 23)
        Me.Button_UP.TabIndex = 0
        Me.Button_UP.Text = "UP"
        Me.Button_UP.UseVisualStyleBackColor = True
        '
        'Button_DOWN
        '
        Me.Button_DOWN.Location = New System.Drawing.Point(92, 218)
        Me.Button_DOWN.Name = "Button_DOWN"
        Me.Button_DOWN.Size = New System.Drawing.Size(75, 23)
        Me.Button_DOWN.TabIndex = 1
        Me.Button_DOWN.Text = "DOWN"
        Me.Button_DOWN.UseVisualStyleBackColor = True
        '
        'Button_LEFT
        '
        Me.Button_LEFT.Location = New System.Drawing.Point(10, 162)
        Me.Button_LEFT.Name = "Button_LEFT"
        Me.Button_LEFT.Size = New System.Drawing.Size(75, 23)
        Me.Button_LEFT.TabIndex = 2
        Me.Button_LEFT.Text = "LEFT"
        Me.Button_LEFT.UseVisualStyleBackColor = True
        '
        'Button_RIGHT
        '
        Me.Button_RIGHT.Location = New System.Drawing.Point(174, 162)
        Me.Button_RIGHT.Name = "Button_RIGHT"
        Me.Button_RIGHT.Size = New System.Drawing.Size(75, 23)
        Me.Button_RIGHT.TabIndex = 3
        Me.Button_RIGHT.Text = "RIGHT"
        Me.Button_RIGHT.UseVisualStyleBackColor = True
        '
        'TextBox_ComPort
        '
        Me.TextBox_ComPort.Location = New System.Drawing.Point(80, 11)
        Me.TextBox_ComPort.Name = "TextBox_ComPort"
        Me.TextBox_ComPort.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_ComPort.TabIndex = 4
        Me.TextBox_ComPort.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "COM Port:"
        '
        'TextBox_CamNumber
        '
        Me.TextBox_CamNumber.Location = New System.Drawing.Point(80, 34)
        Me.TextBox_CamNumber.Name = "TextBox_CamNumber"
        Me.TextBox_CamNumber.Size = New System.Drawing.Size(28, 20)
        Me.TextBox_CamNumber.TabIndex = 6
        Me.TextBox_CamNumber.Text = "1"
        '
        'TrackBar_Speed
        '
        Me.TrackBar_Speed.Location = New System.Drawing.Point(92, 162)
        Me.TrackBar_Speed.Maximum = 63
        Me.TrackBar_Speed.Minimum = 5
        Me.TrackBar_Speed.Name = "TrackBar_Speed"
        Me.TrackBar_Speed.Size = New System.Drawing.Size(76, 45)
        Me.TrackBar_Speed.TabIndex = 7
        Me.TrackBar_Speed.TickFrequency = 10
        Me.TrackBar_Speed.Value = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Cam Address:"
        '
        'Button_ZoomIN
        '
        Me.Button_ZoomIN.Location = New System.Drawing.Point(45, 325)
        Me.Button_ZoomIN.Name = "Button_ZoomIN"
        Me.Button_ZoomIN.Size = New System.Drawing.Size(75, 23)
        Me.Button_ZoomIN.TabIndex = 9
        Me.Button_ZoomIN.Text = "Zoom IN"
        Me.Button_ZoomIN.UseVisualStyleBackColor = True
        '
        'Button_ZoomOUT
        '
        Me.Button_ZoomOUT.Location = New System.Drawing.Point(137, 325)
        Me.Button_ZoomOUT.Name = "Button_ZoomOUT"
        Me.Button_ZoomOUT.Size = New System.Drawing.Size(75, 23)
        Me.Button_ZoomOUT.TabIndex = 10
        Me.Button_ZoomOUT.Text = "Zoom OUT"
        Me.Button_ZoomOUT.UseVisualStyleBackColor = True
        '
        'Button_OSDMenu
        '
        Me.Button_OSDMenu.Location = New System.Drawing.Point(45, 284)
        Me.Button_OSDMenu.Name = "Button_OSDMenu"
        Me.Button_OSDMenu.Size = New System.Drawing.Size(167, 23)
        Me.Button_OSDMenu.TabIndex = 11
        Me.Button_OSDMenu.Text = "Click for OSD Menu Mode"
        Me.Button_OSDMenu.UseVisualStyleBackColor = True
        '
        'Button_IrisOpen
        '
        Me.Button_IrisOpen.Location = New System.Drawing.Point(45, 355)
        Me.Button_IrisOpen.Name = "Button_IrisOpen"
        Me.Button_IrisOpen.Size = New System.Drawing.Size(75, 23)
        Me.Button_IrisOpen.TabIndex = 12
        Me.Button_IrisOpen.Text = "Iris OPEN"
        Me.Button_IrisOpen.UseVisualStyleBackColor = True
        '
        'Button_IrisClose
        '
        Me.Button_IrisClose.Location = New System.Drawing.Point(137, 354)
        Me.Button_IrisClose.Name = "Button_IrisClose"
        Me.Button_IrisClose.Size = New System.Drawing.Size(75, 23)
        Me.Button_IrisClose.TabIndex = 13
        Me.Button_IrisClose.Text = "Iris CLOSE"
        Me.Button_IrisClose.UseVisualStyleBackColor = True
        '
        'Button_SetP1
        '
        Me.Button_SetP1.Location = New System.Drawing.Point(152, 429)
        Me.Button_SetP1.Name = "Button_SetP1"
        Me.Button_SetP1.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP1.TabIndex = 14
        Me.Button_SetP1.Text = "SET P1"
        Me.Button_SetP1.UseVisualStyleBackColor = True
        '
        'Button_GoP1
        '
        Me.Button_GoP1.Location = New System.Drawing.Point(45, 429)
        Me.Button_GoP1.Name = "Button_GoP1"
        Me.Button_GoP1.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP1.TabIndex = 15
        Me.Button_GoP1.Text = "GO  P1"
        Me.Button_GoP1.UseVisualStyleBackColor = True
        '
        'Button_GoP2
        '
        Me.Button_GoP2.Location = New System.Drawing.Point(45, 458)
        Me.Button_GoP2.Name = "Button_GoP2"
        Me.Button_GoP2.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP2.TabIndex = 17
        Me.Button_GoP2.Text = "GO  P2"
        Me.Button_GoP2.UseVisualStyleBackColor = True
        '
        'Button_SetP2
        '
        Me.Button_SetP2.Location = New System.Drawing.Point(152, 458)
        Me.Button_SetP2.Name = "Button_SetP2"
        Me.Button_SetP2.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP2.TabIndex = 16
        Me.Button_SetP2.Text = "SET P2"
        Me.Button_SetP2.UseVisualStyleBackColor = True
        '
        'Button_GoP3
        '
        Me.Button_GoP3.Location = New System.Drawing.Point(45, 487)
        Me.Button_GoP3.Name = "Button_GoP3"
        Me.Button_GoP3.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP3.TabIndex = 19
        Me.Button_GoP3.Text = "GO  P3"
        Me.Button_GoP3.UseVisualStyleBackColor = True
        '
        'Button_SetP3
        '
        Me.Button_SetP3.Location = New System.Drawing.Point(152, 487)
        Me.Button_SetP3.Name = "Button_SetP3"
        Me.Button_SetP3.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP3.TabIndex = 18
        Me.Button_SetP3.Text = "SET P3"
        Me.Button_SetP3.UseVisualStyleBackColor = True
        '
        'Button_GoP4
        '
        Me.Button_GoP4.Location = New System.Drawing.Point(45, 516)
        Me.Button_GoP4.Name = "Button_GoP4"
        Me.Button_GoP4.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP4.TabIndex = 21
        Me.Button_GoP4.Text = "GO  P4"
        Me.Button_GoP4.UseVisualStyleBackColor = True
        '
        'Button_SetP4
        '
        Me.Button_SetP4.Location = New System.Drawing.Point(152, 516)
        Me.Button_SetP4.Name = "Button_SetP4"
        Me.Button_SetP4.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP4.TabIndex = 20
        Me.Button_SetP4.Text = "SET P4"
        Me.Button_SetP4.UseVisualStyleBackColor = True
        '
        'Button_GoP5
        '
        Me.Button_GoP5.Location = New System.Drawing.Point(45, 545)
        Me.Button_GoP5.Name = "Button_GoP5"
        Me.Button_GoP5.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP5.TabIndex = 23
        Me.Button_GoP5.Text = "GO  P5"
        Me.Button_GoP5.UseVisualStyleBackColor = True
        '
        'Button_SetP5
        '
        Me.Button_SetP5.Location = New System.Drawing.Point(152, 545)
        Me.Button_SetP5.Name = "Button_SetP5"
        Me.Button_SetP5.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP5.TabIndex = 22
        Me.Button_SetP5.Text = "SET P5"
        Me.Button_SetP5.UseVisualStyleBackColor = True
        '
        'Button_GoP6
        '
        Me.Button_GoP6.Location = New System.Drawing.Point(45, 574)
        Me.Button_GoP6.Name = "Button_GoP6"
        Me.Button_GoP6.Size = New System.Drawing.Size(58, 23)
        Me.Button_GoP6.TabIndex = 25
        Me.Button_GoP6.Text = "GO  P6"
        Me.Button_GoP6.UseVisualStyleBackColor = True
        '
        'Button_SetP6
        '
        Me.Button_SetP6.Location = New System.Drawing.Point(152, 574)
        Me.Button_SetP6.Name = "Button_SetP6"
        Me.Button_SetP6.Size = New System.Drawing.Size(60, 23)
        Me.Button_SetP6.TabIndex = 24
        Me.Button_SetP6.Text = "SET P6"
        Me.Button_SetP6.UseVisualStyleBackColor = True
        '
        'Button_ResetCOMport
        '
        Me.Button_ResetCOMport.Location = New System.Drawing.Point(117, 11)
        Me.Button_ResetCOMport.Name = "Button_ResetCOMport"
        Me.Button_ResetCOMport.Size = New System.Drawing.Size(107, 43)
        Me.Button_ResetCOMport.TabIndex = 26
        Me.Button_ResetCOMport.Text = "Reset Communications"
        Me.Button_ResetCOMport.UseVisualStyleBackColor = True
        '
        'Button_RebootCamera
        '
        Me.Button_RebootCamera.Location = New System.Drawing.Point(230, 12)
        Me.Button_RebootCamera.Name = "Button_RebootCamera"
        Me.Button_RebootCamera.Size = New System.Drawing.Size(58, 42)
        Me.Button_RebootCamera.TabIndex = 27
        Me.Button_RebootCamera.Text = "Reboot Camera"
        Me.Button_RebootCamera.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.OvalShape_Coords})
        Me.ShapeContainer1.Size = New System.Drawing.Size(872, 676)
        Me.ShapeContainer1.TabIndex = 30
        Me.ShapeContainer1.TabStop = False
        '
        'OvalShape_Coords
        '
        Me.OvalShape_Coords.BackColor = System.Drawing.SystemColors.Control
        Me.OvalShape_Coords.Location = New System.Drawing.Point(302, 90)
        Me.OvalShape_Coords.Name = "OvalShape_Coords"
        Me.OvalShape_Coords.Size = New System.Drawing.Size(500, 500)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(521, 601)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 20)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "DOWN"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(804, 330)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 20)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "RIGHT"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(536, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 20)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "UP"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(245, 330)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 20)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "LEFT"
        '
        'Button_GoPattern1
        '
        Me.Button_GoPattern1.Location = New System.Drawing.Point(45, 601)
        Me.Button_GoPattern1.Name = "Button_GoPattern1"
        Me.Button_GoPattern1.Size = New System.Drawing.Size(58, 39)
        Me.Button_GoPattern1.TabIndex = 35
        Me.Button_GoPattern1.Text = "GO Pattern1"
        Me.Button_GoPattern1.UseVisualStyleBackColor = True
        '
        'Button_SetPattern1Start
        '
        Me.Button_SetPattern1Start.Location = New System.Drawing.Point(152, 601)
        Me.Button_SetPattern1Start.Name = "Button_SetPattern1Start"
        Me.Button_SetPattern1Start.Size = New System.Drawing.Size(60, 39)
        Me.Button_SetPattern1Start.TabIndex = 36
        Me.Button_SetPattern1Start.Text = "SET Pattern1"
        Me.Button_SetPattern1Start.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(90, 402)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 24)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Presets:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 676)
        Me.Controls.Add(Me.Button_SetPattern1Start)
        Me.Controls.Add(Me.Button_GoPattern1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_RebootCamera)
        Me.Controls.Add(Me.Button_ResetCOMport)
        Me.Controls.Add(Me.Button_GoP6)
        Me.Controls.Add(Me.Button_SetP6)
        Me.Controls.Add(Me.Button_GoP5)
        Me.Controls.Add(Me.Button_SetP5)
        Me.Controls.Add(Me.Button_GoP4)
        Me.Controls.Add(Me.Button_SetP4)
        Me.Controls.Add(Me.Button_GoP3)
        Me.Controls.Add(Me.Button_SetP3)
        Me.Controls.Add(Me.Button_GoP2)
        Me.Controls.Add(Me.Button_SetP2)
        Me.Controls.Add(Me.Button_GoP1)
        Me.Controls.Add(Me.Button_SetP1)
        Me.Controls.Add(Me.Button_IrisClose)
        Me.Controls.Add(Me.Button_IrisOpen)
        Me.Controls.Add(Me.Button_OSDMenu)
        Me.Controls.Add(Me.Button_ZoomOUT)
        Me.Controls.Add(Me.Button_ZoomIN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TrackBar_Speed)
        Me.Controls.Add(Me.TextBox_CamNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_ComPort)
        Me.Controls.Add(Me.Button_RIGHT)
        Me.Controls.Add(Me.Button_LEFT)
        Me.Controls.Add(Me.Button_DOWN)
        Me.Controls.Add(Me.Button_UP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalnoNo.example    Pelco-D Camera Controller"
        CType(Me.TrackBar_Speed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_UP As System.Windows.Forms.Button
    Friend WithEvents Button_DOWN As System.Windows.Forms.Button
    Friend WithEvents Button_LEFT As System.Windows.Forms.Button
    Friend WithEvents Button_RIGHT As System.Windows.Forms.Button
    Friend WithEvents TextBox_ComPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TextBox_CamNumber As System.Windows.Forms.TextBox
    Friend WithEvents TrackBar_Speed As System.Windows.Forms.TrackBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_ZoomIN As System.Windows.Forms.Button
    Friend WithEvents Button_ZoomOUT As System.Windows.Forms.Button
    Friend WithEvents Button_OSDMenu As System.Windows.Forms.Button
    Friend WithEvents Button_IrisOpen As System.Windows.Forms.Button
    Friend WithEvents Button_IrisClose As System.Windows.Forms.Button
    Friend WithEvents Button_SetP1 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP1 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP2 As System.Windows.Forms.Button
    Friend WithEvents Button_SetP2 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP3 As System.Windows.Forms.Button
    Friend WithEvents Button_SetP3 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP4 As System.Windows.Forms.Button
    Friend WithEvents Button_SetP4 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP5 As System.Windows.Forms.Button
    Friend WithEvents Button_SetP5 As System.Windows.Forms.Button
    Friend WithEvents Button_GoP6 As System.Windows.Forms.Button
    Friend WithEvents Button_SetP6 As System.Windows.Forms.Button
    Friend WithEvents Button_ResetCOMport As System.Windows.Forms.Button
    Friend WithEvents Button_RebootCamera As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents OvalShape_Coords As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button_GoPattern1 As System.Windows.Forms.Button
    Friend WithEvents Button_SetPattern1Start As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
