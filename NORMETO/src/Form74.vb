''' <summary>
''' Lets the user rename the nine status labels kept in ASet.f7_Status0 through f7_Status8, each
''' shown as one ListView row with the matching icon from ImgSTA. Load fills the list from the
''' settings. The selection handler tracks the chosen row and unlocks renaming. The label-edit
''' handler turns OK on or off by comparing every row with the stored values. Only OK copies the row
''' texts back into ASet and sets Form74OK; cancel, Escape or the window box leave the settings as
''' they were, and InWork is true only while the form is open.
''' </summary>
Public Class Form74

#Region "Formularvariablen"

    'Index des markierten Eintrages
    Private LeIndex As Integer

#End Region

#Region "Tab ohne Maus zulassen"

    ''' <summary>
    ''' Works with KeyPreview, which Load sets, so Escape closes the form even while a row or button
    ''' has focus; that close still runs through FormClosing like every other exit.
    ''' </summary>
    Private Sub Form74_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form74_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every way the form closes (OK, cancel, Escape or the window box), so the shared
        ' InWork flag set in Load is always cleared again.
        InWork = False
    End Sub

#End Region

#Region "Tab Form Load"

    Private Sub Form74_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        InWork = True
        ' Reset on each open, so a caller reading Form74OK after the dialog sees True only if the
        ' last close came from the OK button.
        Form74OK = False
        Me.KeyPreview = True

        ' Dark mode recolors the form, the list and all four buttons; the FlatAppearance border
        ' colors only show when the buttons use the flat style.
        If ASet.f1_DarkMode Then
            Me.BackColor = ASet.f7_Color0
            ListSet.BackColor = Color.FromArgb(10, 10, 10)
            ListSet.ForeColor = Color.White

            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Def.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Rename.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Def.BackColor = Color.FromArgb(70, 70, 70)
            But_Rename.BackColor = Color.FromArgb(70, 70, 70)

            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_Def.ForeColor = Color.White
            But_Rename.ForeColor = Color.White
        End If

        ' Images are added with indexes 0 to 8, so each row created below names its status icon by
        ' the same number as its position.
        ImageSTA.Images.Add(ImgSTA(0))
        ImageSTA.Images.Add(ImgSTA(1))
        ImageSTA.Images.Add(ImgSTA(2))
        ImageSTA.Images.Add(ImgSTA(3))
        ImageSTA.Images.Add(ImgSTA(4))
        ImageSTA.Images.Add(ImgSTA(5))
        ImageSTA.Images.Add(ImgSTA(6))
        ImageSTA.Images.Add(ImgSTA(7))
        ImageSTA.Images.Add(ImgSTA(8))
        ListSet.SmallImageList = ImageSTA

        Dim ItemX As New ListViewItem(New String() {ASet.f7_Status0}, 0, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX})
        Dim ItemX1 As New ListViewItem(New String() {ASet.f7_Status1}, 1, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX1})
        Dim ItemX2 As New ListViewItem(New String() {ASet.f7_Status2}, 2, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX2})
        Dim ItemX3 As New ListViewItem(New String() {ASet.f7_Status3}, 3, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX3})
        Dim ItemX4 As New ListViewItem(New String() {ASet.f7_Status4}, 4, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX4})
        Dim ItemX5 As New ListViewItem(New String() {ASet.f7_Status5}, 5, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX5})
        Dim ItemX6 As New ListViewItem(New String() {ASet.f7_Status6}, 6, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX6})
        Dim ItemX7 As New ListViewItem(New String() {ASet.f7_Status7}, 7, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX7})
        Dim ItemX8 As New ListViewItem(New String() {ASet.f7_Status8}, 8, ListSet.Groups("Programm"))
        ListSet.Items.AddRange(New ListViewItem() {ItemX8})

        ' Selecting the first row raises ItemSelectionChanged, which sets LeIndex to 1 and enables
        ' the rename button before the user clicks anything.
        ListSet.Items(0).Selected = True
        ListSet.Items(0).EnsureVisible()
    End Sub

#End Region

#Region "OKCLICK"

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click

        ' Row order matches field order, so row n always writes back to f7_Status n; texts are
        ' taken as they stand, including rows reset by the default button.
        ASet.f7_Status0 = ListSet.Items(0).Text
        ASet.f7_Status1 = ListSet.Items(1).Text
        ASet.f7_Status2 = ListSet.Items(2).Text
        ASet.f7_Status3 = ListSet.Items(3).Text
        ASet.f7_Status4 = ListSet.Items(4).Text
        ASet.f7_Status5 = ListSet.Items(5).Text
        ASet.f7_Status6 = ListSet.Items(6).Text
        ASet.f7_Status7 = ListSet.Items(7).Text
        ASet.f7_Status8 = ListSet.Items(8).Text
        Form74OK = True
        Me.Close()

    End Sub

