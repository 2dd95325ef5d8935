''' <summary>
''' Drives Form1 through Helpers, where Start shows it in a given language after answering the demo
''' message, Click raises a box's click and Playing names the file of the shared Sound player. The
''' tests check the texts for each UI language, that Play loops the chosen tone, that Stop and
''' closing swap it for null.wav, and that device calls reach standard output.
''' </summary>
Public Class FormTests
    <Fact>
    Sub StartShowsTheTextsOfTheSystemLanguage()
        Dim form As Form1 = Start("de-DE")
        Assert.Equal({"Stechmücken", "Flöhe", "Hausmücken", "Mäuse", "Ratten", "Marder", "Kakerlaken", "16 bis 20 KHz"}, form.ComboBox1.Items.Cast(Of String)())
        Assert.Equal("Beastmaster vertreibt: Stechmücken, Flöhe, Hausmücken, Mäuse, Ratten, Marder, Kakerlaken, 16 bis 20 KHz,  Bitte stellen Sie die Lautstärke etwas leiser.", form.Label6.Text)
        Assert.Equal("Welche Tiere wollen Sie vertreiben?", form.Label1.Text)
        form.Close()
        form = Start("en-US")
        Assert.Equal("Beastmaster expel: Gnats, Fleas, Housegnats, Mouses, Rats, Martens, Cockroaches, 16 to 20 KHz,  Please set the speaker lower.", form.Label6.Text)
        Assert.Equal({"Which animals would you like to expel?", "Select:", "Frequency:"}, {form.Label1.Text, form.Label2.Text, form.Label4.Text})
        form.Close()
    End Sub

    <Fact>
    Sub ChoosingAnAnimalShowsItsFrequencyAndPlaysNothing()
        Dim form As Form1 = Start("de-DE")
        Dim before As Object = Sound.Player
        form.ComboBox1.SelectedIndex = 7
        Assert.Equal("16 - 20 KHz", form.Label5.Text)
        ' Every Sound call makes a new player, so the same object shows that choosing an animal
        ' played nothing.
        Assert.Same(before, Sound.Player)
        form.Close()
    End Sub

    <Fact>
    Sub PlayLoopsTheAnimalsToneAndStopEndsIt()
        Dim form As Form1 = Start("de-DE")
        ' With nothing chosen, Play still starts the timer but shows no frequency.
        Click(form.PictureBox2)
        Assert.Equal("", form.Label5.Text)
        Assert.True(form.Timer1.Enabled)
        form.ComboBox1.SelectedIndex = 3
        Click(form.PictureBox2)
        Assert.Equal("sin-10KHz.wav", Playing())
        Assert.Equal("10.000 Hz", form.Label5.Text)
        Click(form.PictureBox3)
        ' Stop plays null.wav once in place of the loop, and the loop ends because the shared
        ' player is no longer its own.
        Assert.Equal("null.wav", Playing())
        Assert.Equal("Stop", form.Label5.Text)
        Assert.False(form.Timer1.Enabled)
        form.Close()
    End Sub

    <Fact>
    Sub ClosingTheWindowEndsTheTone()
        Dim form As Form1 = Start("de-DE")
        form.ComboBox1.SelectedIndex = 6
        Click(form.PictureBox2)
        Assert.Equal("sin-12KHz.wav", Playing())
        ' Closing must replace the looping tone, or it would keep playing.
        form.Close()
        Assert.Equal("null.wav", Playing())
    End Sub

    <Fact>
    Sub DisplayOffAndKeepAwakeReachTheDevice()
        Dim device As New IO.StringWriter
        Dim out As IO.TextWriter = Console.Out
        Console.SetOut(device)
        Try
            Dim form As Form1 = Start("de-DE")
            Click(form.PictureBox4)
            ' WriteLine ends lines with the platform newline, so carriage returns are dropped
            ' before comparing.
            Assert.Equal("LED 0: 2" & vbLf & "display 0: off" & vbLf, device.ToString().Replace(vbCr, ""))
            ' A 20 ms interval lets the 300 ms pump see several ticks.
            form.Timer1.Interval = 20
            form.ComboBox1.SelectedIndex = 0
            Click(form.PictureBox2)
            Pump()
            Assert.Contains("idle timer reset", device.ToString())
            Click(form.PictureBox3)
            ' Output already printed is cleared, so only what follows Stop is checked.
            device.GetStringBuilder().Clear()
            Pump()
            Assert.Equal("", device.ToString())
            form.Close()
        Finally
            Console.SetOut(out)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the message loop every 10 ms for 300 ms, so that timer ticks are handled on this
    ''' thread.
    ''' </summary>
    Private Sub Pump()
        Dim until As Date = Now.AddMilliseconds(300)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Class
