' Stand-in for the handheld device's own calls (LED, display power, idle timer), which exist only on
' the device. Each call only prints one line on standard output to show that it reached the device.
Module Telvotra_Net
    Public Sub SetLedStatus(ByVal led As Integer, ByVal status As Integer)
        Console.WriteLine("LED " & led & ": " & status)
    End Sub

    Public Sub VideoOff_On(ByVal display As Integer, ByVal isOn As Boolean)
        Console.WriteLine("display " & display & ": " & If(isOn, "on", "off"))
    End Sub

    Public Sub noOFF()
        Console.WriteLine("idle timer reset")
    End Sub
End Module
