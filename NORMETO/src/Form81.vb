''' <summary>
''' Dialog to create (Form81_View True) or edit (False) the appointment TER(Form81_Index); the
''' caller reads Form81_OK, and ListCal_Load selects the row of Form81_KEY.
''' </summary>
Public Class Form81
    ''' <summary>
    ''' Stays False until Load has filled every field, so the change handlers only count from then.
    ''' </summary>
    Dim IsStart As Boolean
    ''' <summary>
    ''' TERM.Interval of each entry of CB1, in list order.
    ''' </summary>
    ReadOnly IntervalWert() As Integer = {0, 1, 7, 14, 21, 28, 91, 92, 100}

    Private Sub Form81_Load(sender As Object, e As EventArgs) Handles Me.Load
        InWork = True
        ' Reset the output first; closing without OK must leave Form81_OK False.
        Form81_OK = False
        Set_Color() 'Design setzen ...

        Select Case Form81_View
            Case True
                Me.Text = "Termin erstellen ..."
                ButOK.Text = "&Erstellen"
                ' An empty date means today, which the picker already shows.
                If Form81_Date <> "" Then DTP1.Value = Date.ParseExact(Form81_Date, "dd.MM.yyyy", Nothing)
                ChkOneDay.Checked = True
                CB1.SelectedIndex = 0
                CB2.SelectedIndex = 0

            Case False
                ' A repeat row (Temp) stands for the stored entry with the same GKEY; that one is
                ' edited, and Form81_Index moves to it.
                If TER(Form81_Index).Temp Then
                    For i = 1 To TPAnz
                        If TER(i).Temp = False And TER(i).GKEY = TER(Form81_Index).GKEY Then Form81_Index = i : Exit For
                    Next
                End If
                With TER(Form81_Index)
                    Me.Text = "Termin " & ANF & .Name & ANF & " bearbeiten ..."
                    ButOK.Text = "&OK"
                    TB1.Text = .Name
                    DTP1.Value = Date.ParseExact(.Datum, "dd.MM.yyyy", Nothing)
                    TB2.Text = .Time
                    ChkOneDay.Checked = .OneDay
                    CB1.SelectedIndex = Math.Max(0, Array.IndexOf(IntervalWert, .Interval))
                    NUD1.Value = Math.Max(1, .IntervalMonth)
                    CB2.SelectedIndex = .Farbe
                End With
        End Select

        IsStart = True
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub Form81_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub Form81_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InWork = False
    End Sub
    Private Sub Set_Color()
        BackColor = ASet.f7_Color0
        ForeColor = ASet.f7_Color1
        For Each C As Control In Controls
            If TypeOf C Is Button And ASet.f1_DarkMode Then
                CType(C, Button).FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
                C.BackColor = Color.FromArgb(70, 70, 70)
            ElseIf TypeOf C Is TextBox Or TypeOf C Is ComboBox Or TypeOf C Is NumericUpDown Then
                C.BackColor = If(ASet.f1_DarkMode, Color.FromArgb(70, 70, 70), Color.FromArgb(230, 230, 230))
                C.ForeColor = ASet.f7_Color1
            End If
        Next
    End Sub
    ''' <summary>
    ''' The time as stored: "" for an all-day entry, otherwise "HH:mm" from Form25.
    ''' </summary>
    Private Function Zeit() As String
        Return If(ChkOneDay.Checked, "", TB2.Text)
    End Function
    ''' <summary>
    ''' OK needs a name and either all-day or a time; when editing, also one changed field.
    ''' </summary>
    Private Sub ButOK_Enabled()
        NUD1.Enabled = IntervalWert(Math.Max(0, CB1.SelectedIndex)) = 100
        If IsStart = False Then Exit Sub
        Dim xOK As Boolean = TB1.Text.Trim <> "" And (ChkOneDay.Checked Or TB2.Text <> "")
        If Form81_View = False Then
            With TER(Form81_Index)
                xOK = xOK And (TB1.Text.Trim <> .Name Or Format(DTP1.Value, "dd.MM.yyyy") <> .Datum Or Zeit() <> .Time Or ChkOneDay.Checked <> .OneDay Or
                    IntervalWert(CB1.SelectedIndex) <> .Interval Or NUD1.Value <> .IntervalMonth Or CB2.SelectedIndex <> .Farbe)
            End With
        End If
        ButOK.Enabled = xOK
    End Sub
    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        Dim T As New TERM With {.GKEY = Guid.NewGuid.ToString, .Name = TB1.Text.Trim, .Datum = Format(DTP1.Value, "dd.MM.yyyy"), .Time = Zeit(),
            .OneDay = ChkOneDay.Checked, .Interval = IntervalWert(CB1.SelectedIndex), .IntervalMonth = CInt(NUD1.Value), .Farbe = CB2.SelectedIndex}
        If Form81_View Then
            ' A new entry is appended; TER is Nothing while no calendar file exists.
            TPAnz += 1
            ReDim Preserve TER(TPAnz)
            Form81_Index = TPAnz
        Else
            T.GKEY = TER(Form81_Index).GKEY
        End If
        T.KeyOne = T.GKEY
        ' Same sort key as ListCal_Load: yyyyMMdd, the time without colon or "0000", the name.
        T.SortT = Format(DTP1.Value, "yyyyMMdd") & If(T.Time = "", "0000", T.Time.Replace(":", "")) & T.Name
        TER(Form81_Index) = T
        Form81_KEY = T.GKEY
        DataCal_Edit = True
        Form81_OK = True
        Me.Close()
    End Sub
    Private Sub ButESC_Click(sender As Object, e As EventArgs) Handles ButESC.Click
        Me.Close()
    End Sub
    Private Sub But_Time_Click(sender As Object, e As EventArgs) Handles But_Time.Click
        ANT25Time = TB2.Text
        ANT25Bez = "Termin"
        Form25.ShowDialog()
        Form25 = Nothing
        If ANT25 Then
            TB2.Text = ANT25Time
            ChkOneDay.Checked = False
        End If
        ANT25 = False
        ANT25Time = ""
    End Sub
    Private Sub ChkOneDay_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOneDay.CheckedChanged
        ' An all-day entry keeps no time.
        If ChkOneDay.Checked Then TB2.Text = ""
        ButOK_Enabled()
    End Sub
    Private Sub CB2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB2.SelectedIndexChanged
        ' Colour n is shown in the calendar as image n + 4, imgcal20 to imgcal26.
        PicFarbe.Image = CType(My.Resources.ResourceManager.GetObject("imgcal2" & CB2.SelectedIndex), Image)
        ButOK_Enabled()
    End Sub
    Private Sub Field_Changed(sender As Object, e As EventArgs) Handles TB1.TextChanged, TB2.TextChanged, DTP1.ValueChanged, CB1.SelectedIndexChanged, NUD1.ValueChanged
        ButOK_Enabled()
    End Sub
End Class
