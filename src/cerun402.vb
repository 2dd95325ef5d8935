Module cerun402
    ' Sprache der Texte: 0 Deutsch, 1 Englisch
    Public Sprache As Integer
    Public Pfad, ver, app, exe As String

    Public Sub readSprache()
        'Sprache der Benutzeroberfläche einlesen
        If System.Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de" Then Sprache = 0 Else Sprache = 1
    End Sub

    Public Function apath() As String
        'Ordner des Programms, mit Trennzeichen am Ende
        Return System.IO.Path.GetDirectoryName(New Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).LocalPath) & System.IO.Path.DirectorySeparatorChar
    End Function
End Module
