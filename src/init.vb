' Looks for an attached device when the form loads and, if none is found, starts a timer that
' keeps checking until one appears. Once found, it opens the serial port at 9600 baud, sends
' CLOSE, and runs USB detection on a background task. It then creates and shows a form named after
' the detected device. If an error leaves the port closed, it reports the busy port, shows an
' error and exits.
Imports System.Drawing.Text
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Management
Imports System.Reflection
Imports System.IO.Ports

Public Class init

    Dim deviceController As KopioController = New KopioController
    Public comPort As String
    Public ComConn As SerialPort = New SerialPort()

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim deviceName As String = deviceController.DetectDevice()
        deviceNotFoundLabel.Visible = True
        If deviceName IsNot "not found" Then
            Dim post As JsonPost = New JsonPost()
            post.postData("Init timer not found")
            ConnectDevice(deviceName)
        End If
    End Sub

    Private Sub init_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A new identifier is made on each launch, before any detection runs.
        GlobalVars.UUID = Guid.NewGuid.ToString()
        Dim deviceName As String = deviceController.DetectDevice()
        If deviceName IsNot "not found" Then
            ConnectDevice(deviceName)
        Else
            Dim post As JsonPost = New JsonPost()
            post.postData("Init not found")
            Timer1.Start()
        End If
    End Sub

    Sub CloseSlots()
        ComConn.WriteLine("CLOSE")
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Async Sub ConnectDevice(DeviceName As String)
        ComConn = New SerialPort(comPort, 9600)
        Try
            ' Stopping the timer first keeps later ticks from starting another connection.
            Timer1.Stop()
            ComConn.Open()
            CloseSlots()
            Await Task.Run(AddressOf deviceController.DetectUSB3)
            ' The form's type name is the product name, a dot and the device name; for example
            ' "App" and "X" give "App.X".
            Reflection.Assembly.GetExecutingAssembly().CreateInstance(ProductName + "." + DeviceName).show()
        Catch ex As Exception When Not ComConn.IsOpen
            Dim post As JsonPost = New JsonPost()
            post.postData("COM port busy")
            MsgBox("kopio jest podłączone, ale port jest zajęty przez inną aplikację. Spróbuj zamknąć tę aplikację i ponownie uruchomić kopio controller.", vbCritical, "Błąd w połączeniu")
            Application.Exit()
        End Try
    End Sub
End Class
