' Creates a new login entry or edits the one held in SafeO, depending on Form33View (False
' creates, True edits). Load positions and colours the form, fills the category and link lists,
' and then either presets a category or copies SafeO into TB1–TB7 through Open_Login. IsStart is
' set only after loading, so the change check in ButOK_Enabled ignores the TextChanged events
' raised while the fields are filled. The icon state in NewIsByte, NewIcon and NewDelete is shared
' by the picker list, the file dialog, the delete button and Save_Login. ButOK writes the fields
' back into SafeO and sets Form33OK for the caller; Escape and ButESC close the form without
' saving.
Option Explicit On

Imports System.IO
Imports System.Drawing.Drawing2D.LinearGradientBrush
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.ComponentModel

Public Class Form33
    ''' <summary>
    ''' Set True only at the end of Form33_Load. Until then Escape is ignored and the edit-mode
    ''' comparison in ButOK_Enabled is skipped.
    ''' </summary>
    Dim IsStart As Boolean
    ''' <summary>
    ''' Set True by Open_Login when the loaded entry already carries icon bytes.
    ''' </summary>
    Dim MerkByte As Boolean
    ''' <summary>
    ''' Guards But_More_Click against running again while it is still building the picker panel.
    ''' </summary>
    Dim NoButMore As Boolean
    ''' <summary>
    ''' Icon bytes chosen in this session. Nothing means that no icon was picked or that the icon
    ''' was removed. In edit mode, any non-Nothing value counts as a change.
    ''' </summary>
    Dim NewIsByte() As Byte
    ''' <summary>
    ''' Set whenever the icon is picked, cleared or deleted. In edit mode Save_Login replaces
    ''' SafeO.sBytes only when this is True, so an untouched icon keeps the stored bytes.
    ''' </summary>
    Dim NewIcon As Boolean
    ''' <summary>
    ''' Set by the delete button and cleared by the file-dialog button. ButOK_Enabled counts it as a
    ''' change.
    ''' </summary>
    Dim NewDelete As Boolean
    ''' <summary>
    ''' The text box that the cut, copy, paste and undo commands act on. It is set when TB1–TB5 gain
    ''' focus or are right-clicked, and set to Nothing when TB6 or TB7 gains focus.
    ''' </summary>
    Dim TAA As TextBox
    Dim CCO As Boolean
    ''' <summary>
    ''' While True, selection and text changes in TB6 or TB7 do not re-run ButOK_Enabled. Set around
    ''' code-driven list fills and text assignments, and around the handlers' own calls.
    ''' </summary>
    Dim NoItemChange6 As Boolean
    Dim NoItemChange7 As Boolean
    ''' <summary>
    ''' The order matters: colours first, then the lists, then the mode-specific texts and data, and
    ''' IsStart last, so that the final ButOK_Enabled call sees the fully loaded fields.
    ''' </summary>
    Private Sub Form33_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim xFO As Boolean = True

        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name) 'Sub-Debug

        Me.Left = Form32.Left
        ' PointToScreen(0,0).Y minus Location.Y is this form's own title bar and border height. If
        ' Form32.Top is 100 and that distance is 31, this form's top becomes 131.
        Me.Top = Form32.Top + (PointToScreen(New Point(0, 0)).Y - Me.Location.Y) 'Titelzeile mit einbeziehen
        Me.Width = ASet.f33_Width
        Me.Height = ASet.f33_Height

        ' Resets the results the caller reads. A form closed without OK leaves Form33OK False and
        ' SafeKeyIndex empty.
        SafeKeyIndex = ""
        Form33OK = False

        Set_Color() 'Design setzen ...

        ' The link field TB6 and its label are made visible only in debug mode; otherwise they
        ' keep their designer visibility.
        If NormetoDebug = True Then
            Lab6.Visible = True
            TB6.Visible = True
        End If

        ' Focus_Set is Async and awaits a short delay, so Load continues at once and the focus is
        ' placed after the form has appeared.
        Focus_Set() 'Focus setzen ...

        List_Category() 'Kategoriefelder einlesen ...

        Select Case Form33View
            Case False
                Me.Text = "Login erstellen ..."                         'Für Text 33
                ButOK.Text = "&Erstellen"                               'Für Text 35
                ' When the caller's current category is the all-categories entry CatAlleText, a
                ' new login defaults to the "Neu" category.
                If Form33CatNew <> CatAlleText Then
                    TB7.Text = Form33CatNew
                Else
                    TB7.Text = "Neu"
                End If

            Case True
                Me.Text = "Login " & ANF & SafeO.sSort & ANF & " bearbeiten ..." 'Für Text 34
                ButOK.Text = "&OK"                                                       'Für Text 36

                ' The required-field marker applies only when creating.
                LabStern.Visible = False
                Open_Login() 'Daten einlesen ...
        End Select

        ' Setting IsStart after Open_Login means the first real comparison happens here. An
        ' unchanged entry in edit mode therefore starts with OK disabled.
        IsStart = True
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub Form33_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape is honoured only once loading has finished.
        If e.KeyCode = Keys.Escape And IsStart = True Then
            Me.Close()
        End If
    End Sub
    Private Sub Form33_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only the Normal window size is stored, so a maximized or minimized size never becomes
        ' the size that Load restores next time.
        If Me.WindowState = FormWindowState.Normal Then
            ASet.f33_Width = Me.Width
            ASet.f33_Height = Me.Height
        End If
    End Sub
    Private Sub Form33_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name) 'Sub-Debug

        ' Zeroing SelectionLength removes any selection highlight left in the two combo boxes
        ' after a resize.
        TB6.SelectionLength = 0
        TB7.SelectionLength = 0
    End Sub
    Private Sub Form33_Click(sender As Object, e As EventArgs) Handles MyBase.Click
        ' Clicking the bare form closes the icon picker panel.
        PanelK.Visible = False
    End Sub
    Private Sub Set_Color()
        ' In dark mode the context menu gets a custom renderer and all buttons, text boxes and
        ' labels get explicit colours. In light mode only the text box backgrounds are set, and
        ' the other controls keep their designer colours. The text box colours match the LostFocus
        ' handlers, so the boxes look the same before and after they first receive focus.
        BackColor = ASet.f7_Color0

        ContextC.BackColor = ASet.f7_Color0
        ContextC.ForeColor = ASet.f7_Color1
        If ASet.f1_DarkMode = True Then
            SetContextDColor = New ContextDColorTable()
            SetContextDColor.UseSystemColors = False
            ContextC.Renderer = New TSRendererD(SetContextDColor)

            PanelK.BackColor = Color.FromArgb(10, 10, 10)
            ListK.BackColor = Color.FromArgb(10, 10, 10)
            ListK.ForeColor = Color.Gray

            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Gen.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            ButOK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_Edit.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Del.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_More.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_Gen.BackColor = Color.FromArgb(70, 70, 70)

            ButOK.BackColor = Color.FromArgb(70, 70, 70)
            ButESC.BackColor = Color.FromArgb(70, 70, 70)

            But_Edit.BackColor = Color.FromArgb(70, 70, 70)
            But_Del.BackColor = Color.FromArgb(70, 70, 70)
            But_More.BackColor = Color.FromArgb(70, 70, 70)

            But_View.ForeColor = Color.White
            But_Gen.ForeColor = Color.White

            ButOK.ForeColor = Color.White
            ButESC.ForeColor = Color.White

            But_Edit.ForeColor = Color.White
            But_Del.ForeColor = Color.White
            But_More.ForeColor = Color.White

            TB1.BackColor = Color.FromArgb(70, 70, 70)
            TB2.BackColor = Color.FromArgb(70, 70, 70)
            TB3.BackColor = Color.FromArgb(70, 70, 70)
            TB4.BackColor = Color.FromArgb(70, 70, 70)
            TB5.BackColor = Color.FromArgb(70, 70, 70)
            TB6.BackColor = Color.FromArgb(70, 70, 70)
            TB7.BackColor = Color.FromArgb(70, 70, 70)

            TB1.ForeColor = Color.White
            TB2.ForeColor = Color.White
            TB3.ForeColor = Color.White
            TB4.ForeColor = Color.White
            TB5.ForeColor = Color.White
            TB6.ForeColor = Color.White
            TB7.ForeColor = Color.White

            Lab1.ForeColor = Color.White
            Lab2.ForeColor = Color.White
            Lab3.ForeColor = Color.White
            Lab4.ForeColor = Color.White
            Lab5.ForeColor = Color.White
            Lab6.ForeColor = Color.White
            Lab7.ForeColor = Color.White
            LabStern.ForeColor = Color.White

        Else
            TB1.BackColor = Color.FromArgb(230, 230, 230)
            TB2.BackColor = Color.FromArgb(230, 230, 230)
            TB3.BackColor = Color.FromArgb(230, 230, 230)
            TB4.BackColor = Color.FromArgb(230, 230, 230)
            TB5.BackColor = Color.FromArgb(230, 230, 230)
            TB6.BackColor = Color.FromArgb(230, 230, 230)
            TB7.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        PanelK.Visible = False

        ' Form33OK is set before saving and closing, because the caller reads it after the dialog
        ' returns. For a new entry, Save_Login also sets SafeIndex and SafeKeyIndex.
        Form33OK = True
        Save_Login() 'Daten ändern ...
        Me.Close()
    End Sub
    Private Sub ButOK_Enabled()
        ' In create mode only a non-empty name is needed. In edit mode each field is compared with
        ' SafeO and the differences are counted, plus a picked icon and a pending delete. OK is
        ' enabled when at least one thing differs and the name is still non-empty. Example: only
        ' the URL changed gives xAnz = 1 with name "Mail", so OK is enabled; clearing the name as
        ' well gives xAnz = 2 but OK is disabled.
        Dim xV As Boolean = True
        Dim xAnz As Integer

        Select Case Form33View
            Case False
                If TB1.Text <> "" Then
                    ButOK.Enabled = True
                Else
                    ButOK.Enabled = False
                End If

            Case True
                ' Before loading completes nothing is compared, and the button keeps its current
                ' state.
                If IsStart = True Then
                    If TB1.Text <> SafeO.sName Then xAnz += 1 'Daten geändert ...
                    If TB2.Text <> SafeO.SUser Then xAnz += 1 'Daten geändert ...
                    ' The password is compared as plain text recovered from SafeO.sPass.
                    If TB3.Text <> SecureToString(SafeO.sPass, 0) Then xAnz += 1 'Daten geändert ...
                    If TB4.Text <> SafeO.sUrl Then xAnz += 1 'Daten geändert ...
                    If TB5.Text <> SafeO.sInfo Then xAnz += 1 'Daten geändert ...
                    ' An empty stored link is shown as "Keine", and Open_Login also writes "Keine"
                    ' into SafeO.sLnk, so an unchanged empty link compares as equal here.
                    If TB6.Text <> SafeO.sLnk Then xAnz += 1 'Daten geändert ...
                    If TB7.Text <> SafeO.sCat Then xAnz += 1 'Daten geändert ...
                    ' Any picked icon counts as a change, even one identical to the stored image.
                    If NewIsByte IsNot Nothing Then xAnz += 1 'Daten geändert ...
                    If NewDelete = True Then xAnz += 1 'Daten geändert ...

                    If xAnz > 0 Then
                        If TB1.Text <> "" Then
                            ButOK.Enabled = True
                        Else
                            ButOK.Enabled = False
                        End If
                    Else
                        ButOK.Enabled = False
                    End If
                    Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name & " - " & xAnz) 'Sub-Debug
                End If
        End Select

    End Sub
    Private Sub ButESC_Click(sender As Object, e As EventArgs) Handles ButESC.Click
        ' Closes without touching Form33OK, which Load reset to False.
        Me.Close()
    End Sub
    Private Sub But_View_Click(sender As Object, e As EventArgs) Handles But_View.Click
        PanelK.Visible = False

        ' Toggles masking of the password box and switches the eye image to match: masked shows
        ' auge1, plain text shows auge2.
        If TB3.PasswordChar = "" Then
            TB3.PasswordChar = "*"
            But_View.BackgroundImage = My.Resources.auge1
        Else
            TB3.PasswordChar = ""
            But_View.BackgroundImage = My.Resources.auge2
        End If
    End Sub
    Private Sub But_Gen_Click(sender As Object, e As EventArgs) Handles But_Gen.Click
        Dim xReply As Integer = 0

        PanelK.Visible = False

        ' Form31 returns its result through Form31OK and Form31Pass. Setting the default instance
        ' to Nothing discards it, so the next open builds a fresh generator form.
        Form31.ShowDialog()
        Form31 = Nothing

        If Form31OK = True Then

            xReply = OK
            ' Confirmation is asked only when a password is already present; an empty box is
            ' filled without asking.
            If TB3.Text <> "" Then
                xReply = MSG_SHOW(Me, 2, 2, 3, "Möchten Sie das aktuelle Passwort überschreiben?", "")
            End If
            If xReply = OK Then
                TB3.Text = Form31Pass
                TB3.Text = Form31Pass
                TB3.Focus()
            End If
            ' Once the generator returned OK the password is shown unmasked, whether or not the
            ' overwrite was accepted.
            TB3.PasswordChar = ""
            But_View.BackgroundImage = My.Resources.auge2
        End If
    End Sub
    Private Sub But_Edit_Click(sender As Object, e As EventArgs) Handles But_Edit.Click
        ' Choosing a file replaces a pending delete, so the delete flag is cleared before the
        ' dialog opens.
        NewDelete = False
        PanelK.Visible = False 'More auch nicht ...
        Favicon_Dialog_Open() 'Favicon suchen und öffnen ...
    End Sub
    Private Sub But_More_Click(sender As Object, e As EventArgs) Handles But_More.Click
        'Panel View Favicon ...
        If NoButMore = False Then
            NoButMore = True

            If PanelK.Visible = True Then
                PanelK.Visible = False
            Else
                ListK_Load() 'Listview mit Favicon füllen ...
                PanelK.Left = TB5.Left
                PanelK.Top = TB5.Top
                PanelK.Width = TB5.Width
                PanelK.Height = TB5.Height
                PanelK.Visible = True
            End If

            NoButMore = False
        End If
    End Sub
    Private Sub But_Del_Click(sender As Object, e As EventArgs) Handles But_Del.Click
        ' Marks the icon as removed: NewIsByte Nothing together with NewIcon True makes Save_Login
        ' store Nothing in SafeO.sBytes. The placeholder image is shown, and OK is re-evaluated
        ' because NewDelete counts as a change.
        NewDelete = True
        NewIsByte = Nothing
        But_Edit.BackgroundImage = My.Resources.safe_Null
        But_Del.Enabled = False
        NewIcon = True
        PanelK.Visible = False
        SafeO.FavNET = 0

        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub Open_Login()
        ' Every failing statement is skipped. The Err check at the end blanks the icon button if
        ' anything failed.
        On Error Resume Next

        If SafeO.sBytes IsNot Nothing Then
            MerkByte = True
        End If

        TB1.Text = SafeO.sName
        TB2.Text = SafeO.SUser
        TB3.Text = SecureToString(SafeO.sPass)
        TB4.Text = SafeO.sUrl
        TB5.Text = SafeO.sInfo

        ' Suppresses the TB6 selection handler while its text is assigned.
        NoItemChange6 = True
        TB6.Text = SafeO.sLnk
        ' An empty link is displayed as "Keine" and also written into SafeO.sLnk, so ButOK_Enabled
        ' sees no difference. Save_Login turns "Keine" back into an empty string.
        If SafeO.sLnk = "" Then
            SafeO.sLnk = "Keine"
            TB6.Text = "Keine"
        Else
            Dim XX As Integer
            Dim XL As Integer
            ' Looks for a DATA entry (1 to DataSumme) whose BEZ equals the stored link. If none
            ' matches, XL stays 0 and the link text turns red. For example, a stored link "Konto"
            ' with no "Konto" in DATA is shown in red.
            For XX = 1 To DataSumme
                If DATA(XX).BEZ = SafeO.sLnk Then
                    XL = XX
                    Exit For
                End If
            Next

            If XL = 0 Then TB6.ForeColor = Color.Red 'Verknüpfung gelöscht ...
        End If
        NoItemChange6 = False

        NoItemChange7 = True
        TB7.Text = SafeO.sCat
        NoItemChange7 = False

        But_Edit.BackgroundImage = My.Resources.safe_Null
        But_Del.Enabled = False
        ' Only byte arrays longer than MinIconByte are treated as a real icon. Shorter or missing
        ' bytes leave the placeholder image and keep delete disabled.
        If SafeO.sBytes IsNot Nothing Then
            If SafeO.sBytes.Length > MinIconByte Then
                But_Edit.BackgroundImage = Convert_ByteToImage(SafeO.sBytes)
                But_Del.Enabled = True
            End If
        End If

        ' Any error during loading, for example while converting the bytes to an image, leaves the
        ' icon button without an image.
        If Err.Number > 0 Then
            But_Edit.BackgroundImage = Nothing
        End If

        On Error GoTo 0
    End Sub
    Private Sub Save_Login()
        Dim xA As Boolean = True

        ' Create mode builds a new entry with a fresh GUID key and both dates set to now. Edit
        ' mode overwrites the fields of the existing SafeO. Text fields are trimmed, but the
        ' password goes into StringToSecure as typed, so its leading and trailing spaces are kept.
        Select Case Form33View
            Case False 'Neues Login erstellen ...
                SafeO.KEY = Guid.NewGuid.ToString
                SafeO.sName = TB1.Text.Trim
                SafeO.SUser = TB2.Text.Trim
                SafeO.sPass = StringToSecure(TB3.Text)
                SafeO.sUrl = TB4.Text.Trim
                SafeO.sInfo = TB5.Text.Trim
                ' Dates are stored as text in the form day.month.year hours:minutes on a 24-hour
                ' clock.
                SafeO.sGDate = Format(Now(), "dd.MM.yyyy HH:mm")
                SafeO.sEDate = Format(Now(), "dd.MM.yyyy HH:mm")
                SafeO.sLnk = TB6.Text.Trim
                ' "Keine" in the link list stands for no link and is saved as an empty string.
                If SafeO.sLnk = "Keine" Then SafeO.sLnk = ""
                If TB6.Text.Trim = "Keine" Then SafeO.sLnk = ""
                ' An empty category becomes "Neu", both in the box and in the saved entry.
                If TB7.Text.Trim = "" Then TB7.Text = "Neu"
                SafeO.sCat = TB7.Text.Trim
                Safe_LastEdit = Format(Now(), "dd.MM.yyyy HH:mm")

                If NewIsByte IsNot Nothing Then
                    SafeO.sBytes = NewIsByte
                Else
                    SafeO.sBytes = Nothing
                End If

                ' Hands the caller the current sAnz and the new key, so the caller can place and
                ' find the new entry.
                SafeIndex = sAnz
                SafeKeyIndex = SafeO.KEY
            Case True
                SafeO.sName = TB1.Text.Trim
                SafeO.SUser = TB2.Text.Trim
                SafeO.sPass = StringToSecure(TB3.Text)
                SafeO.sUrl = TB4.Text.Trim
                SafeO.sInfo = TB5.Text.Trim
                SafeO.sGDate = Format(Now(), "dd.MM.yyyy HH:mm")
                SafeO.sLnk = TB6.Text.Trim
                If TB6.Text = "Keine" Then SafeO.sLnk = ""
                SafeO.sCat = TB7.Text.Trim
                Safe_LastEdit = Format(Now(), "dd.MM.yyyy HH:mm")

                ' Without NewIcon the stored icon bytes are left exactly as they were.
                If NewIcon = True Then
                    If NewIsByte IsNot Nothing Then
                        SafeO.sBytes = NewIsByte
                    Else
                        SafeO.sBytes = Nothing
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Fills TB7 with CatAdd(1 to CatAnz). TB6 gets "Keine" followed by every DATA BEZ name that is
    ''' not already the link of some Safe(1 to sAnz) entry. Example: DATA holds A, B and C, and one
    ''' entry links to B, so TB6 lists Keine, A, C. If an error occurs, TB6 is reduced to just
    ''' "Keine".
    ''' </summary>
    Private Sub List_Category()
        Dim xA As Integer
        Dim xI As Integer

        On Error Resume Next

        If CatAnz > 0 Then
            NoItemChange7 = True
            For xA = 1 To CatAnz
                TB7.Items.Add(CatAdd(xA))
            Next
            NoItemChange7 = False
        End If

        TB6.Items.Add("Keine")
        ' Counts the entries that have a link. With none, every DATA name can be offered directly,
        ' and the nested search below is skipped.
        For xA = 1 To sAnz
            If Safe(xA).sLnk <> "" Then
                xI += 1
            End If
        Next
        If xI = 0 Then
            For xA = 1 To DataSumme
                TB6.Items.Add(DATA(xA).BEZ)
            Next
        Else
            NoItemChange6 = True
            'Verknüpfungen
            Dim xX As Integer
            Dim XL As Integer 'Für Verknüpfungen
            For xA = 1 To DataSumme
                XL = 0 'Für Verknüpfungen
                ' Keeps the last matching entry index. Any non-zero value means the name is
                ' already used as a link and is left out.
                For xX = 1 To sAnz
                    If Safe(xX).sLnk = DATA(xA).BEZ Then
                        XL = xX 'Für Verknüpfungen
                    End If
                Next

                If XL = 0 Then 'Für Verknüpfungen
                    TB6.Items.Add(DATA(xA).BEZ)
                End If
            Next
            NoItemChange6 = True
        End If

        If Err.Number > 0 Then
            TB6.Items.Clear()
            TB6.Items.Add("Keine")
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Rebuilds the picker from SafeImg(1 to SafeImgAnz) and skips empty slots. Each image is
    ''' passed through a byte round trip before it goes into ImageListK. Redrawing is suspended
    ''' between BeginUpdate and EndUpdate.
    ''' </summary>
    Private Sub ListK_Load()
        Dim xA As Integer
        Dim xG As String
        Dim xB() As Byte
        Dim xI As Image

        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name) 'Sub-Debug
        On Error Resume Next

        ListK.View = View.SmallIcon
        ListK.BeginUpdate()
        ListK.Items.Clear() 'bisherige Daten löschen ...
        ImageListK.Images.Clear() 'bisherige Daten löschen ...


        'Listview sortieren ...
        ListK.Groups.Add("1", " ")
        ' Two groups with blank headers divide the list: the first 30 images go into group "1" and
        ' the rest into group "2".
        ListK.Groups.Add("2", " ")

        For xA = 1 To SafeImgAnz
            If SafeImg(xA) IsNot Nothing Then

                xB = Convert_ImageToByte(SafeImg(xA))
                xI = Convert_ByteToImage(xB)
                ImageListK.Images.Add(xI)
            End If
        Next

        For xA = 0 To ImageListK.Images.Count - 1

            If xA < 30 Then
                xG = "1"
            Else
                xG = "2"
            End If


            ' The item text is the 1-based position padded to three digits, so index 0 shows "001"
            ' and index 41 shows "042". The image index and the Tag both hold the 0-based index.
            Dim lvItem As New ListViewItem(New String() {Format(xA + 1, "00#")}, xA, ListK.Groups(xG))
            lvItem.Tag = xA
            ListK.Items.AddRange(New ListViewItem() {lvItem})

        Next

        ListK.EndUpdate() 'Zeichnen neu starten ..

        ' The column width comes from measuring every item text in ListK_ColWidth.
        ListK.Columns(0).Width = ListK_ColWidth(0)

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' When the selection moves, ListView first raises this event for the old item with IsSelected
    ''' False, which clears the icon, and then for the new item, which sets it. Clearing the
    ''' selection therefore leaves NewIcon True with no bytes, and saving would then remove the
    ''' icon.
    ''' </summary>
    Private Sub ListK_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListK.ItemSelectionChanged
        On Error Resume Next '...wenn Eingabe in Listview möglich
        Dim xA As Integer = 0
        Dim xF As Integer

        If e.IsSelected Then
            xA = e.Item.Index + 1
            If xA > 0 Then
                Me.Cursor = Cursors.WaitCursor

                xF = CInt(e.Item.Tag)

                ' Items in positions up to SafeImgMyListCount get FavNET 2, later ones get 3. For
                ' example, with a count of 20 the item at index 24 has position 25 and gets 3.
                If xA <= SafeImgMyListCount Then
                    SafeO.FavNET = 2
                Else
                    SafeO.FavNET = 3
                End If

                But_Edit.BackgroundImage = ImageListK.Images.Item(e.Item.Index)
                ' The selected image is converted to bytes, so Save_Login stores it just like a
                ' file-picked icon.
                NewIsByte = Convert_ImageToByte(ImageListK.Images.Item(e.Item.Index))
                But_Del.Enabled = True
                NewIcon = True

                ButOK_Enabled() 'OK-Button Enabled / Disabled ...

                Me.Cursor = Cursors.Default
            End If
        End If
        If e.IsSelected = False Or Err.Number > 0 Or xA = 0 Then
            NewIsByte = Nothing
            But_Edit.BackgroundImage = My.Resources.safe_Null
            But_Del.Enabled = False
            NewIcon = True
        End If
        On Error GoTo 0
    End Sub
    Private Function ListK_ColWidth(xCol As Integer) As Integer
        Dim College As Integer
        Dim A As Integer

        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name) 'Sub-Debug
        On Error Resume Next

        ' Measures the column-xCol text of each item in pixels, starting from a minimum of 10, and
        ' adds 32 for the icon and padding. If the widest text measures 21 pixels the result is
        ' 53; an empty list gives 42.
        Dim xX As Integer = 10
        Dim xB As Integer
        For A = 0 To ListK.Items.Count - 1
            Dim gfx As System.Drawing.Graphics = CreateGraphics()
            gfx.PageUnit = Drawing.GraphicsUnit.Pixel

            xB = CInt(gfx.MeasureString(ListK.Items(A).SubItems(xCol).Text, ListK.Font).Width)
            gfx.Dispose()
            If xB > xX Then xX = xB
        Next

        College = xX + 16 + 16
        On Error GoTo 0

        Return College
    End Function
    Private Sub Favicon_Dialog_Open()

        On Error Resume Next

        ' The icon folder falls back to the photo folder when it has never been set, and to
        ' WinFotoFolder when the folder does not exist.
        If ASet.f2_FotoFolder <> "" And ASet.f32_FavFolder = "" Then ASet.f32_FavFolder = ASet.f2_FotoFolder

        If Directory.Exists(ASet.f32_FavFolder) = False Then
            OpenDialog.InitialDirectory = WinFotoFolder 'Bildordner Windows
        Else
            OpenDialog.InitialDirectory = ASet.f32_FavFolder
        End If

        OpenDialog.FileName = ""
        OpenDialog.Filter = "Bilddateien *.ico, *.jpg, *.jpeg, *.png, *.bmp, *.tif|*.ico;*.jpg;*.jpeg;*.png;*.bmp;*.tif"
        OpenDialog.FilterIndex = 4
        OpenDialog.RestoreDirectory = True
        OpenDialog.CheckFileExists = True
        OpenDialog.Title = "Symbol auswählen ..."

        If OpenDialog.ShowDialog() = DialogResult.OK Then

            ' Remembers the chosen file's folder for the next dialog.
            ASet.f32_FavFolder = FolderPathOnly(OpenDialog.FileName)

            NewIsByte = File.ReadAllBytes(OpenDialog.FileName)

            Dim xImg As Image = Convert_ByteToImage(NewIsByte)
            ' An image of exactly 16x16 is used as read. Any other size is read again from the
            ' file and passed through Favicon_Resize.
            If xImg.Width = 16 And xImg.Height = 16 Then
                But_Edit.BackgroundImage = xImg
            Else
                NewIsByte = Favicon_Resize(File.ReadAllBytes(OpenDialog.FileName)) 'größenanpassen ...
                But_Edit.BackgroundImage = Convert_ByteToImage(NewIsByte)
            End If
            But_Del.Enabled = True

            SafeO.FavNET = 2

            NewIcon = True
        End If

        ' Any failure while reading or converting leaves no new icon and shows the placeholder.
        If Err.Number > 0 Then
            But_Edit.BackgroundImage = My.Resources.safe_Null
            NewIsByte = Nothing
        End If

        ' Runs whether or not a file was chosen, so OK reflects the icon state after the dialog
        ' closes.
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...

        On Error GoTo 0
    End Sub
    Private Function Favicon_Resize(xIcon() As Byte) As Byte()
        On Error Resume Next

        Dim IsByte() As Byte
        Dim IsImage As Image = Image.FromStream(New IO.MemoryStream(xIcon))
        Dim xX, xY As Integer

        ' The target box is 16x16 when either side is at least 16; otherwise it is a square of the
        ' larger side.
        If IsImage.Width >= 16 Or IsImage.Height >= 16 Then
            xX = 16
            xY = 16
        Else

            If IsImage.Width >= IsImage.Height Then
                xX = IsImage.Width
                xY = IsImage.Width
            Else
                xX = IsImage.Height
                xY = IsImage.Height
            End If
        End If

        Dim xW As Integer = IsImage.Width
        Dim xH As Integer = IsImage.Height

        ' Scaling happens only when both sides exceed 16. Any other image, such as 20x10, is
        ' returned as the original bytes.
        If xW > 16 And xH > 16 Then

            ' The aspect ratio is compared with the target's. The side that limits the fit is set
            ' to the target size, and the other side is scaled to keep the proportions. Example
            ' 32x24: ratio 1.33 > 1, so xH = 24/(32/16) = 12 and xW = 16. Example 20x40: ratio
            ' 0.5, so xW = 20/(40/16) = 8 and xH = 16.
            Dim xB As Single = CSng(xX / xY)
            Dim xA As Single = CSng(xW / xH)

            If xW <= xX Or xH <= xY Then
                If xA <= xB Then
                    xW = xW / (xH / xY)
                    xH = xY
                Else
                    xH = xH / (xW / xX)
                    xW = xX
                End If
            Else
                If xA <= xB Then
                    xW = xW / (xH / xY)
                    xH = xY
                Else
                    xH = xH / (xW / xX)
                    xW = xX
                End If
            End If

            ' Draws the scaled image centred on a transparent 16x16 bitmap. The 32x24 case lands
            ' at (0,2) with size 16x12; the 20x40 case lands at (4,0) with size 8x16.
            Dim Mig As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(Mig)
                g.Clear(Color.Transparent)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                g.CompositingQuality = CompositingQuality.HighQuality
                g.DrawImage(IsImage, New Rectangle((16 - xW) / 2, (16 - xH) / 2, xW, xH))
            End Using

            IsByte = Convert_ImageToByte(Mig)

        Else
            IsByte = xIcon
        End If

        IsImage.Dispose() 'File-TempFile wieder freigeben ...

        ' Any error makes the result Nothing, so the caller ends up with no new icon.
        If Err.Number > 0 Then
            IsByte = Nothing
        End If

        On Error GoTo 0

        Return IsByte
    End Function
    Private Sub TB1_TextChanged(sender As Object, e As EventArgs) Handles TB1.TextChanged
        ' The required-field marker shows only in create mode while the name is empty.
        If Form33View = False Then
            If TB1.Text = "" Then
                LabStern.Visible = True
            Else
                LabStern.Visible = False
            End If
        Else
            LabStern.Visible = False
        End If
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub TB2_TextChanged(sender As Object, e As EventArgs) Handles TB2.TextChanged
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub TB3_TextChanged(sender As Object, e As EventArgs) Handles TB3.TextChanged
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub TB4_TextChanged(sender As Object, e As EventArgs) Handles TB4.TextChanged
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub TB5_TextChanged(sender As Object, e As EventArgs) Handles TB5.TextChanged
        ButOK_Enabled() 'OK-Button Enabled / Disabled ...
    End Sub
    Private Sub TB1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB1.KeyPress
        ' Typed double quotes, commas and semicolons are swallowed by marking the key handled; all
        ' other keys pass through. TB2 to TB5 use the same filter.
        If Asc(e.KeyChar) = 34 Then 'Anführungszeichen
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 44 Then 'Komma
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 59 Then 'Semikolon
            e.Handled = True
        End If
    End Sub
    Private Sub TB2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB2.KeyPress
        If Asc(e.KeyChar) = 34 Then 'Anführungszeichen
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 44 Then 'Komma
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 59 Then 'Semikolon
            e.Handled = True
        End If
    End Sub
    Private Sub TB3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB3.KeyPress
        If Asc(e.KeyChar) = 34 Then 'Anführungszeichen
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 44 Then 'Komma
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 59 Then 'Semikolon
            e.Handled = True
        End If
    End Sub
    Private Sub TB4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB4.KeyPress
        If Asc(e.KeyChar) = 34 Then 'Anführungszeichen
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 44 Then 'Komma
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 59 Then 'Semikolon
            e.Handled = True
        End If
    End Sub
    Private Sub TB5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB5.KeyPress
        If Asc(e.KeyChar) = 34 Then 'Anführungszeichen
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 44 Then 'Komma
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 59 Then 'Semikolon
            e.Handled = True
        End If
    End Sub
    Private Sub TB1_KeyDown(sender As Object, e As KeyEventArgs) Handles TB1.KeyDown
        ' Enter steps through the fields in order: TB1 to TB2, TB2 to TB3, TB3 to TB4, and TB4 to
        ' TB5.
        If e.KeyCode = Keys.Enter Then
            TB2.Focus()
        End If
    End Sub
    Private Sub TB2_KeyDown(sender As Object, e As KeyEventArgs) Handles TB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TB3.Focus()
        End If
    End Sub
    Private Sub TB3_KeyDown(sender As Object, e As KeyEventArgs) Handles TB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            TB4.Focus()
        End If
    End Sub
    Private Sub TB4_KeyDown(sender As Object, e As KeyEventArgs) Handles TB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            TB5.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Restores the resting colours that Set_Color uses, so a field shows the highlight only while
    ''' it has focus.
    ''' </summary>
    Private Sub TB1_LostFocus(sender As Object, e As EventArgs) Handles TB1.LostFocus
        If ASet.f1_DarkMode = True Then
            TB1.ForeColor = Color.White
            TB1.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB1.ForeColor = Color.Black
            TB1.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    ''' <summary>
    ''' Highlights the focused field, makes it the target for the context menu commands and closes
    ''' the picker panel.
    ''' </summary>
    Private Sub TB1_GotFocus(sender As Object, e As EventArgs) Handles TB1.GotFocus
        If ASet.f1_DarkMode = True Then
            TB1.ForeColor = Color.Yellow
            TB1.BackColor = Color.Black
        Else
            TB1.ForeColor = Color.Black
            TB1.BackColor = Color.White
        End If

        TAA = TB1

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB2_LostFocus(sender As Object, e As EventArgs) Handles TB2.LostFocus
        If ASet.f1_DarkMode = True Then
            TB2.ForeColor = Color.White
            TB2.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB2.ForeColor = Color.Black
            TB2.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    Private Sub TB2_GotFocus(sender As Object, e As EventArgs) Handles TB2.GotFocus
        If ASet.f1_DarkMode = True Then
            TB2.ForeColor = Color.Yellow
            TB2.BackColor = Color.Black
        Else
            TB2.ForeColor = Color.Black
            TB2.BackColor = Color.White
        End If

        TAA = TB2

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB3_LostFocus(sender As Object, e As EventArgs) Handles TB3.LostFocus
        If ASet.f1_DarkMode = True Then
            TB3.ForeColor = Color.White
            TB3.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB3.ForeColor = Color.Black
            TB3.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    Private Sub TB3_GotFocus(sender As Object, e As EventArgs) Handles TB3.GotFocus
        If ASet.f1_DarkMode = True Then
            TB3.ForeColor = Color.Yellow
            TB3.BackColor = Color.Black
        Else
            TB3.ForeColor = Color.Black
            TB3.BackColor = Color.White
        End If

        TAA = TB3

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB4_LostFocus(sender As Object, e As EventArgs) Handles TB4.LostFocus
        If ASet.f1_DarkMode = True Then
            TB4.ForeColor = Color.White
            TB4.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB4.ForeColor = Color.Black
            TB4.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    Private Sub TB4_GotFocus(sender As Object, e As EventArgs) Handles TB4.GotFocus
        If ASet.f1_DarkMode = True Then
            TB4.ForeColor = Color.Yellow
            TB4.BackColor = Color.Black
        Else
            TB4.ForeColor = Color.Black
            TB4.BackColor = Color.White
        End If

        TAA = TB4

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB5_LostFocus(sender As Object, e As EventArgs) Handles TB5.LostFocus
        If ASet.f1_DarkMode = True Then
            TB5.ForeColor = Color.White
            TB5.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB5.ForeColor = Color.Black
            TB5.BackColor = Color.FromArgb(230, 230, 230)

        End If
    End Sub
    Private Sub TB5_GotFocus(sender As Object, e As EventArgs) Handles TB5.GotFocus
        If ASet.f1_DarkMode = True Then
            TB5.ForeColor = Color.Yellow
            TB5.BackColor = Color.Black
        Else
            TB5.ForeColor = Color.Black
            TB5.BackColor = Color.White
        End If

        TAA = TB5

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB6_LostFocus(sender As Object, e As EventArgs) Handles TB6.LostFocus
        If ASet.f1_DarkMode = True Then
            TB6.ForeColor = Color.White
            TB6.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB6.ForeColor = Color.Black
            TB6.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    Private Sub TB6_GotFocus(sender As Object, e As EventArgs) Handles TB6.GotFocus
        If ASet.f1_DarkMode = True Then
            TB6.ForeColor = Color.Yellow
            TB6.BackColor = Color.Black
        Else
            TB6.ForeColor = Color.Black
            TB6.BackColor = Color.White
        End If

        ' The combo boxes are not context-menu targets. Clearing TAA stops the menu commands from
        ' acting on the text box that last had focus.
        TAA = Nothing

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB7_LostFocus(sender As Object, e As EventArgs) Handles TB7.LostFocus
        If ASet.f1_DarkMode = True Then
            TB7.ForeColor = Color.White
            TB7.BackColor = Color.FromArgb(70, 70, 70)
        Else
            TB7.ForeColor = Color.Black
            TB7.BackColor = Color.FromArgb(230, 230, 230)
        End If
    End Sub
    Private Sub TB7_GotFocus(sender As Object, e As EventArgs) Handles TB7.GotFocus
        If ASet.f1_DarkMode = True Then
            TB7.ForeColor = Color.Yellow
            TB7.BackColor = Color.Black
        Else
            TB7.ForeColor = Color.Black
            TB7.BackColor = Color.White
        End If

        TAA = Nothing

        PanelK.Visible = False 'More auch nicht ...
    End Sub
    Private Sub TB1_MouseDown(sender As Object, e As MouseEventArgs) Handles TB1.MouseDown
        ' TAA and the focus are set before the menu shows, so the Opening handler checks undo,
        ' selection and clipboard state against this box.
        If e.Button = Windows.Forms.MouseButtons.Right Then 'Kontext
            TAA = TB1
            TB1.Focus()
            ContextC.Show(TB1, e.X, e.Y)
        End If
    End Sub
    Private Sub TB2_MouseDown(sender As Object, e As MouseEventArgs) Handles TB2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then 'Kontext
            TAA = TB2
            TB2.Focus()
            ContextC.Show(TB2, e.X, e.Y)
        End If
    End Sub
    Private Sub TB3_MouseDown(sender As Object, e As MouseEventArgs) Handles TB3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then 'Kontext
            TAA = TB3
            TB3.Focus()
            ContextC.Show(TB3, e.X, e.Y)
        End If
    End Sub
    Private Sub TB4_MouseDown(sender As Object, e As MouseEventArgs) Handles TB4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then 'Kontext
            TAA = TB4
            TB4.Focus()
            ContextC.Show(TB4, e.X, e.Y)
        End If
    End Sub
    Private Sub TB5_MouseDown(sender As Object, e As MouseEventArgs) Handles TB5.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then 'Kontext
            TAA = TB5
            TB5.Focus()
            ContextC.Show(TB5, e.X, e.Y)
        End If
    End Sub
    Private Sub TB6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TB6.SelectedIndexChanged
        ' The flag stops a nested change from re-entering, and it skips code-driven changes while
        ' Open_Login or List_Category set the flag.
        If NoItemChange6 = False Then
            NoItemChange6 = True
            ButOK_Enabled() 'OK-Button Enabled / Disabled ...
            NoItemChange6 = False
        End If
    End Sub
    Private Sub TB6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TB6.KeyPress
        ' Every typed character is swallowed, so the link can be changed only by picking from the
        ' list.
        e.Handled = True
    End Sub
    Private Sub TB7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TB7.SelectedIndexChanged
        If NoItemChange7 = False Then
            NoItemChange7 = True
            ButOK_Enabled() 'OK-Button Enabled / Disabled ...
            NoItemChange7 = False
        End If
    End Sub
    Private Sub TB7_TextChanged(sender As Object, e As EventArgs) Handles TB7.TextChanged
        ' Typing a new category name also re-checks the OK button, through the same guard as a
        ' selection change.
        If NoItemChange7 = False Then
            NoItemChange7 = True
            ButOK_Enabled() 'OK-Button Enabled / Disabled ...
            NoItemChange7 = False
        End If
    End Sub
    Private Sub MenuS_Text_Cut_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Cut.Click
        If TAA IsNot Nothing Then
            TAA.Cut()
        End If
    End Sub
    Private Sub MenuS_Text_Copy_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Copy.Click
        If TAA IsNot Nothing Then

            ' With no selection, the whole text of the box is copied.
            If TAA.SelectionLength > 0 Then
                TAA.Copy()
            Else
                Clipboard.SetText(TAA.Text)
            End If
        End If
    End Sub
    Private Sub MenuS_Text_Paste_Click(sender As Object, e As EventArgs) Handles MenuS_Text_Paste.Click
        If TAA IsNot Nothing Then
            TAA.Paste()
        End If
    End Sub
    Private Sub ContextC_Opening(sender As Object, e As CancelEventArgs) Handles ContextC.Opening
        ' Each item is enabled only when its action would do something: Undo needs an undo step,
        ' Cut a selection, Copy any text, and Paste text on the clipboard.
        If TAA IsNot Nothing Then
            If TAA.CanUndo = True Then
                ContextC_Undo.Enabled = True
            Else
                ContextC_Undo.Enabled = False
            End If

            If TAA.SelectionLength > 0 Then
                ContextC_Cut.Enabled = True
            Else
                ContextC_Cut.Enabled = False
            End If

            If TAA.Text <> "" Then
                ContextC_Copy.Enabled = True
            Else
                ContextC_Copy.Enabled = False
            End If

            If Clipboard.GetText <> "" Then
                ContextC_Paste.Enabled = True
            Else
                ContextC_Paste.Enabled = False
            End If
        Else
            ContextC_Cut.Enabled = False
            ContextC_Copy.Enabled = False
            ContextC_Paste.Enabled = False
        End If
    End Sub
    Private Sub ContextC_Undo_Click(sender As Object, e As EventArgs) Handles ContextC_Undo.Click
        If TAA IsNot Nothing Then
            TAA.Undo()
        End If
    End Sub
    Private Sub ContextC_Cut_Click(sender As Object, e As EventArgs) Handles ContextC_Cut.Click
        If TAA IsNot Nothing Then
            TAA.Cut()
        End If
    End Sub
    Private Sub ContextC_Copy_Click(sender As Object, e As EventArgs) Handles ContextC_Copy.Click
        If TAA IsNot Nothing Then

            If TAA.SelectionLength > 0 Then
                TAA.Copy()
            Else
                Clipboard.SetText(TAA.Text)
            End If
        End If
    End Sub
    Private Sub ContextC_Paste_Click(sender As Object, e As EventArgs) Handles ContextC_Paste.Click
        If TAA IsNot Nothing Then
            TAA.Paste()
        End If
    End Sub
    Private Async Sub Focus_Set()
        ' The delay lets Load finish and the form appear before the focus is moved. The code after
        ' Await runs back on the UI thread.
        Await Task.Delay(10)

        ' ASet.f33_MarkItemEdit picks which field gets the first focus for values 2 to 7; any
        ' other value focuses TB1.
        Select Case ASet.f33_MarkItemEdit
            Case 2 : TB2.Focus()
            Case 3 : TB3.Focus()
            Case 4 : TB4.Focus()
            Case 5 : TB5.Focus()
            Case 6 : TB6.Focus()
            Case 7 : TB7.Focus()
            Case Else : TB1.Focus() 'Name / Bezeichnung
        End Select

    End Sub

End Class
