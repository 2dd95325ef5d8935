Public Class Sound
    ' One player for every Sound: the tone that an earlier Sound started is the one a later Sound replaces.
    Friend Shared Player As System.Media.SoundPlayer

    Public Sub Play(ByVal file As String)
        'In Schleife spielen, bis ein anderer Ton ihn ablöst. The loop is our own, not PlayLooping:
        'Mono's loop can miss a Stop and keep playing.
        Dim Ton As System.Media.SoundPlayer = Start(file)
        Ton.Load()
        System.Threading.ThreadPool.QueueUserWorkItem(Sub(state)
                                                          Do While Player Is Ton
                                                              Ton.PlaySync()
                                                          Loop
                                                      End Sub)
    End Sub

    Public Sub Null(ByVal file As String)
        'Einmal spielen, anstelle des laufenden Tons
        Start(file).Play()
    End Sub

    Private Shared Function Start(ByVal file As String) As System.Media.SoundPlayer
        ' The new player takes the place before the old one stops, so the old loop sees it and ends.
        Dim Alt As System.Media.SoundPlayer = Player
        Player = New System.Media.SoundPlayer(file)
        If Not Alt Is Nothing Then Alt.Stop()
        Return Player
    End Function
End Class