#End Region

#Region "STANDARDCLICK"

    ''' <summary>
    ''' Closing without writing leaves ASet unchanged and Form74OK False.
    ''' </summary>
    Private Sub But_ESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ESC.Click

        Me.Close()

    End Sub

    Private Sub But_Def_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Def.Click

        ' Only the JA answer resets the rows; the other MSG_SHOW arguments are passed as they
        ' stand.
        Dim MSGH As Integer = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie die Standard-Einstellungen laden?", "")
        If MSGH = JA Then

            ' Only the visible row texts change here; ASet keeps the old names until OK copies the
            ' rows back.
            ListSet.Items(0).Text = "Neutral"
            ListSet.Items(1).Text = "Rot"
            ListSet.Items(2).Text = "Gelb"
            ListSet.Items(3).Text = "Grün"
            ListSet.Items(4).Text = "Orange"
            ListSet.Items(5).Text = "Violett"
            ListSet.Items(6).Text = "Blau"
            ListSet.Items(7).Text = "Eisblau"
            ListSet.Items(8).Text = "Beige"

            ' OK is enabled without comparing, even when the stored names already equal these
            ' defaults.
            But_OK.Enabled = True
        End If

    End Sub
#End Region

#Region "Umbenennen CLICK"

    Private Sub But_Rename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Rename.Click

        ' LeIndex holds the selected row index plus one, so 0 means no selection; with LeIndex 3
        ' the editor opens on row 2.
        If LeIndex > 0 Then
            ListSet.Items(LeIndex - 1).BeginEdit()
        End If

    End Sub

#End Region

#Region "ListSet Klick"

    Private Sub ListSet_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListSet.ItemSelectionChanged

        If e.IsSelected Then
            ' Stored offset by one so that 0 can stand for no selection; for the third row,
            ' ItemIndex 2 gives LeIndex 3.
            LeIndex = e.ItemIndex + 1
            But_Rename.Enabled = True
        Else
            ' A deselection clears the index and disables renaming, so a rename click does nothing
            ' until a row is selected again.
            LeIndex = 0
            But_Rename.Enabled = False
        End If
    End Sub

    Private Sub ListSet_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListSet.AfterLabelEdit

        Dim ChangeC As Integer

        ' In VB a Nothing label compares equal to "", so both an emptied label and an edit that
        ' reports no new text are cancelled and the old row text is kept; an edit with no selected
        ' row is cancelled too.
        If (Not e.Label = "") And (LeIndex > 0) Then
            ' The row text still shows the old value at this point, so the edited row is judged by
            ' e.Label against its stored name; renaming row 1 from its stored name to anything
            ' else adds 1.
            Select Case LeIndex - 1
                Case 0
                    If Not e.Label = ASet.f7_Status0 Then ChangeC += 1
                Case 1
                    If Not e.Label = ASet.f7_Status1 Then ChangeC += 1
                Case 2
                    If Not e.Label = ASet.f7_Status2 Then ChangeC += 1
                Case 3
                    If Not e.Label = ASet.f7_Status3 Then ChangeC += 1
                Case 4
                    If Not e.Label = ASet.f7_Status4 Then ChangeC += 1
                Case 5
                    If Not e.Label = ASet.f7_Status5 Then ChangeC += 1
                Case 6
                    If Not e.Label = ASet.f7_Status6 Then ChangeC += 1
                Case 7
                    If Not e.Label = ASet.f7_Status7 Then ChangeC += 1
                Case 8
                    If Not e.Label = ASet.f7_Status8 Then ChangeC += 1
            End Select
            ' The other entries count too, so OK stays enabled while any entry differs from its
            ' saved value.
            Dim Saved As String() = {ASet.f7_Status0, ASet.f7_Status1, ASet.f7_Status2, ASet.f7_Status3, ASet.f7_Status4, ASet.f7_Status5, ASet.f7_Status6, ASet.f7_Status7, ASet.f7_Status8}
            ' The edited row is skipped because its Items text is only updated after this handler
            ' returns.
            For i As Integer = 0 To 8
                If i <> LeIndex - 1 AndAlso ListSet.Items(i).Text <> Saved(i) Then ChangeC += 1
            Next
            ' Example: if the user types back the stored name and every other row still matches,
            ' ChangeC stays 0 and OK is disabled again.
            If ChangeC > 0 Then
                But_OK.Enabled = True
            Else
                But_OK.Enabled = False
            End If
        Else
            e.CancelEdit = True
        End If

    End Sub
#End Region

End Class
