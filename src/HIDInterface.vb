''' <summary>
''' The connection between the form and the HID driver (mcHID). The driver posts its WM_HID_EVENT
''' messages to a window of this module's own, which hands each one on to the form.
''' </summary>
Module HIDInterface

    Private Const WM_APP As Integer = &H8000
    Private Const WM_HID_EVENT As Integer = WM_APP + 200
    Private Const NOTIFY_PLUGGED As Integer = 1
    Private Const NOTIFY_UNPLUGGED As Integer = 2
    Private Const NOTIFY_CHANGED As Integer = 3
    Private Const NOTIFY_READ As Integer = 4

    Private HostForm As GARVEVEL_APP
    Private HostWindow As HIDWindow

    Public Function ConnectToHID(ByVal targetForm As GARVEVEL_APP) As Boolean
        HostForm = targetForm
        HostWindow = New HIDWindow
        Return hidConnect(HostWindow.Handle.ToInt32)
    End Function

    Public Function DisconnectFromHID() As Boolean
        DisconnectFromHID = hidDisconnect()
        HostWindow.Dispose()
    End Function

    ''' <summary>
    ''' A hidden window of its own: a control that is never shown, since Mono's NativeWindow
    ''' cannot destroy a window that is not a control's.
    ''' </summary>
    Private Class HIDWindow
        Inherits Control

        Public Sub New()
            CreateHandle()
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg <> WM_HID_EVENT Then
                MyBase.WndProc(m)
                Return
            End If
            Select Case m.WParam.ToInt32
                Case NOTIFY_PLUGGED
                    HostForm.OnPlugged(m.LParam.ToInt32)
                Case NOTIFY_UNPLUGGED
                    HostForm.OnUnplugged(m.LParam.ToInt32)
                Case NOTIFY_CHANGED
                    HostForm.OnChanged()
                Case NOTIFY_READ
                    HostForm.OnRead(m.LParam.ToInt32)
            End Select
        End Sub
    End Class

End Module
