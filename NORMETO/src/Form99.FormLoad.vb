' Restores window bounds and search history from the ASet settings when the form loads, and writes
' bounds and the search-option flag back when it closes. Form99Dock records the docking state: 0
' is undocked, 1 is left of Form1 and 2 is right of Form1. The two dock buttons set it from
' Form1's bounds and the primary screen's working area, LocationChanged clears it after startup,
' and Move mirrors Normal/Minimized states onto Form1 while docked. ComboS holds the search
' history and ComboE gets a copy, while ButS_Enabled decides whether a search can start.
' DataImages_Load fixes the image-list indexes that Form22ImageCount and ImageCountOpen point
' into.
Imports System.Threading
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' IsStart is set only as the last step, so LocationChanged ignores every position change made
    ''' while loading, including the one from Form1.Form99_Dock.
    ''' </summary>
    Private Sub Form99_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Form99ON marks the form as open until FormClosing resets it.
        Form99ON = True

        ' These bounds are written back in FormClosing only when the window state is Normal, so
        ' they never hold maximized or minimized geometry.
        Me.Left = ASet.f99_Left
        Me.Top = ASet.f99_Top
        Me.Width = ASet.f99_Width
        Me.Height = ASet.f99_Height

        ' PanelE is kept at the same location and size as PanelS, so bringing PanelS to the front
        ' decides which of the two is shown.
        PanelS.BringToFront()

        ' List_Chance stays True while the lists and combo boxes are filled and is set back to
        ' False before docking.
        List_Chance = True

        SetColor()

        DataImages_Load()


        ListGrp_Load()
        ListFeld_Load()
        CheckSearch.Checked = ASet.f3_chkSearch

        ' Slot 01 through 09 are added in order and slot 00 comes last, with empty slots skipped.
        ' For example, if only 01 and 03 are filled, ComboS gets two items in that order.
        ComboS.Items.Clear()
        If ASet.f3_search01 <> "" Then ComboS.Items.Add(ASet.f3_search01)
        If ASet.f3_search02 <> "" Then ComboS.Items.Add(ASet.f3_search02)
        If ASet.f3_search03 <> "" Then ComboS.Items.Add(ASet.f3_search03)
        If ASet.f3_search04 <> "" Then ComboS.Items.Add(ASet.f3_search04)
        If ASet.f3_search05 <> "" Then ComboS.Items.Add(ASet.f3_search05)
        If ASet.f3_search06 <> "" Then ComboS.Items.Add(ASet.f3_search06)
        If ASet.f3_search07 <> "" Then ComboS.Items.Add(ASet.f3_search07)
        If ASet.f3_search08 <> "" Then ComboS.Items.Add(ASet.f3_search08)
        If ASet.f3_search09 <> "" Then ComboS.Items.Add(ASet.f3_search09)
        If ASet.f3_search00 <> "" Then ComboS.Items.Add(ASet.f3_search00)

        CheckSearch.Checked = ASet.f3_chkSearch
        ' While the option is checked, the history just loaded is dropped and all ten slots are
        ' emptied in ASet, so none of it survives into the next session. Otherwise the text is
        ' preset from slot 01, which is empty if that slot is empty.
        If CheckSearch.Checked Then
            ComboS.Items.Clear()
            ASet.f3_search01 = ""
            ASet.f3_search02 = ""
            ASet.f3_search03 = ""
            ASet.f3_search04 = ""
            ASet.f3_search05 = ""
            ASet.f3_search06 = ""
            ASet.f3_search07 = ""
            ASet.f3_search08 = ""
            ASet.f3_search09 = ""
            ASet.f3_search00 = ""
            ComboS.Text = ""
        Else
            ComboS.Text = ASet.f3_search01
        End If


        ' ComboE copies whatever ComboS holds at this point, so it stays empty when the history
        ' was cleared above.
        ComboE.Items.Clear()
        For i As Integer = 0 To ComboS.Items.Count - 1
            ComboE.Items.Add(ComboS.Items(i))
        Next i


        ComboE.Text = ""

        ' Nothing here reverses these two settings when f7_BackNO is False.
        If ASet.f7_BackNO Then
            ToolS_Back.Visible = True
            LabEBkp.Visible = False
        End If

        List_Chance = False
        ' A nonzero Form99Dock at load makes Form1 reposition the pair. In that case the undock
        ' button is shown.
        If Form99Dock > 0 Then
            Form1.Form99_Dock()
            ToolS_DockDel.Visible = True
        Else
            ToolS_DockDel.Visible = False
        End If

        ButS_Enabled()
        ButE_Enabled()

        ' OldLocation is taken after docking, so LocationChanged compares against the final start
        ' position.
        OldLocation = Me.Location

        IsStart = True

    End Sub

    Private Sub Form99_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' Closing while maximized or minimized leaves the previously stored bounds in ASet
        ' unchanged.
        If Me.WindowState = FormWindowState.Normal Then
            ASet.f99_Left = Me.Left
            ASet.f99_Top = Me.Top
            ASet.f99_Width = Me.Width
            ASet.f99_Height = Me.Height
        End If

        ASet.f3_chkSearch = CheckSearch.Checked

        Form99ON = False

    End Sub

    Private Sub Form99_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        '27   Taste ESC  (CHR$(27)

        Select Case e.KeyCode
            ' F4 always closes the form. Escape only sets SearchESC while SearchRUN is set,
            ' leaving the search code to react, and closes the form otherwise.
            Case Keys.F4
                Me.Close()
            Case Keys.Escape
                If SearchRUN Then
                    SearchESC = True
                Else
                    Me.Close()
                End If
        End Select

    End Sub

    Private Sub Form99_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' PanelE follows PanelS on every resize step, so switching panels shows the same area.
        PanelE.Location = PanelS.Location
        PanelE.Size = PanelS.Size

    End Sub

    Private Sub Form99_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        PanelE.Location = PanelS.Location
        PanelE.Size = PanelS.Size

        ' A ListView width of -1 sizes column 0 to its longest item, and -2 sizes column 1 to its
        ' header and lets the last column fill the remaining width. This is skipped when the list
        ' is empty.
        If ListGrp.Items.Count > 0 Then
            ListGrp.Columns(0).Width = -1
            ListGrp.Columns(1).Width = -2
        End If

        ' Docking is offered only when both windows are Normal, because the dock calculations use
        ' Form1's current bounds.
        If Form1.WindowState = FormWindowState.Normal And Me.WindowState = FormWindowState.Normal Then
            ToolS_DockLeft.Enabled = True
            ToolS_DockRight.Enabled = True
        Else
            ToolS_DockRight.Enabled = False
            ToolS_DockLeft.Enabled = False
        End If

    End Sub

    Private Sub Form99_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' While docked, only the Normal and Minimized states are passed on to Form1. Maximizing is
        ' not mirrored.
        If Me.WindowState = FormWindowState.Normal And Form99Dock > 0 Then
            Form1.WindowState = FormWindowState.Normal
        End If
        If Me.WindowState = FormWindowState.Minimized And Form99Dock > 0 Then
            Form1.WindowState = FormWindowState.Minimized
        End If

        If ListGrp.Items.Count > 0 Then
            ListGrp.Columns(0).Width = -1
            ListGrp.Columns(1).Width = -2
        End If

    End Sub

    Private Sub Form99_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

        ' Undocks when the location differs from the start position after loading, unless
        ' Form99Move is set. The dock handlers assign Form99Dock only after moving, so their own
        ' moves cannot cancel the new value.
        If Form99Dock > 0 And IsStart Then
            If Me.Location <> OldLocation Then
                If Not Form99Move Then
                    Form99Dock = 0
                    ToolS_DockDel.Visible = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order of the Add calls fixes every index. Indexes 0 to 15 are the first block, 16 to 18
    ''' the three dat images, and 19 to 27 the first ImgOrd16 block. That makes Form22ImageCount 28,
    ''' which is the first index of the second ImgOrd16 block. Inserting or removing an image
    ''' anywhere earlier shifts every index after it.
    ''' </summary>
    Private Sub DataImages_Load()

        DataImages.Images.Clear()

        DataImages.Images.Add(ImgCC(0)) ' ddd
        DataImages.Images.Add(ImgCC(1)) ' star
        DataImages.Images.Add(ImgCC(2)) ' lock
        DataImages.Images.Add(ImgCC(3)) ' link
        DataImages.Images.Add(ImgCC(4)) ' flag
        DataImages.Images.Add(ImgCC(5)) ' flag
        DataImages.Images.Add(ImgCC(6)) ' flag
        DataImages.Images.Add(ImgCC(7)) ' flag
        DataImages.Images.Add(ImgCC(8)) ' flag
        DataImages.Images.Add(My.Resources.ad_016)
        DataImages.Images.Add(ImgOrd16(0)) ' Liste Grp
        DataImages.Images.Add(ImgOrd16(0)) ' Liste Each
        DataImages.Images.Add(ImgOrd16(9)) ' Liste Grp on Page
        DataImages.Images.Add(ImgOrd16(9)) ' Liste Each on Page
        DataImages.Images.Add(ImgCC(0)) ' Liste Each on Page ddd
        DataImages.Images.Add(My.Resources.minus_16) ' dummy

        DataImages.Images.Add(My.Resources.dat_top_16) ' new
        DataImages.Images.Add(My.Resources.dat_down_16) ' new
        DataImages.Images.Add(My.Resources.dat_null_16) ' new

        DataImages.Images.Add(ImgOrd16(5))
        DataImages.Images.Add(ImgOrd16(2))
        DataImages.Images.Add(ImgOrd16(3))
        DataImages.Images.Add(ImgOrd16(4))
        DataImages.Images.Add(ImgOrd16(1))
        DataImages.Images.Add(ImgOrd16(6))
        DataImages.Images.Add(ImgOrd16(7))
        DataImages.Images.Add(ImgOrd16(8))
        DataImages.Images.Add(ImgOrd16(0)) ' dummy

        Form22ImageCount = DataImages.Images.Count

        DataImages.Images.Add(ImgOrd16(5))
        DataImages.Images.Add(ImgOrd16(2))
        DataImages.Images.Add(ImgOrd16(3))
        DataImages.Images.Add(ImgOrd16(4))
        DataImages.Images.Add(ImgOrd16(1))
        DataImages.Images.Add(ImgOrd16(6))
        DataImages.Images.Add(ImgOrd16(7))
        DataImages.Images.Add(ImgOrd16(8))
        DataImages.Images.Add(ImgOrd16(0)) ' dummy

        DataImages.Images.Add(My.Resources.null_16)

        DataImages.Images.Add(ImgCC(0)) ' ddd
        DataImages.Images.Add(ImgCC(1)) ' star
        DataImages.Images.Add(ImgCC(2)) ' lock
        DataImages.Images.Add(ImgCC(3)) ' link
        DataImages.Images.Add(ImgCC(4)) ' flag
        DataImages.Images.Add(ImgCC(5)) ' flag
        DataImages.Images.Add(ImgCC(6)) ' flag
        DataImages.Images.Add(ImgCC(7)) ' flag
        DataImages.Images.Add(ImgCC(8)) ' flag

        DataImages.Images.Add(My.Resources.tree_t001)
        DataImages.Images.Add(My.Resources.null_16) ' dummy

        ' At this point there are 49 images, so ImageCountOpen is 48, the index of the null_16
        ' dummy. fileopen_18 lands at 49 and drop_white at 53.
        ImageCountOpen = DataImages.Images.Count - 1

        DataImages.Images.Add(My.Resources.fileopen_18)
        DataImages.Images.Add(My.Resources.fileedit_18)
        DataImages.Images.Add(My.Resources.fav_16b)
        DataImages.Images.Add(My.Resources.link_16)
        DataImages.Images.Add(My.Resources.drop_white)


        ' ImgRegA(n) lands at index n-1 (0 to 9). ImgRegB(1) is added twice, at 10 and 11, so
        ' ImgRegB(n) sits at 10+n, and edit_mark1 and edit_mark2 take 21 and 22.
        RegisterImages.Images.Clear()

        RegisterImages.Images.Add(ImgRegA(1))
        RegisterImages.Images.Add(ImgRegA(2))
        RegisterImages.Images.Add(ImgRegA(3))
        RegisterImages.Images.Add(ImgRegA(4))
        RegisterImages.Images.Add(ImgRegA(5))
        RegisterImages.Images.Add(ImgRegA(6))
        RegisterImages.Images.Add(ImgRegA(7))
        RegisterImages.Images.Add(ImgRegA(8))
        RegisterImages.Images.Add(ImgRegA(9))
        RegisterImages.Images.Add(ImgRegA(10))

        RegisterImages.Images.Add(ImgRegB(1))
        RegisterImages.Images.Add(ImgRegB(1))
        RegisterImages.Images.Add(ImgRegB(2))
        RegisterImages.Images.Add(ImgRegB(3))
        RegisterImages.Images.Add(ImgRegB(4))
        RegisterImages.Images.Add(ImgRegB(5))
        RegisterImages.Images.Add(ImgRegB(6))
        RegisterImages.Images.Add(ImgRegB(7))
        RegisterImages.Images.Add(ImgRegB(8))
        RegisterImages.Images.Add(ImgRegB(9))
        RegisterImages.Images.Add(ImgRegB(10))

        RegisterImages.Images.Add(My.Resources.edit_mark1)
        RegisterImages.Images.Add(My.Resources.edit_mark2)


    End Sub


    ''' <summary>
    ''' Only dark mode changes anything; otherwise the designer colors stay. A single
    ''' ContextDColorTable instance is shared by the renderers of the tool strip and all three
    ''' context menus.
    ''' </summary>
    Private Sub SetColor()

        If ASet.f1_DarkMode Then

            SetContextDColor = New ContextDColorTable
            SetContextDColor.UseSystemColors = False

            ToolS.Renderer = New TSRendererD(SetContextDColor)
            ContextG.Renderer = New TSRendererD(SetContextDColor)
            ContextL.Renderer = New TSRendererD(SetContextDColor)
            ContextE.Renderer = New TSRendererD(SetContextDColor)

            ToolS.BackColor = Color.FromArgb(50, 50, 50)
            ContextG.BackColor = Color.FromArgb(50, 50, 50)
            ContextL.BackColor = Color.FromArgb(50, 50, 50)
            ContextE.BackColor = Color.FromArgb(50, 50, 50)

            ToolS.ForeColor = Color.WhiteSmoke
            ContextG.ForeColor = Color.WhiteSmoke
            ContextL.ForeColor = Color.WhiteSmoke
            ContextE.ForeColor = Color.WhiteSmoke

            ' Shades step from 30 for the form, to 50 for panels, menus and combos, to 70 for
            ' lists and buttons, with 120 for button borders.
            Me.BackColor = Color.FromArgb(30, 30, 30)

            PanelS.BackColor = Color.FromArgb(50, 50, 50)
            PanelE.BackColor = Color.FromArgb(50, 50, 50)

            ComboS.BackColor = Color.FromArgb(50, 50, 50)
            ComboE.BackColor = Color.FromArgb(50, 50, 50)

            ListGrp.BackColor = Color.FromArgb(70, 70, 70)
            ListFeld.BackColor = Color.FromArgb(70, 70, 70)
            ListE.BackColor = Color.FromArgb(70, 70, 70)

            ComboS.ForeColor = Color.WhiteSmoke
            ComboE.ForeColor = Color.WhiteSmoke
            ListGrp.ForeColor = Color.White
            ListFeld.ForeColor = Color.White
            ListE.ForeColor = Color.White

            CheckSearch.ForeColor = Color.White
            CheckDB.ForeColor = Color.White

            LabFeld.ForeColor = Color.White
            CheckKlein.ForeColor = Color.White
            CheckUnder.ForeColor = Color.White

            LabEDbl.ForeColor = Color.White
            LabEBkp.ForeColor = Color.White

            LabE.ForeColor = Color.DarkOrange
            LabInfo.ForeColor = Color.DarkOrange
            LabS.ForeColor = Color.DarkOrange

            ButS.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButE.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButB.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            ButS.BackColor = Color.FromArgb(70, 70, 70)
            ButE.BackColor = Color.FromArgb(70, 70, 70)
            ButB.BackColor = Color.FromArgb(70, 70, 70)

            ButS.ForeColor = Color.White
            ButE.ForeColor = Color.White
            ButB.ForeColor = Color.White


        End If

    End Sub

    Private Sub CheckSearch_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSearch.CheckedChanged

        ' Checking the option immediately clears ComboS and all ten slots. Unchecking it only
        ' stores the flag and does not bring any history back.
        ASet.f3_chkSearch = CheckSearch.Checked
        If CheckSearch.Checked Then
            ComboS.Items.Clear()
            ASet.f3_search01 = ""
            ASet.f3_search02 = ""
            ASet.f3_search03 = ""
            ASet.f3_search04 = ""
            ASet.f3_search05 = ""
            ASet.f3_search06 = ""
            ASet.f3_search07 = ""
            ASet.f3_search08 = ""
            ASet.f3_search09 = ""
            ASet.f3_search00 = ""
        End If


    End Sub


    Private Sub ToolS_DockLeft_Click(sender As Object, e As EventArgs) Handles ToolS_DockLeft.Click
        ' Any runtime error in this handler is skipped and execution continues with the next
        ' statement.
        On Error Resume Next

        Debug.Print("Screen.PrimaryScreen.WorkingArea.Width " & Screen.PrimaryScreen.WorkingArea.Width)

        If Form1.WindowState = FormWindowState.Normal Then

            ' PX is Form1's total non-client width (outer width minus client width). It is added
            ' back so the two windows overlap by that amount.
            Dim PX As Integer = Form1.Width - Form1.ClientSize.Width

            ' With room to the left of Form1, Form99 is placed there. For example, with Form1.Left
            ' 600, FormMinWidth 400 and PX 16, Me.Left becomes 216 and its right edge is at 616.
            If Form1.Left > FormMinWidth Then
                Debug.Print("ToolS_DockLeft 1")
                Me.Width = FormMinWidth
                Me.Height = Form1.Height
                Me.Left = Form1.Left - FormMinWidth + PX
                Me.Top = Form1.Top
                Form99Dock = 1
            Else
                ' With no room on the left but both widths fitting on screen, Form1 is shifted
                ' right so that Form99 starts at x = 0. If the two widths add up exactly to the
                ' working width, no branch applies and nothing moves.
                If Form1.Width + FormMinWidth < Screen.PrimaryScreen.WorkingArea.Width Then
                    Debug.Print("ToolS_DockLeft 2")
                    Form1.Left = FormMinWidth - PX
                    Me.Width = FormMinWidth
                    Me.Height = Form1.Height
                    Me.Left = 0
                    Me.Top = Form1.Top
                    Form99Dock = 1
                Else
                    If Form1.Width + FormMinWidth > Screen.PrimaryScreen.WorkingArea.Width Then
                        Debug.Print("ToolS_DockLeft 3")

                        ' When the pair is wider than the screen, Form1 is shrunk to the remaining
                        ' width. With a working width of 1920 and FormMinWidth 400, Y1 is 1520 and
                        ' Form1 ends up at Left 384 with Width 1536. This happens only when Y1
                        ' exceeds 1000 + FormMinWidth; otherwise Form99Dock is left unchanged.
                        Dim Y1 As Integer = Screen.PrimaryScreen.WorkingArea.Width - FormMinWidth

                        If Y1 > 1000 + FormMinWidth Then

                            Form1.Left = FormMinWidth - PX
                            Form1.Width = Y1 + PX
                            Me.Width = FormMinWidth
                            Me.Height = Form1.Height
                            Me.Left = 0
                            Me.Top = Form1.Top
                            Form99Dock = 1
                        End If

                    End If
                End If
            End If

            ' This is re-evaluated here because moves above may have made LocationChanged clear
            ' the previous dock state and hide the button.
            If Form99Dock > 0 Then
                ToolS_DockDel.Visible = True
            Else
                ToolS_DockDel.Visible = False
            End If

        End If

        On Error GoTo 0
    End Sub

    Private Sub ToolS_DockRight_Click(sender As Object, e As EventArgs) Handles ToolS_DockRight.Click
        On Error Resume Next


        If Form1.WindowState = FormWindowState.Normal Then

            Dim PX As Integer = Form1.Width - Form1.ClientSize.Width

            ' The first case places Form99 directly against Form1's right edge, again overlapping
            ' by PX, when it fits inside the working width.
            If Form1.Left + Form1.Width - PX + FormMinWidth < Screen.PrimaryScreen.WorkingArea.Width Then
                Debug.Print("ToolS_DockRight 1")
                Me.Width = FormMinWidth
                Me.Height = Form1.Height
                Me.Left = Form1.Left + Form1.Width - PX
                Me.Top = Form1.Top
                Form99Dock = 2
            Else
                If Form1.Width + FormMinWidth < Screen.PrimaryScreen.WorkingArea.Width Then
                    Debug.Print("ToolS_DockRight 2")
                    ' In the second case, Form1.Left is set to W - Form1.Width - FormMinWidth +
                    ' PX, where W is the working width, so Me.Left becomes W - FormMinWidth and
                    ' Form99 ends at the screen's right edge.
                    Form1.Left = Screen.PrimaryScreen.WorkingArea.Width - Form1.Width - FormMinWidth + PX
                    Me.Width = FormMinWidth
                    Me.Height = Form1.Height
                    Me.Left = Form1.Left + Form1.Width - PX
                    Me.Top = Form1.Top
                    Form99Dock = 2
                Else
                    If Form1.Width + FormMinWidth > Screen.PrimaryScreen.WorkingArea.Width Then
                        Debug.Print("ToolS_DockRight 3")

                        ' With W 1920, FormMinWidth 400 and PX 16, Y1 is 1536. Form1 becomes 1536
                        ' wide at x = 0 and Form99 starts at 1520, ending at 1920. Nothing happens
                        ' unless Y1 exceeds 1000 + FormMinWidth.
                        Dim Y1 As Integer = Screen.PrimaryScreen.WorkingArea.Width - FormMinWidth + PX

                        If Y1 > 1000 + FormMinWidth Then
                            Form1.Width = Y1
                            Form1.Left = 0
                            Me.Width = FormMinWidth
                            Me.Height = Form1.Height
                            Me.Left = Y1 - PX
                            Me.Top = Form1.Top
                            Form99Dock = 2
                        End If

                    End If
                End If
            End If

            If Form99Dock > 0 Then
                ToolS_DockDel.Visible = True
            Else
                ToolS_DockDel.Visible = False
            End If

        End If
        On Error GoTo 0
    End Sub

    Private Sub ToolS_Back_Click(sender As Object, e As EventArgs) Handles ToolS_Back.Click

        Form1.Intern_Settings_Form99()

    End Sub


    Private Sub ToolS_DockDel_Click(sender As Object, e As EventArgs) Handles ToolS_DockDel.Click
        ' Only the flag is cleared. Both windows stay where they are.
        Form99Dock = 0
        ToolS_DockDel.Visible = False
    End Sub

    Private Sub ToolS_Print_Click(sender As Object, e As EventArgs) Handles ToolS_Print.Click
        ' The button is hidden before printing. ToolS_Print_Visible decides when it is shown
        ' again.
        ToolS_Print.Visible = False
        Form1.Intern_Print(1)
        Form1.Focus()
    End Sub

    ''' <summary>
    ''' The print button is shown only when ListE has items, at least one DATA entry from 1 to
    ''' DataSumme is marked, and ButE is visible. If DataSumme is 0, the loop does not run and the
    ''' button stays hidden.
    ''' </summary>
    Private Sub ToolS_Print_Visible()

        If ListE.Items.Count > 0 Then

            Dim MARK As Integer = 0

            For a As Integer = 1 To DataSumme
                If DATA(a).MARK Then MARK += 1
            Next
            If MARK > 0 Then
                If ButE.Visible Then
                    ToolS_Print.Visible = True
                Else
                    ToolS_Print.Visible = False
                End If
            Else
                ToolS_Print.Visible = False
            End If

        Else
            ToolS_Print.Visible = False
        End If

    End Sub

    Private Sub ButB_Click(sender As Object, e As EventArgs) Handles ButB.Click

        ListE.Items.Clear()
        ComboE.Text = ""

        PanelE.Visible = False
        ' ReDim with an upper bound of 0 leaves FoundFL with a single element, index 0.
        FFAnz = 0

        ReDim FoundFL(FFAnz)

        ButS_Enabled()
        ButE_Enabled()
        ColumnH3.Text = "Inhalt"

        ButE.Visible = True

        ' The view returns from the result panel to the search panel with the cursor in ComboS.
        PanelS.Visible = True
        PanelS.BringToFront()
        ComboS.Focus()

    End Sub

    Private Sub ComboS_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboS.KeyDown
        ' The enabled state is recomputed first, so Enter acts on the current text. Enter does
        ' nothing while ButS is disabled.
        ButS_Enabled()

        If ButS.Enabled Then
            If e.KeyCode = Keys.Enter Then
                ButS_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ComboS_TextChanged(sender As Object, e As EventArgs) Handles ComboS.TextChanged
        ButS_Enabled()
    End Sub


    Private Sub ButS_Click(sender As Object, e As EventArgs) Handles ButS.Click

        Search_Start()

    End Sub

    Private Sub ButS_Enabled()
        ' With CheckDB checked, no group has to be checked. Otherwise at least one group, at least
        ' one field and non-empty search text are all required. VB's And evaluates every operand.
        If CheckDB.Checked = True Then
            If ListFeld.CheckedItems.Count > 0 And ComboS.Text <> "" Then
                ButS.Enabled = True
            Else
                ButS.Enabled = False
            End If
        Else
            If ListFeld.CheckedItems.Count > 0 And ListGrp.CheckedItems.Count > 0 And ComboS.Text <> "" Then
                ButS.Enabled = True
            Else
                ButS.Enabled = False
            End If
        End If
    End Sub


End Class
