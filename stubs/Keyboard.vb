' Stand-in for My.Computer.Keyboard.SendKeys. Under Mono the runtime's SendKeys never reaches a
' virtual ListView, so off Windows each {KEY} is typed through the X server with xdotool, as a
' user's key press arrives. xdotool waits 0.3 s so that the key comes after the click that sent
' it has been handled. On Windows the runtime's own SendKeys is used.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Keyboard As New TypedKeyboard
    End Class

    Friend Class TypedKeyboard
        Inherits Microsoft.VisualBasic.Devices.Keyboard

        Public Shadows Sub SendKeys(ByVal keys As String, ByVal wait As Boolean)
            If Environment.OSVersion.Platform <> PlatformID.Unix Then
                MyBase.SendKeys(keys, wait)
                Exit Sub
            End If
            For Each key As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(keys, "\{(\w+)\}")
                Process.Start("xdotool", "sleep 0.3 key " & StrConv(key.Groups(1).Value, VbStrConv.ProperCase))
            Next
        End Sub
    End Class
End Namespace
