''' <summary>
''' Shows a donation prompt with an animated logo and two ways to close it: accept, which also opens
''' Url_Donate, or decline. Load sets the shared InWork flag, applies dark-mode colours, starts the
''' logo animation and may play a sound. Every close path, including Escape, the buttons and a logo
''' click, passes through FormClosing. FormClosing clears InWork and sets AniEnd, the field the
''' animation loop polls to stop.
''' </summary>
Public Class Form18
    ''' <summary>
    ''' Read by Ani_Logo only after each delay, so the loop ends at its next check rather than at
    ''' once.
    ''' </summary>
    Dim AniEnd As Boolean
    Dim AniZZ As Boolean
    Private Sub Form18_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "Bitte unterstützen Sie Adress Little:"
        InWork = True

        '------------------------------------------------------------------------------------
        AniZZ = False
        '------------------------------------------------------------------------------------

        If ASet.f1_DarkMode Then
            But_SET_Info.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SET_Info.BackColor = Color.FromArgb(70, 70, 70)
            But_SET_Info.ForeColor = Color.White
            But_No.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_No.BackColor = Color.FromArgb(70, 70, 70)
            But_No.ForeColor = Color.White
        End If

        '------------------------------------------------------------------------------------

        Call Ani_Logo()    'AniZZ = True/False schaltet die Bilder um > siehe Prozedur Ani_Logo

        '------------------------------------------------------------------------------------
        If ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_exclamation, AudioPlayMode.Background) 'Sound

    End Sub

    Private Sub Form18_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see Escape even when a button has focus.
        If e.KeyCode = Keys.Escape Then Me.Close() 'Exit Form
    End Sub
    Private Sub Form18_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        AniEnd = True   'Stoppt die Animation Logo
        InWork = False  'Sperre aufheben.
    End Sub
    Private Sub But_SET_Info_Click(sender As Object, e As EventArgs) Handles But_SET_Info.Click
        ' Closing afterwards still runs FormClosing, which resets InWork and AniEnd.
        OpenDocument(Url_Donate, False)
        Me.Close() 'Exit Form
    End Sub
    Private Sub But_No_Click(sender As Object, e As EventArgs) Handles But_No.Click
        Me.Close() 'Exit Form
    End Sub
    Private Sub PicLogo_MouseDown(sender As Object, e As MouseEventArgs) Handles PicLogo.MouseDown
        ' The border acts as pressed feedback until MouseUp.
        PicLogo.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub PicLogo_MouseUp(sender As Object, e As MouseEventArgs) Handles PicLogo.MouseUp
        PicLogo.BorderStyle = BorderStyle.None  'Animation darf nicht gestoppt werden. Keystroke tuts...
        OpenDocument(Url_Donate, False)
        Me.Close()
    End Sub
    Private Async Sub Ani_Logo()
        AniEnd = False

        Do 'Haupt-Schleife

            ' One full cycle takes 3000 ms: 2500 ms for the donate image and 500 ms for the plain
            ' logo.
            If AniZZ Then AniZZ = False Else AniZZ = True 'Kontrolliert wechsel des Logo.
            Select Case AniZZ
                Case False
                    PicLogo.Image = My.Resources.normeto_256
                    Await Task.Delay(500)

                Case True
                    PicLogo.Image = My.Resources.normeto_256_donate
                    Await Task.Delay(2500)
            End Select
            Me.Refresh()

        Loop Until AniEnd = True
    End Sub

End Class
