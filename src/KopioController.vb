Imports System.Management

Public Class KopioController

    ' Finds the ZWO camera and the kopio's USB serial line; sets init.comPort and returns the camera's model.
    Function DetectDevice() As String
        Dim model As String = Nothing, port As String = Nothing
        ' There is no early exit, so if several names match, the last camera and the last USB COM
        ' line win.
        For Each device In New ManagementObjectSearcher("SELECT Name FROM Win32_PnPEntity").Get()
            Dim name As String = device("Name")
            If name Like "ZWO *" Then model = name.Substring(4)
            ' "USB-SERIAL CH340 (COM3)" gives "COM3)" after the last "(", which is trimmed to
            ' "COM3".
            If name Like "*USB*(COM#*)" Then port = Mid(name, InStrRev(name, "(") + 1).TrimEnd(")"c)
        Next
        ' init.comPort stays as it was unless both are found.
        If model Is Nothing OrElse port Is Nothing Then Return "not found"
        init.comPort = port
        Return model
    End Function

    Sub DetectUSB3()
        For Each controller In New ManagementObjectSearcher("SELECT Name FROM Win32_USBController").Get()
            Dim name As String = controller("Name")
            If name Like "*xHCI*" OrElse name Like "*eXtensible*" Then Return
        Next
        ' Reached only when no controller name looks like USB 3 (xHCI); the record is posted
        ' before the warning box blocks.
        Dim post As JsonPost = New JsonPost()
        post.postData("USB3 not found")
        MsgBox("Nie znaleziono portu USB 3.0. Podłącz kopio do portu USB 3.0.", vbExclamation, "Brak USB 3.0")
    End Sub
End Class
