''' <summary>
''' Lets the user choose a subset of the shared tag list: on load it lists AllTags(1..AnzTags) and
''' pre-checks names already in BAllTags(1..BAnzTags), and SET writes the checked names back into
''' BAllTags. Form12OK starts False and becomes True only when SET leaves at least one tag chosen,
''' so the caller can tell a confirmed choice from Escape or ESC. InWork is True from Load until the
''' form closes.
''' </summary>
Public Class Form12

    ''' <summary>
    ''' Set by But_All_Click while it checks every item, so the ItemChecked handler does not
    ''' re-evaluate the buttons once per item.
    ''' </summary>
    Dim NoListViewChecked As Boolean

    Private Sub Form12_Load(sender As Object, e As EventArgs) Handles Me.Load
        '
        ' Positionierung am rechten Rand oberhalb von Form1 ...
        '
        Left = Form1.Left + Form1.Width - Me.Width
        ' With Form1 at Top 100 and Height 800, this form 400 high, Status1 22, ToolV 30 and AH
        ' 40, Top becomes 100+800-400-22-30-40 = 408, so the bottom sits just above those bars;
        ' Left lines up both right edges.
        Dim AH As Integer = Form1.Kurz.Height
        If ASet.f7_chkDirekt = False Then AH = 0
        Top = Form1.Top + Form1.Height - Me.Height - Form1.Status1.Height - Form1.ToolV.Height - AH
        '
        ToolTip1.Active = ASet.f7_chkQuickInfo
        Form12OK = False
        InWork = True

        Call Form12_SetColor()
        List_AllTags()

    End Sub

    Private Sub Form12_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form12_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        InWork = False
    End Sub

    Private Sub Form12_SetColor()
        '
        ' Hintergrundfarbe übertragen ....
        '
        Me.BackColor = ASet.f7_Color0
        '
        ' Darkmode anpassen ....
        '
        If ASet.f1_DarkMode = True Then
            Lab_ListView.BackColor = Color.FromArgb(10, 10, 10)
            ListViewTags.BackColor = Color.FromArgb(10, 10, 10)
            ListViewTags.ForeColor = Color.WhiteSmoke
            '
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_All.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            '
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = But_SET.BackColor
            But_All.BackColor = But_SET.BackColor
            '
            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = But_SET.ForeColor
            But_All.ForeColor = But_SET.ForeColor
        End If
    End Sub

    Private Sub ListViewTags_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListViewTags.ItemChecked
        If NoListViewChecked = False Then
            If ListViewTags.CheckedItems.Count > 0 Then But_SET.Enabled = True Else But_SET.Enabled = False
            ' All is only shown here, never hidden; it is hidden by But_All_Click or when
            ' List_AllTags finds every item checked.
            If Not ListViewTags.Items.Count = ListViewTags.CheckedItems.Count Then But_All.Visible = True
        End If
    End Sub

    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        BAnzTags = 0
        ' The array is rebuilt 1-based with index 0 unused: three items with the first and third
        ' checked give BAnzTags 2, BAllTags(1) the first text and BAllTags(2) the third.
        ReDim BAllTags(0 To BAnzTags)

        For x As Integer = 0 To ListViewTags.Items.Count - 1
            If ListViewTags.Items(x).Checked = True Then
                BAnzTags += 1
                ReDim Preserve BAllTags(0 To BAnzTags)
                BAllTags(BAnzTags) = ListViewTags.Items(x).Text
            End If
        Next

        ' The earlier selection is already replaced even when nothing is checked; Form12OK then
        ' stays False.
        If BAnzTags > 0 Then Form12OK = True
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

    Private Sub But_All_Click(sender As Object, e As EventArgs) Handles But_All.Click
        NoListViewChecked = True
        For x As Integer = 0 To ListViewTags.Items.Count - 1
            ListViewTags.Items(x).Checked = True
        Next
        But_SET.Enabled = True
        But_All.Visible = False
        NoListViewChecked = False
    End Sub

    Private Sub List_AllTags()

        Dim CheckedCount As Integer

        If AnzTags > 0 Then

            ' Tags in die Liste eintragen ...
            ListViewTags.BeginUpdate()

            For n As Integer = 1 To AnzTags
                Dim itm As ListViewItem
                Dim OK As Boolean = False
                If BAnzTags > 0 Then
                    For nn As Integer = 1 To BAnzTags
                        ' Each matching entry adds to CheckedCount, so a name repeated in BAllTags
                        ' counts twice but still checks one item.
                        If BAllTags(nn) = AllTags(n) Then
                            CheckedCount += 1
                            OK = True
                        End If
                    Next
                End If
                ' Tag keeps n, the item's index into AllTags.
                itm = New ListViewItem(New String() {AllTags(n)}, 0) With {
                    .Tag = n,
                    .Checked = OK
                }
                ListViewTags.Items.AddRange(New ListViewItem() {itm})
            Next

            ListViewTags.EndUpdate()

        Else
            ' With no tags the list stays empty, so both counts below are 0: SET is disabled and
            ' All is hidden.
            LabTags.Visible = True
        End If

        If CheckedCount > 0 Then But_SET.Enabled = True Else But_SET.Enabled = False

        '
        ' Button ALL verschwindet wenn bereits alle Items markiert sind ....
        '
        If ListViewTags.Items.Count = ListViewTags.CheckedItems.Count Then But_All.Visible = False


    End Sub

End Class
