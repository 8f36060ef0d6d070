''' <summary>
''' Shows a password generator dialog. On load it applies the dark-mode colors, sets the length list
''' to 16 and builds a first password; the password is rebuilt when the button is clicked or the
''' length changes. Passwords are made of distinct characters, drawn by a cryptographic random
''' generator through rejection sampling. OK copies the text into the shared Form31Pass, sets
''' Form31OK and closes. When the caller sets Form31What first, the dialog opens view-only with OK
''' hidden, and the flag is cleared again.
''' </summary>
Public Class Form31

    ''' <summary>
    ''' Stays False until Load ends. Setting Co_PassEX.Text raises SelectedIndexChanged, and this
    ''' flag stops that event from building a second password. It also gates closing on Escape.
    ''' </summary>
    Dim isStart As Boolean

    Private Sub Form31_Load(sender As Object, e As EventArgs) Handles Me.Load

        Text = "Adress Little - Passwort-Generator"

        Set_Color()

        If Form31What = True Then
            InWork = True
            ButOK.Visible = False
            ButESC.Text = "&Schließen"
            Form31What = False
            InWork = True
        End If

        Co_PassEX.Text = "16"
        ToolTipN.Active = ASet.f7_chkQuickInfo
        Call Intern_PassEX()

        isStart = True

        ' Reset on every open, so closing any way other than OK reports a cancel.
        Form31OK = False
    End Sub

    Private Sub Form31_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape And isStart Then
            Me.Close()
        End If

    End Sub

    Private Sub Form31_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InWork = False
        If Form31What = True Then InWork = False
    End Sub

    Private Sub Set_Color()
        If ASet.f1_DarkMode Then
            Me.BackColor = ASet.f7_Color0
            Co_PassEX.BackColor = Color.FromArgb(20, 20, 20)
            Co_PassEX.ForeColor = Color.White
            txtPassEx.BackColor = Color.FromArgb(20, 20, 20)
            txtPassEx.ForeColor = Color.White
            Bez01.ForeColor = Color.White

            ButPass.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButOK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Copy.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            ButPass.BackColor = Color.FromArgb(70, 70, 70)
            ButOK.BackColor = Color.FromArgb(70, 70, 70)
            ButESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Copy.BackColor = Color.FromArgb(70, 70, 70)
            ButPass.ForeColor = Color.White
            ButOK.ForeColor = Color.White
            ButESC.ForeColor = Color.White
            But_Copy.ForeColor = Color.White
        End If
    End Sub

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click

        Form31OK = True
        Form31Pass = txtPassEx.Text
        Me.Close()


    End Sub

    Private Sub ButESC_Click(sender As Object, e As EventArgs) Handles ButESC.Click

        Me.Close()

    End Sub

    Private Sub ButPass_Click(sender As Object, e As EventArgs) Handles ButPass.Click

        Call Intern_PassEX()

    End Sub

    Private Sub But_Copy_Click(sender As Object, e As EventArgs) Handles But_Copy.Click

        On Error Resume Next
        Clipboard.Clear()
        ' Clipboard errors are ignored by On Error Resume Next, so a failed copy does nothing
        ' silently.
        Clipboard.SetText(txtPassEx.Text)
        On Error GoTo 0

    End Sub

    Private Sub Co_PassEX_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Co_PassEX.SelectedIndexChanged

        If isStart Then Call Intern_PassEX()

    End Sub

    Private Sub Chk_PassEX_CheckedChanged(sender As Object, e As EventArgs)

        If isStart Then Call Intern_PassEX()

    End Sub

    Private Sub Co_PassEX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Co_PassEX.KeyPress
        ' Blocking typed input leaves only list values, which CInt in Intern_PassEX relies on.
        e.Handled = True
    End Sub

#Region "Intern"

    Private Sub Intern_PassEX()

        Dim NewFontSize As Single

        ' Longer passwords get smaller fonts so the text fits, e.g. 8 characters use 38 pt and 64
        ' use 18 pt.
        Select Case CInt(Co_PassEX.Text)
            Case 8
                NewFontSize = 38
            Case 16
                NewFontSize = 36
            Case 32
                NewFontSize = 20
            Case 64
                NewFontSize = 18
        End Select

        Dim NewFont As Font
        NewFont = New Font(txtPassEx.Font.Name, NewFontSize, FontStyle.Regular)
        txtPassEx.Font = NewFont

        txtPassEx.Text = GetPassString(CInt(Co_PassEX.Text))
        ' The failure text has 34 characters, which matches no listed length, so OK is disabled
        ' whenever generation fails.
        If txtPassEx.Text.Length = CInt(Co_PassEX.Text) Then ButOK.Enabled = True Else ButOK.Enabled = False

    End Sub

    Private Function GetPassString(ByVal CharAnz As Integer) As String

        On Error Resume Next

        Dim i As Integer
        Dim Count As Integer
        Dim BewegenRan As New System.Security.Cryptography.RNGCryptoServiceProvider
        ' 60 letters and digits plus 14 special characters give a pool of 74 symbols.
        Dim Anz_Zeichen As String = "ABCDEFGHJKLMNOPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz0123456789"
        Dim SondZeichen As String = "!$%&/\()=?#*+-"
        Dim gesamt = Anz_Zeichen & SondZeichen

        Dim Anz_Mix As New System.Text.StringBuilder
        Dim GenZeichen As String = ""

        Dim Zeichen = gesamt.ToCharArray()
        ' Duplicate draws are discarded, so 1000 draws cap the loop. Getting 64 distinct characters
        ' out of 74 takes about 145 draws on average.
        For Count = 1 To 1000
            i += 1
            Dim AddStr As Integer = SecureNext(BewegenRan, Zeichen.Length)
            ' Each symbol is used at most once, so a 64-character password takes 64 of the 74
            ' symbols.
            If Not GenZeichen.Contains(CStr(Zeichen(AddStr))) Then
                GenZeichen += CStr(Zeichen(AddStr))
                Anz_Mix.Append(Zeichen(AddStr))
            End If
            If GenZeichen.Length >= CharAnz Then Exit For
        Next

        ' Success needs no runtime error, fewer than 1000 iterations and exactly CharAnz
        ' characters; anything else returns the fixed German error message.
        If Err.Number = 0 And (i < 1000) And GenZeichen.Length = CharAnz Then
            GetPassString = Anz_Mix.ToString
        Else
            GetPassString = "Fehler bei der Passworterstellung."
        End If
        On Error GoTo 0

    End Function

    Private Shared Function SecureNext(ByVal Rng As System.Security.Cryptography.RandomNumberGenerator, ByVal MaxValue As Integer) As Integer

        Dim Buffer(3) As Byte
        ' Limit is the largest multiple of MaxValue not above UInteger.MaxValue. Draws at or above
        ' it are redrawn, so Value Mod MaxValue is uniform. With MaxValue 74, only the top
        ' (2^32−1) Mod 74 values are rejected.
        Dim Limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(MaxValue))
        Dim Value As UInteger
        Do
            Rng.GetBytes(Buffer)
            Value = BitConverter.ToUInt32(Buffer, 0)
        Loop While Value >= Limit
        Return CInt(Value Mod CUInt(MaxValue))

    End Function

#End Region

End Class
