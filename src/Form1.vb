''' <summary>
''' Plays a tone file picked from an animal list and shows its frequency, with German or English
''' text set from the language value read at load. Load fills the shared path and program details,
''' then builds the list whose item order fixes the index-to-file mapping the play handlers use.
''' Playing enables Timer1, whose ticks call noOFF, and stopping calls Ton.Null with null.wav and
''' disables the timer again. Each handler creates its own Sound instance instead of sharing one.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pfad must be set before any sound handler runs, because each wav path is Pfad joined
        ' directly to a file name with no separator added, so if Pfad is "\App\" the stop file is
        ' "\App\null.wav".
        Pfad = apath()
        initsprache()
        ver = "3.2"
        app = "Beast Master.Net (PPC)"
        exe = "BeastMaster.exe"


        Share = True
        ShareReg()
    End Sub

    Sub initsprache()
        'Sprache einlesen und Sprachwerte setzen
        readSprache()
        'Comboo Box wird initialisiert
        Dim i
        Dim Anzeigetext As Object
        Dim Ende As Object
        ' readSprache must run first because Sprache is tested here; 0 selects German and any
        ' other value English, and the German branch leaves Label1, Label2 and Label4 at their
        ' designer text.
        If Sprache = 0 Then
            ComboBox1.Items.Add("Stechmücken")
            ComboBox1.Items.Add("Flöhe")
            ComboBox1.Items.Add("Hausmücken")
            ComboBox1.Items.Add("Mäuse")
            ComboBox1.Items.Add("Ratten")
            ComboBox1.Items.Add("Marder")
            ComboBox1.Items.Add("Kakerlaken")
            ' The eight items' order must match the Select Case indices 0 to 7 in the selection
            ' and click handlers, so inserting or reordering an item changes which wav file plays
            ' for it.
            ComboBox1.Items.Add("16 bis 20 KHz")

            Anzeigetext = "Beastmaster vertreibt: "
            Ende = " Bitte stellen Sie die Lautstärke etwas leiser."
        Else
            ComboBox1.Items.Add("Gnats")
            ComboBox1.Items.Add("Fleas")
            ComboBox1.Items.Add("Housegnats")
            ComboBox1.Items.Add("Mouses")
            ComboBox1.Items.Add("Rats")
            ComboBox1.Items.Add("Martens")
            ComboBox1.Items.Add("Cockroaches")
            ComboBox1.Items.Add("16 to 20 KHz")

            Anzeigetext = "Beastmaster expel: "
            Ende = " Please set the speaker lower."
            Label1.Text = "Which animals would you like to expel?"
            Label2.Text = "Select:"
            Label4.Text = "Frequency:"
        End If
        ' Each item is appended with ", ", so the text ends in a comma before Ende, e.g. English
        ' gives "Beastmaster expel: Gnats, Fleas, ..., 16 to 20 KHz,  Please set the speaker
        ' lower." with two spaces, since Ende starts with one.
        For i = 0 To ComboBox1.Items.Count - 1
            Anzeigetext = Anzeigetext + (ComboBox1.Items(i) & ", ")
        Next i
        Label6.Text = Anzeigetext & Ende
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'On Play For Loop
        Dim Ton As New Sound
        Select Case ComboBox1.SelectedIndex
            'Case Stechmücken, Flöhe
            Case 0, 1
                Ton.Play(Pfad & "sin-07KHz.wav")
                Label5.Text = "7000 Hz"
                'Case Hausmücken, Mäuse, Ratten
            Case 2, 3, 4
                Ton.Play(Pfad & "sin-10KHz.wav")
                Label5.Text = "10.000 Hz"
                'Case Marder, Kakerlaken
            Case 5, 6
                Ton.Play(Pfad & "sin-12KHz.wav")
                Label5.Text = "12.000 Hz"
                'Case Alles
            Case 7
                Ton.Play(Pfad & "1600020000Hz.wav")
                Label5.Text = "16 - 20 KHz"
        End Select
        Timer1.Enabled = True

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Ton As New Sound
        'Musik stoppen
        Ton.Null(Pfad & "null.wav")
        Label5.Text = "Stop"
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Closing uses the same null.wav call as the stop handlers, but does not disable Timer1.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Ton As New Sound
        Ton.Null(Pfad & "null.wav")
    End Sub


    ''' <summary>
    ''' Ticks arrive only while Timer1 is enabled, which the play handler switches on and the stop
    ''' handler switches off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        noOFF()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Combobox
        ' Only Label5 is updated here; there is no Sound call, so a running tone is not changed by
        ' a new selection.
        Select Case ComboBox1.SelectedIndex
            'Case Stechmücken, Flöhe
            Case 0, 1
                Label5.Text = "7000 Hz"
                'Case Hausmücken, Mäuse, Ratten
            Case 2, 3, 4
                Label5.Text = "10.000 Hz"
                'Case Marder, Kakerlaken
            Case 5, 6
                Label5.Text = "12.000 Hz"
                'Case Alles
            Case 7
                Label5.Text = "16 - 20 KHz"
        End Select

    End Sub

    Private Sub PictureBox2_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.ParentChanged

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'On Play For Loop
        Dim Ton As New Sound
        ' With no selection the index is -1, which matches no case, so no file plays and Label5
        ' keeps its text, yet Timer1 is still enabled below.
        Select Case ComboBox1.SelectedIndex
                'Case Stechmücken, Flöhe
            Case 0, 1
                Ton.Play(Pfad & "sin-07KHz.wav")
                Label5.Text = "7000 Hz"
                'Case Hausmücken, Mäuse, Ratten
            Case 2, 3, 4
                Ton.Play(Pfad & "sin-10KHz.wav")
                Label5.Text = "10.000 Hz"
                'Case Marder, Kakerlaken
            Case 5, 6
                Ton.Play(Pfad & "sin-12KHz.wav")
                Label5.Text = "12.000 Hz"
                'Case Alles
            Case 7
                Ton.Play(Pfad & "1600020000Hz.wav")
                Label5.Text = "16 - 20 KHz"
        End Select
        ' The timer is enabled after Ton.Play returns, so noOFF first runs one timer interval
        ' after the file starts.
        Timer1.Enabled = True

    End Sub

    Private Sub PictureBox3_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.ParentChanged

    End Sub

    ''' <summary>
    ''' Stops output by playing null.wav through Ton.Null, then shows "Stop" and turns off Timer1 so
    ''' noOFF is no longer called.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim Ton As New Sound
        'Musik stoppen
        Ton.Null(Pfad & "null.wav")
        Label5.Text = "Stop"
        Timer1.Enabled = False

    End Sub

    Private Sub PictureBox4_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.ParentChanged

    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Passes fixed arguments to two Telvotra_Net calls, then repaints the form and gives it
        ' focus again.
        Telvotra_Net.SetLedStatus(0, 2)
        Telvotra_Net.VideoOff_On(0, False)
        Me.Refresh()

        Me.Focus()

    End Sub
End Class
