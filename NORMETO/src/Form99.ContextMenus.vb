' Fills and handles the context menus for the form's link list, group list and entry list. When
' the link-list menu opens, Grund's register cards are walked and each card's name, visibility
' flag and image are copied onto one of the fixed items ContextL01 to ContextL09. A click on one
' of those items passes the card name stored in the item's Tag to ListFeld_SelectbyMenu. The three
' mark entries call the same method with an empty name and a mode number instead. The group and
' entry menus check every item or invert every check, with List_Chance held True for the whole
' loop and the matching button-state routine run before it is cleared.
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

#Region "Declarationen"

    Private Structure FFFP
        Dim ID As Integer
        Dim SFeld As String
        Dim TFeld As String
        Dim TData As String
    End Structure

#End Region

#Region "Kontextmenu Liste-Links"
    ''' <summary>
    ''' Runs on every opening, so the menu always reflects the current card names and iCheck flags.
    ''' Cards 1 to Grund.iREG are visited in order, and the card's position V selects the menu item.
    ''' A card whose name matches no case is skipped, so its item keeps whatever it showed before.
    ''' </summary>
    Private Sub ContextL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextL.Opening
        Dim V As Integer
        For V = 1 To Grund.iREG
            Select Case Grund.RKarte(V).iName
                Case "Anschrift" : ContextL_OpenL(V)
                Case "Links" : ContextL_OpenL(V)
                Case "Privat" : ContextL_OpenL(V)
                Case "Geschäftlich" : ContextL_OpenL(V)
                Case "Bank" : ContextL_OpenL(V)
                Case "Sonstiges" : ContextL_OpenL(V)
                ' A Zusatz card matches either by its default name or by the configured display
                ' name, and that display name is then passed as the menu text. Select Case stops
                ' at the first match, so a DataRegName equal to an earlier literal such as "Bank"
                ' is caught by that earlier case. Example: card 7 named "Zusatz-A" with
                ' DataRegNameA "X" gives ContextL07 the text "X".
                Case "Zusatz-A", Grund.DataRegNameA : ContextL_OpenL(V, Grund.DataRegNameA)
                Case "Zusatz-B", Grund.DataRegNameB : ContextL_OpenL(V, Grund.DataRegNameB)
                Case "Zusatz-C", Grund.DataRegNameC : ContextL_OpenL(V, Grund.DataRegNameC)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Maps card position 1 to 9 onto ContextL01 to ContextL09; any other ID falls through the
    ''' Select and changes nothing. The nine branches are identical apart from the target item.
    ''' </summary>
    Private Sub ContextL_OpenL(ByVal ID As Integer, Optional ByVal iName As String = "")
        Select Case ID
            Case 1
                ' An empty iName means no override, so the card's own name is shown.
                If iName <> "" Then ContextL01.Text = iName Else ContextL01.Text = Grund.RKarte(ID).iName
                ' Tag always gets the card name, even when Text shows an override. The click
                ' handlers read Tag, so selection works by card name and not by display text.
                ContextL01.Tag = Grund.RKarte(ID).iName
                ContextL01.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL01, Grund.RKarte(ID).Image)
            Case 2
                If iName <> "" Then ContextL02.Text = iName Else ContextL02.Text = Grund.RKarte(ID).iName
                ContextL02.Tag = Grund.RKarte(ID).iName
                ContextL02.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL02, Grund.RKarte(ID).Image)
            Case 3
                If iName <> "" Then ContextL03.Text = iName Else ContextL03.Text = Grund.RKarte(ID).iName
                ContextL03.Tag = Grund.RKarte(ID).iName
                ContextL03.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL03, Grund.RKarte(ID).Image)
            Case 4
                If iName <> "" Then ContextL04.Text = iName Else ContextL04.Text = Grund.RKarte(ID).iName
                ContextL04.Tag = Grund.RKarte(ID).iName
                ContextL04.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL04, Grund.RKarte(ID).Image)
            Case 5
                If iName <> "" Then ContextL05.Text = iName Else ContextL05.Text = Grund.RKarte(ID).iName
                ContextL05.Tag = Grund.RKarte(ID).iName
                ContextL05.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL05, Grund.RKarte(ID).Image)
            Case 6
                If iName <> "" Then ContextL06.Text = iName Else ContextL06.Text = Grund.RKarte(ID).iName
                ContextL06.Tag = Grund.RKarte(ID).iName
                ContextL06.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL06, Grund.RKarte(ID).Image)
            Case 7
                If iName <> "" Then ContextL07.Text = iName Else ContextL07.Text = Grund.RKarte(ID).iName
                ContextL07.Tag = Grund.RKarte(ID).iName
                ContextL07.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL07, Grund.RKarte(ID).Image)
            Case 8
                If iName <> "" Then ContextL08.Text = iName Else ContextL08.Text = Grund.RKarte(ID).iName
                ContextL08.Tag = Grund.RKarte(ID).iName
                ContextL08.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL08, Grund.RKarte(ID).Image)
            Case 9
                If iName <> "" Then ContextL09.Text = iName Else ContextL09.Text = Grund.RKarte(ID).iName
                ContextL09.Tag = Grund.RKarte(ID).iName
                ContextL09.Visible = Grund.RKarte(ID).iCheck
                Set_Context_Pic(ContextL09, Grund.RKarte(ID).Image)
        End Select

    End Sub
    Private Sub Set_Context_Pic(ByVal TT As ToolStripMenuItem, ByVal iImage As Integer)
        ' The image list is read one position past the card's Image value: an Image of 0 uses
        ' ImgRegA(1).
        TT.Image = Grund.ImgRegA(iImage + 1)
    End Sub
    Private Sub ContextL01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL01.Click
        ' Mode 0 with the card name stored on the item. Each of the nine item handlers follows
        ' this pattern.
        ListFeld_SelectbyMenu(CStr(ContextL01.Tag), 0)
    End Sub
    Private Sub ContextL02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL02.Click
        ListFeld_SelectbyMenu(CStr(ContextL02.Tag), 0)
    End Sub
    Private Sub ContextL03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL03.Click
        ListFeld_SelectbyMenu(CStr(ContextL03.Tag), 0)
    End Sub
    Private Sub ContextL04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL04.Click
        ListFeld_SelectbyMenu(CStr(ContextL04.Tag), 0)
    End Sub
    Private Sub ContextL05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL05.Click
        ListFeld_SelectbyMenu(CStr(ContextL05.Tag), 0)
    End Sub
    Private Sub ContextL06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL06.Click
        ListFeld_SelectbyMenu(CStr(ContextL06.Tag), 0)
    End Sub
    Private Sub ContextL07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL07.Click
        ListFeld_SelectbyMenu(CStr(ContextL07.Tag), 0)
    End Sub
    Private Sub ContextL08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL08.Click
        ListFeld_SelectbyMenu(CStr(ContextL08.Tag), 0)
    End Sub
    Private Sub ContextL09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextL09.Click
        ListFeld_SelectbyMenu(CStr(ContextL09.Tag), 0)
    End Sub
    Private Sub ContextLMarkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextLMarkAll.Click
        ' The mark entries pass an empty name and mode 1, 2 or 3 to tell the actions apart inside
        ' ListFeld_SelectbyMenu.
        ListFeld_SelectbyMenu("", 1)
    End Sub
    Private Sub ContextLMarkUm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextLMarkUm.Click
        ListFeld_SelectbyMenu("", 2)
    End Sub
    Private Sub ContextLMarkTel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextLMarkTel.Click
        ListFeld_SelectbyMenu("", 3)
    End Sub
#End Region

#Region "Kontextmenu Liste-Gruppen"
    Private Sub ContextGMarkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextGMarkAll.Click
        ' List_Chance stays True through the loop and through ButS_Enabled, and is reset only at
        ' the end. Code that reads it while these check changes happen therefore sees a bulk
        ' update in progress.
        List_Chance = True
        Dim V As Integer
        For V = 0 To ListGrp.Items.Count - 1
            ListGrp.Items(V).Checked = True
        Next V
        ' After a bulk change to the group checks, CheckDB is always cleared before the button
        ' state is recomputed.
        CheckDB.Checked = False
        ButS_Enabled()
        List_Chance = False
    End Sub
    Private Sub ContextGMarkUm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextGMarkUm.Click
        List_Chance = True
        Dim V As Integer
        For V = 0 To ListGrp.Items.Count - 1
            ' Each item is flipped on its own, so checked items end up unchecked and the rest end
            ' up checked. An empty list leaves nothing to flip, but CheckDB is still cleared.
            If ListGrp.Items(V).Checked = True Then
                ListGrp.Items(V).Checked = False
            Else
                ListGrp.Items(V).Checked = True
            End If

        Next V
        CheckDB.Checked = False
        ButS_Enabled()
        List_Chance = False
    End Sub
#End Region

#Region "Kontextmenu Liste-Einträge"
    Private Sub ContextEMarkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextEMarkAll.Click
        ' Same pattern as the group menu, but on ListE, with ButE_Enabled refreshing the buttons
        ' and without touching CheckDB.
        List_Chance = True
        Dim V As Integer
        For V = 0 To ListE.Items.Count - 1
            ListE.Items(V).Checked = True
        Next V
        ButE_Enabled()
        List_Chance = False
    End Sub
    Private Sub ContextEMarkUm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextEMarkUm.Click
        List_Chance = True
        Dim V As Integer
        For V = 0 To ListE.Items.Count - 1
            ' Inverts every entry's check state in one pass, then refreshes the entry buttons
            ' while List_Chance is still True.
            If ListE.Items(V).Checked = True Then
                ListE.Items(V).Checked = False
            Else
                ListE.Items(V).Checked = True
            End If

        Next V
        ButE_Enabled()
        List_Chance = False
    End Sub
#End Region

End Class
