' Shows a dialog that lists the database entries held in RXX (indexes 1 to RXXAnz) and lets the
' user pick one to open. Load sizes the form, centres it over Form1, applies colours, fills two
' image lists and calls Load_RegistryList, which builds one ListView row per entry. Selecting a
' row stores its 1-based position in ListIndex and its ID text in ListID. OK, Enter, double-click
' and the context menu all go through Intern_OpenDB, which stores the chosen folder in Form14Exe,
' sets Form14OK and closes the form. The form size and the view mode are kept in ASet between
' openings.
Option Explicit On

Public Class Form14
    '
    Dim ResizeW As Integer
    Dim ResizeH As Integer
    '
    Dim ListIndex As Integer
    ''' <summary>
    ''' Text of column 8 of the selected row, or empty when nothing is selected; DoubleClick checks
    ''' it before opening.
    ''' </summary>
    Dim ListID As String
    '
    Private Sub Form14_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Reset first, so closing without a choice (Escape or Cancel) leaves the flag False and
        ' the path empty.
        Form14OK = False
        Form14Exe = ""
        '
        Me.Width = ASet.f14_Width
        Me.Height = ASet.f14_Height
        ' Centres the form over Form1: with Form1 at Left 100 and Width 1200, and this form 700
        ' wide, Left is 600 - 350 + 100 = 350.
        Me.Left = ((Form1.Width / 2) - (Me.Width / 2)) + Form1.Left
        Me.Top = ((Form1.Height / 2) - (Me.Height / 2)) + Form1.Top
        '
        Call Form14_SetColor()
        '
        ListView1.ShowItemToolTips = ASet.f7_chkQuickInfo
        ToolTip1.Active = ASet.f7_chkQuickInfo
        '
        ImageList16.Images.Add(My.Resources.adrls_016)
        ImageList16.Images.Add(My.Resources.normeto_016)
        ImageList16.Images.Add(My.Resources.adrlp_016)
        ImageList16.Images.Add(My.Resources.adrlp_016)
        ImageList16.Images.Add(My.Resources.adrlo_016)
        ImageList64.Images.Add(My.Resources.adrls_064)
        ImageList64.Images.Add(My.Resources.normeto_064)
        ImageList64.Images.Add(My.Resources.adrlp_064)
        ImageList64.Images.Add(My.Resources.adrlp_064)
        ImageList64.Images.Add(My.Resources.adrlo_064)
        '
        ListView1.SmallImageList = ImageList16
        ListView1.LargeImageList = ImageList64
        '
        Call Load_RegistryList()
        On Error GoTo 0
    End Sub
    Private Sub Form14_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub Form14_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ASet.f14_Width = Me.Width
        ASet.f14_Height = Me.Height
    End Sub
    Private Sub Form14_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        ResizeW = Me.Width
        ResizeH = Me.Height
    End Sub
    Private Sub Form14_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        On Error Resume Next
        ' Minimum size is 665 x 329. If either side is too small, both sides are reset, so a drag
        ' to 600 x 400 ends at 665 x 329.
        If Me.Width < 665 Or Me.Height < 329 Then
            Me.Width = 665
            Me.Height = 329
        End If
        ' The form may not be larger than Form1; both sides are again taken from Form1 together.
        If Me.Width > Form1.Width Or Me.Height > Form1.Height Then
            Me.Width = Form1.Width
            Me.Height = Form1.Height
        End If
        ' Re-centre only when the size changed, so a plain move keeps its new position.
        If Not Me.Width = ResizeW Or Not Me.Height = ResizeH Then
            Me.Left = ((Form1.Width / 2) - (Me.Width / 2)) + Form1.Left
            Me.Top = ((Form1.Height / 2) - (Me.Height / 2)) + Form1.Top
        End If
        On Error GoTo 0
    End Sub
    '
    Private Sub Form14_SetColor()
        ' Dark mode sets explicit colours on the list, the label and the buttons; light mode keeps
        ' the designer colours and only switches the context menu renderer.
        If ASet.f1_DarkMode Then
            '
            Me.BackColor = ASet.f7_Color0
            ListView1.BackColor = Color.FromArgb(10, 10, 10)
            ListView1.ForeColor = Color.WhiteSmoke
            '
            LabMaxList.BackColor = Me.BackColor
            LabMaxList.ForeColor = ASet.f7_Color1
            '
            ContextE.Renderer = New TSRendererD(SetContextDColor)
            '
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            '
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            '
            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_View.ForeColor = Color.White
            '
        Else
            ContextE.Renderer = New TSRendererD(SetContextBColor)
        End If
        ' The context menu takes its colours from ASet in both modes.
        ContextE.BackColor = ASet.f7_Color0
        ContextE.ForeColor = ASet.f7_Color1
        '
    End Sub
    Private Sub Load_RegistryList()
        '
        On Error Resume Next
        ' Headers are set on every reload. This order must match the string array built for each
        ' item below, and columns 3, 7 and 8 are addressed by index later.
        ListView1.Columns(0).Text = "Name"
        ListView1.Columns(1).Text = "Datenbank"
        ListView1.Columns(2).Text = "Version"
        ListView1.Columns(3).Text = "Datensätze"
        ListView1.Columns(4).Text = "Geändert"
        ListView1.Columns(5).Text = "Größe"
        ListView1.Columns(6).Text = "Starts"
        ListView1.Columns(7).Text = "Backup"
        ListView1.Columns(8).Text = "Registry ID"
        '
        Select Case ASet.f14_View
            Case 0
                ListView1.View = View.LargeIcon
                But_View.BackgroundImage = My.Resources.view4_16
            Case Else
                ListView1.View = View.Details
                But_View.BackgroundImage = My.Resources.view5_16
        End Select
        '
        Dim InNetw As String = ""
        Dim InByte As Long
        Dim InColor As Color
        Dim InSub As Integer
        '
        ListView1.Items.Clear()
        ListView1.BeginUpdate()
        ' With RXXAnz 0 the loop does not run and the list stays empty; each failing step is
        ' skipped because of On Error Resume Next.
        For i = 1 To RXXAnz
            Dim xColor As String = "Close"
            Dim xName As String = "Unbekannt"
            InNetw = ""
            InColor = ListView1.BackColor
            If Not RXX(i).XName = "" Then
                xName = RXX(i).XName
            End If
            ' The entry whose App folder equals ExeFolder is the running one. It gets its name
            ' from ASet, a highlighted background and the "Open" marker.
            If RXX(i).App = ExeFolder Then
                xName = ASet.f1_NameBezDB
            End If
            ' AppNetwork is text. A non-empty value is converted to Boolean, and when it is True
            ' the database column gets the network-drive suffix.
            If Not RXX(i).AppNetwork = "" Then
                If RXX(i).AppNetwork Then InNetw = "  (Netzlaufwerk)"
            End If
            ' Empty size text becomes 0 bytes, so ByteToString always receives a number.
            If RXX(i).AppByte = "" Then
                InByte = 0
            Else
                InByte = RXX(i).AppByte
            End If
            '
            InSub = 0
            If RXX(i).App = ExeFolder Then
                If ASet.f1_DarkMode Then
                    InColor = Color.FromArgb(72, 72, 72)
                Else
                    InColor = Color.Gainsboro
                End If
                xColor = "Open"
            End If
            '
            If RXX(i).AppArt = "Setup" Then
                If RXX(i).App = ExeFolder Then
                    InSub = 1
                Else
                    InSub = 0
                End If
            Else
                If Not InNetw = "" Then
                    InSub = 4
                Else
                    If RXX(i).App = ExeFolder Then
                        InSub = 3
                    Else
                        InSub = 2
                    End If
                End If
            End If
            '
            If ListView1.View = View.LargeIcon Then xName = xName & vbNewLine & RXX(i).XDate.Substring(0, 10) & "   " & ByteToString(InByte, False, False)
            '
            Dim item = New ListViewItem(New String() {xName, RXX(i).AppDB & InNetw, RXX(i).AppArt, RXX(i).XTotal, RXX(i).XDate.Substring(0, 10), ByteToString(InByte, False, False), RXX(i).AppRun, RXX(i).AppBkp, RXX(i).AppID.Replace("\", "")}, InSub)
            ' Tag keeps the RXX index that belongs to this row.
            item.Tag = i
            item.ToolTipText = RXX(i).AppDB
            item.UseItemStyleForSubItems = True
            With item
                .BackColor = InColor
                If ASet.f1_DarkMode Then
                    .ForeColor = Color.White
                Else
                    .ForeColor = Color.Black
                End If
                .ToolTipText = RXX(i).AppDB
            End With
            '
            ListView1.Items.AddRange(New ListViewItem() {item})
            '
        Next
        ' Widths are fitted only when there are rows. Column 3 is always hidden, and columns 7 and
        ' 8 are shown only when Spender is True.
        If ListView1.Items.Count > 0 Then
            ListView1.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView1.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView1.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView1.Columns(3).Width = 0  'Versteckt
            ListView1.Columns(4).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListView1.Columns(5).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListView1.Columns(6).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            If Spender Then
                ListView1.Columns(7).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                ListView1.Columns(8).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            Else
                ListView1.Columns(7).Width = 0  ' Versteckt
                ListView1.Columns(8).Width = 0  ' Versteckt
            End If
        End If
        ListView1.EndUpdate()
        '
        If ListView1.Items.Count > 0 Then
            If ListIndex > 0 Then
                ListView1.Items(ListIndex - 1).Selected = True
                ListView1.Items(ListIndex - 1).Focused = True
            Else
                ListView1.Items(0).Selected = True
                ListView1.Items(0).Focused = True
            End If
        End If
        LabMaxList.Text = ListView1.Items.Count & " Datenbanken ermittelt ..."
        On Error GoTo 0
    End Sub
    Private Sub Intern_OpenDB()
        On Error Resume Next
        ' Opens only when a row is selected and adrlon.exe exists in that entry's App folder; the
        ' folder goes into Form14Exe and Form14OK is set before closing. In every other case a
        ' message is shown.
        If RXXAnz > 0 Then
            If ListIndex > 0 Then
                If IO.File.Exists(RXX(ListIndex).App & "adrlon.exe") Then
                    Form14Exe = RXX(ListIndex).App
                    Form14OK = True
                    Me.Close()
                Else
                    MSG_SHOW(Me, 1, 1, 1, "Die angeforderte Datenbank ist nicht vorhanden.", "")
                End If
            Else
                MSG_SHOW(Me, 1, 1, 1, "Die angeforderte Datenbank ist nicht vorhanden.", "")
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub Intern_ViewDB()
        ' Does nothing without a selection; otherwise it uses the RXX entry at ListIndex directly,
        ' and Intern_ViewBKP below follows the same rule.
        If (ListIndex > 0) Then OpenDocument_Mark(RXX(ListIndex).AppDB & DataFile)
    End Sub
    Private Sub Intern_ViewBKP()
        If (ListIndex > 0) Then OpenDocument(RXX(ListIndex).AppBkp, False)
    End Sub
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        Call Intern_OpenDB()
    End Sub
    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub
    Private Sub But_View_Click(sender As Object, e As EventArgs) Handles But_View.Click
        ' Toggles between 0 and 1 and rebuilds the list, because item text differs between the two
        ' views.
        Select Case ASet.f14_View
            Case 0
                ASet.f14_View = 1
            Case Else
                ASet.f14_View = 0
        End Select
        Call Load_RegistryList()
    End Sub
    '
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        On Error Resume Next
        ' Cleared first, so a deselect event leaves OK disabled and ListIndex at 0. A select event
        ' then turns the 0-based row index into the 1-based ListIndex.
        But_OK.Enabled = False
        ListIndex = 0
        ListID = ""
        If e.IsSelected Then
            ListIndex = e.ItemIndex + 1
            ListID = ListView1.Items(e.ItemIndex).SubItems(8).Text
            But_OK.Enabled = True
        End If
        On Error GoTo 0
    End Sub
    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        On Error Resume Next
        ' The menu appears only on a right-click over an item; clicks on empty space show nothing.
        Dim info As ListViewHitTestInfo = ListView1.HitTest(e.Location)
        If Not info.Item Is Nothing Then
            If e.Button = MouseButtons.Right Then
                ContextE.Show(Cursor.Position.X, Cursor.Position.Y)
            End If
        End If
        On Error GoTo 0
    End Sub
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' Opens only when some row's column 8 matches ListID; the open itself still uses
        ' ListIndex.
        If Not ListID = "" Then
            With ListView1
                For i = 0 To .Items.Count - 1
                    If .Items(i).SubItems(8).Text = ListID Then
                        Call Intern_OpenDB()
                        Exit For
                    End If
                Next
            End With
        End If
    End Sub
    Private Sub ListView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListView1.KeyPress
        ' Enter arrives as character code 13. Marking it handled stops the ListView from
        ' processing it further.
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
            Call Intern_OpenDB()
        End If
    End Sub
    '
    Private Sub ContextE_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextE.Opening
        If (ListIndex > 0) Then
            ' Open is disabled for the running folder's entry, and View backup is enabled only
            ' when the AppBkp directory exists.
            If Not (RXX(ListIndex).App = ExeFolder) Then
                ContextE_Open.Enabled = True
            Else
                ContextE_Open.Enabled = False
            End If
            ContextE_ViewDB.Enabled = True
            If IO.Directory.Exists(RXX(ListIndex).AppBkp) Then
                ContextE_ViewBKP.Enabled = True
            Else
                ContextE_ViewBKP.Enabled = False
            End If
        Else
            ContextE_Open.Enabled = False
            ContextE_ViewDB.Enabled = False
            ContextE_ViewBKP.Enabled = False
        End If
    End Sub
    Private Sub ContextE_Open_Click(sender As Object, e As EventArgs) Handles ContextE_Open.Click
        Call Intern_OpenDB()
    End Sub
    Private Sub ContextE_ViewDB_Click(sender As Object, e As EventArgs) Handles ContextE_ViewDB.Click
        Call Intern_ViewDB()
    End Sub
    Private Sub ContextE_ViewBKP_Click(sender As Object, e As EventArgs) Handles ContextE_ViewBKP.Click
        Call Intern_ViewBKP()
    End Sub
    '
    Private Sub PicWeb_Click(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Call OpenDocument(Url_Normeto, False)
        Me.Cursor = Cursors.Default
    End Sub
    '
End Class
