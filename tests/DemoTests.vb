''' <summary>
''' Checks the demo period: Start stores the demo date in both registry copies so many days back, or
''' none for a first start, and captures the text of the demo message.
''' </summary>
Public Class DemoTests
    <Fact>
    Sub FirstStartStoresTodayTwiceAndGivesEightDays()
        Dim form As Form1 = Start("en-US")
        Assert.Contains("This is a 7-days demo version", Message)
        Assert.Contains("use the program 8 days.", Message)
        Assert.Equal(DaysBack(0), Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Telvotra").GetValue("25"))
        Assert.Equal(DaysBack(0), Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Clsid).GetValue("25"))
        Assert.True(form.Visible)
        form.Close()
    End Sub

    <Fact>
    Sub LaterStartCountsCalendarDaysAndSaysTodayOnTheLastDay()
        ' Six days back leaves two of the eight days; seven back leaves one, which the message
        ' calls today.
        Start("de-DE", 6, 6).Close()
        Assert.Contains("noch 2 Tage benutzen", Message)
        Dim form As Form1 = Start("de-DE", 7, 7)
        Assert.Contains("noch  Heute benutzen", Message)
        Assert.True(form.Visible)
        form.Close()
    End Sub

    <Fact>
    Sub ExpiredDemoOrCopiesThatDifferEndTheProgram()
        Dim form As Form1 = Start("de-DE", 8, 8)
        Assert.StartsWith("Die 7-Tage Demo ist abgelaufen.", Message)
        Assert.False(form.Visible)
        ' Copies one day apart end the program, even though neither date has run out.
        form = Start("en-US", 0, 1)
        Assert.StartsWith("The 7-days demo has expired.", Message)
        Assert.False(form.Visible)
    End Sub
End Class
