' These are Form1 handlers for the toolbar and context menus around the group list ListGrpAll and
' TreeView1. They switch the list view mode, pick a sort column and direction, give a tree group a
' colour, and set the STA value of one record or of every record in a group. Every view button
' follows the same path: it resets DataIndex to 0, stores a mode number in ASet.f1_GrpAllView,
' calls ContextG_ViewSet, and reloads the list with the key held in ListGrpAll.Tag when the list
' has items. Colour and status changes edit shared state (tColor with its count tCOL, the DATA
' array, GrpEdit and DataSave) and then refresh the tree or list so the new values show. Editing
' handlers return early when Grund.Schreibschutz is set or nothing is selected.
Imports System
Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.ComponentModel
Imports System.Environment
Imports NORMETO.Grund


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Start"

#Region "Menu"


#Region "Button View"

    ''' <summary>
    ''' Mode 1 is the value ToolV_View treats as the details layout. Clearing DataIndex means
    ''' ContextS_Set and ContextS_Opening do nothing until a record is chosen again.
    ''' </summary>
    Private Sub ContextG_View_Details_Click(sender As Object, e As EventArgs) Handles ContextG_View_Details.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 1
        ContextG_ViewSet()
        ' The reload is skipped for an empty list. ListGrpAll.Tag holds the key passed to
        ' ListGrpAll_Load, and Intern_GRP_Color clears it to an empty string.
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)

    End Sub

    ''' <summary>
    ''' Same path as the details handler, with mode 4, which ToolV_View pairs with the Kachel
    ''' button.
    ''' </summary>
    Private Sub ContextG_View_Tile_Click(sender As Object, e As EventArgs) Handles ContextG_View_Tile.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 4
        ContextG_ViewSet()
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)

    End Sub

    ''' <summary>
    ''' Syncs the view toolbar with the list. With SetDD, all four view buttons are shown but
    ''' disabled, and both the photo-size button and the ContextG_View menu are hidden. Otherwise
    ''' the button for the current ListGrpAll.View is disabled so that only the other modes can be
    ''' picked. In both cases a check mark for ASet.f1_ListGrpIconSize (1 to 4) is put on the
    ''' matching entries of both size menus, in the dark or the white variant.
    ''' </summary>
    Private Sub ToolV_View(Optional SetDD As Boolean = False)

        If SetDD Then
            ToolV_View_LargeIcon.Enabled = False
            ToolV_View_Liste.Enabled = False
            ToolV_View_Details.Enabled = False
            ToolV_View_Kachel.Enabled = False

            ToolV_View_LargeIcon.Visible = True
            ToolV_View_Liste.Visible = True
            ToolV_View_Details.Visible = True
            ToolV_View_Kachel.Visible = True

            ToolV_FotoSize.Visible = False
            ContextG_View.Visible = False

        Else
            ' The numbers match the WinForms View enum: 0 LargeIcon, 1 Details, 3 List, 4 Tile.
            ' Value 2 (SmallIcon) has no case, so the buttons keep their previous state.
            Select Case ListGrpAll.View
                Case 1
                    ToolV_View_LargeIcon.Enabled = True
                    ToolV_View_Liste.Enabled = True
                    ToolV_View_Details.Enabled = False
                    ToolV_View_Kachel.Enabled = True

                    ToolV_View_LargeIcon.Visible = True

                    ToolV_FotoSize.Visible = False

                Case 3
                    ToolV_View_LargeIcon.Enabled = True
                    ToolV_View_Liste.Enabled = False
                    ToolV_View_Details.Enabled = True
                    ToolV_View_Kachel.Enabled = True

                    ToolV_View_LargeIcon.Visible = True

                    ToolV_FotoSize.Visible = False

                Case 0
                    ToolV_View_LargeIcon.Enabled = False
                    ToolV_View_Liste.Enabled = True
                    ToolV_View_Details.Enabled = True
                    ToolV_View_Kachel.Enabled = True

                    ' In large-icon mode the large-icon button is hidden and the photo-size button
                    ' is shown instead, so the icon size can be changed only from this mode.
                    ToolV_View_LargeIcon.Visible = False

                    ToolV_FotoSize.Visible = True

                Case 4
                    ToolV_View_LargeIcon.Enabled = True
                    ToolV_View_Liste.Enabled = True
                    ToolV_View_Details.Enabled = True
                    ToolV_View_Kachel.Enabled = False

                    ToolV_View_LargeIcon.Visible = True

                    ToolV_FotoSize.Visible = False

            End Select

            ContextG_View.Visible = True
        End If

        ' Only the pair of entries for the current size gets an image here. A size outside 1 to 4
        ' sets no mark.
        If ASet.f1_DarkMode Then
            Select Case ASet.f1_ListGrpIconSize
                Case 1
                    ContextG_Foto_096.Image = My.Resources.yescheck_dark
                    ContextFSize_Min.Image = My.Resources.yescheck_dark
                Case 2
                    ContextG_Foto_128.Image = My.Resources.yescheck_dark
                    ContextFSize_Def.Image = My.Resources.yescheck_dark
                Case 3
                    ContextG_Foto_192.Image = My.Resources.yescheck_dark
                    ContextFSize_Big.Image = My.Resources.yescheck_dark
                Case 4
                    ContextG_Foto_256.Image = My.Resources.yescheck_dark
                    ContextFSize_Max.Image = My.Resources.yescheck_dark
            End Select
        Else
            Select Case ASet.f1_ListGrpIconSize
                Case 1
                    ContextG_Foto_096.Image = My.Resources.yescheck_white
                    ContextFSize_Min.Image = My.Resources.yescheck_white
                Case 2
                    ContextG_Foto_128.Image = My.Resources.yescheck_white
                    ContextFSize_Def.Image = My.Resources.yescheck_white
                Case 3
                    ContextG_Foto_192.Image = My.Resources.yescheck_white
                    ContextFSize_Big.Image = My.Resources.yescheck_white
                Case 4
                    ContextG_Foto_256.Image = My.Resources.yescheck_white
                    ContextFSize_Max.Image = My.Resources.yescheck_white
            End Select
        End If

        ' Refresh repaints the toolbar at once so the changed Enabled and Visible states show.
        ToolV.Refresh()
    End Sub

    ''' <summary>
    ''' Opens ContextFSize above the click point. MousePosition is in screen coordinates, so the
    ''' form's Left and Top are subtracted, and the menu's own height plus 42 pixels is subtracted
    ''' as well so that it opens upward. Example: mouse at (500, 400), form at (100, 50) and menu
    ''' height 120 give (400, 188).
    ''' </summary>
    Private Sub ToolV_FotoSize_MouseDown(sender As Object, e As MouseEventArgs) Handles ToolV_FotoSize.MouseDown
        Dim pp As Point = New Point()
        pp.X = MousePosition.X - Left
        pp.Y = MousePosition.Y - Top - 42 - ContextFSize.Height

        ContextFSize.Show(Me, pp)
    End Sub

    ''' <summary>
    ''' Mode 0 is large icons. In that mode ToolV_View hides this button and shows the photo-size
    ''' button.
    ''' </summary>
    Private Sub ToolV_View_LargeIcon_Click(sender As Object, e As EventArgs) Handles ToolV_View_LargeIcon.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 0
        ContextG_ViewSet()
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)

    End Sub

    ''' <summary>
    ''' Mode 3 is the list layout, in which ToolV_View disables this button.
    ''' </summary>
    Private Sub ToolV_View_Liste_Click(sender As Object, e As EventArgs) Handles ToolV_View_Liste.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 3
        ContextG_ViewSet()
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)

    End Sub

    ''' <summary>
    ''' Toolbar twin of ContextG_View_Details_Click, using the same mode 1.
    ''' </summary>
    Private Sub ToolV_View_Details_Click(sender As Object, e As EventArgs) Handles ToolV_View_Details.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 1
        ContextG_ViewSet()
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)

    End Sub

    ''' <summary>
    ''' Toolbar twin of ContextG_View_Tile_Click, using mode 4.
    ''' </summary>
    Private Sub ToolV_View_Kachel_Click(sender As Object, e As EventArgs) Handles ToolV_View_Kachel.Click

        DataIndex = 0
        ASet.f1_GrpAllView = 4
        ContextG_ViewSet()
        If ListGrpAll.Items.Count > 0 Then ListGrpAll_Load(ListGrpAll.Tag)
    End Sub

#End Region

#Region "Button Filter"

    ''' <summary>
    ''' Removes the active filter through Intern_FilterNo.
    ''' </summary>
    Private Sub ToolV_FilterDel_Click(sender As Object, e As EventArgs) Handles ToolV_FilterDel.Click
        Intern_FilterNo()
    End Sub

#End Region


#Region "Liste Sort"

    ''' <summary>
    ''' Default sets ListGrpSortAZ to False before sorting by column 0. The Sort00 to Sort12
    ''' handlers below pass their column number together with ListGrpSortAZ as it currently stands.
    ''' </summary>
    Private Sub ContextG_Default_Click(sender As Object, e As EventArgs) Handles ContextG_Default.Click
        ListGrpSortAZ = False
        ListGrpSort_ContextG(0, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort00_Click(sender As Object, e As EventArgs) Handles ContextG_Sort00.Click
        ListGrpSort_ContextG(0, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort01_Click(sender As Object, e As EventArgs) Handles ContextG_Sort01.Click
        ListGrpSort_ContextG(1, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort02_Click(sender As Object, e As EventArgs) Handles ContextG_Sort02.Click
        ListGrpSort_ContextG(2, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort03_Click(sender As Object, e As EventArgs) Handles ContextG_Sort03.Click
        ListGrpSort_ContextG(3, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort04_Click(sender As Object, e As EventArgs) Handles ContextG_Sort04.Click
        ListGrpSort_ContextG(4, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort05_Click(sender As Object, e As EventArgs) Handles ContextG_Sort05.Click
        ListGrpSort_ContextG(5, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort06_Click(sender As Object, e As EventArgs) Handles ContextG_Sort06.Click
        ListGrpSort_ContextG(6, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort07_Click(sender As Object, e As EventArgs) Handles ContextG_Sort07.Click
        ListGrpSort_ContextG(7, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort08_Click(sender As Object, e As EventArgs) Handles ContextG_Sort08.Click
        ListGrpSort_ContextG(8, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort09_Click(sender As Object, e As EventArgs) Handles ContextG_Sort09.Click
        ListGrpSort_ContextG(9, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort10_Click(sender As Object, e As EventArgs) Handles ContextG_Sort10.Click
        ListGrpSort_ContextG(10, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort11_Click(sender As Object, e As EventArgs) Handles ContextG_Sort11.Click
        ListGrpSort_ContextG(11, ListGrpSortAZ)
    End Sub

    Private Sub ContextG_Sort12_Click(sender As Object, e As EventArgs) Handles ContextG_Sort12.Click
        ListGrpSort_ContextG(12, ListGrpSortAZ)
    End Sub

    ''' <summary>
    ''' SortT1 and SortT2 keep the current column ListGrpSort and choose only the direction flag:
    ''' False here, True in SortT2.
    ''' </summary>
    Private Sub ContextG_SortT1_Click(sender As Object, e As EventArgs) Handles ContextG_SortT1.Click
        ListGrpSort_ContextG(ListGrpSort, False)
    End Sub

    Private Sub ContextG_SortT2_Click(sender As Object, e As EventArgs) Handles ContextG_SortT2.Click
        ListGrpSort_ContextG(ListGrpSort, True)
    End Sub


    ''' <summary>
    ''' The ContextP handlers repeat the ContextG sort handlers one for one and call the same
    ''' ListGrpSort_ContextG, so both menus drive one shared sort state.
    ''' </summary>
    Private Sub ContextP_Default_Click(sender As Object, e As EventArgs) Handles ContextP_Default.Click
        ListGrpSortAZ = False
        ListGrpSort_ContextG(0, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort00_Click(sender As Object, e As EventArgs) Handles ContextP_Sort00.Click
        ListGrpSort_ContextG(0, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort01_Click(sender As Object, e As EventArgs) Handles ContextP_Sort01.Click
        ListGrpSort_ContextG(1, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort02_Click(sender As Object, e As EventArgs) Handles ContextP_Sort02.Click
        ListGrpSort_ContextG(2, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort03_Click(sender As Object, e As EventArgs) Handles ContextP_Sort03.Click
        ListGrpSort_ContextG(3, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort04_Click(sender As Object, e As EventArgs) Handles ContextP_Sort04.Click
        ListGrpSort_ContextG(4, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort05_Click(sender As Object, e As EventArgs) Handles ContextP_Sort05.Click
        ListGrpSort_ContextG(5, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort06_Click(sender As Object, e As EventArgs) Handles ContextP_Sort06.Click
        ListGrpSort_ContextG(6, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort07_Click(sender As Object, e As EventArgs) Handles ContextP_Sort07.Click
        ListGrpSort_ContextG(7, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort08_Click(sender As Object, e As EventArgs) Handles ContextP_Sort08.Click
        ListGrpSort_ContextG(8, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort09_Click(sender As Object, e As EventArgs) Handles ContextP_Sort09.Click
        ListGrpSort_ContextG(9, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort10_Click(sender As Object, e As EventArgs) Handles ContextP_Sort10.Click
        ListGrpSort_ContextG(10, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort11_Click(sender As Object, e As EventArgs) Handles ContextP_Sort11.Click
        ListGrpSort_ContextG(11, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_Sort12_Click(sender As Object, e As EventArgs) Handles ContextP_Sort12.Click
        ListGrpSort_ContextG(12, ListGrpSortAZ)
    End Sub

    Private Sub ContextP_SortT1_Click(sender As Object, e As EventArgs) Handles ContextP_SortT1.Click
        ListGrpSort_ContextG(ListGrpSort, False)
    End Sub

    Private Sub ContextP_SortT2_Click(sender As Object, e As EventArgs) Handles ContextP_SortT2.Click
        ListGrpSort_ContextG(ListGrpSort, True)
    End Sub

#End Region

#End Region

#Region "GroupColor"

    ''' <summary>
    ''' Adds, changes or removes a colour entry for the selected tree group in tColor, which is used
    ''' from index 1 with its count in tCOL. idColor is a tree image index (19 to 26 from the menu),
    ''' or 0 to remove the entry. The tree is rebuilt afterwards and the same node is selected again
    ''' by its path.
    ''' </summary>
    Private Sub Intern_GRP_Color(idColor As Integer)

        ' With On Error Resume Next, any runtime error continues at the next statement, so the
        ' wait cursor set below is still reset at the end.
        On Error Resume Next

        If Grund.Schreibschutz Then Exit Sub

        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim hitI As Integer = TreeView1.SelectedNode.Tag
        ' Only Tag values from 9999 to 19999 inclusive are handled. Any other node leaves tColor
        ' unchanged.
        If hitI < 9999 Then Exit Sub
        If hitI > 19999 Then Exit Sub

        Cursor = Cursors.WaitCursor
        Status_SetInfo("Gruppefarbe ändern ...", "")

        ' Entries are compared after passing iName through AddBackS. The loop stops at the first
        ' match, so found ends up as the lowest matching index, or 0 when there is none.
        Dim selNode As String = Tree_NoBez(TreeView1.SelectedNode.FullPath, False)

        Dim found As Integer = 0

        For i = 1 To tCOL
            If selNode = AddBackS(tColor(i).iName) Then
                found = i
                Exit For
            End If
        Next i

        ' With no entry yet, a non-zero colour appends one: for example, tCOL 3 becomes 4 and
        ' tColor(4) gets the image and name. Choosing 0 for a group without an entry leaves tColor
        ' as it is.
        If found = 0 Then
            If idColor > 0 Then
                tCOL = tCOL + 1

                ReDim Preserve tColor(tCOL)
                tColor(tCOL).Image = idColor
                tColor(tCOL).iName = AddBackS(TreeGRA)
            End If

        Else


            ' Removal copies every entry except found into a fresh array tCol0, keeping order and
            ' the use of slots from 1. Example: with tCOL 4 and found 2, old entries 1, 3 and 4
            ' move to slots 1 to 3 and tCOL becomes 3.
            If idColor = 0 Then
                Dim tCol0(0) As RRRR

                Dim tc As Integer = 0

                For i = 1 To tCOL
                    If Not i = found Then
                        tc = tc + 1
                        ReDim Preserve tCol0(tc)

                        tCol0(tc) = tColor(i)

                    End If
                Next i

                tCOL = tc

                ReDim tColor(tCOL)

                tColor = tCol0

                tc = 0
                tCol0 = Nothing

            Else
                ' An existing entry takes the new image, and its name is rewritten from TreeGRA.
                tColor(found).Image = idColor
                tColor(found).iName = AddBackS(TreeGRA)
            End If

        End If

        ' Clearing ListGrpAll.Tag empties the stored list key, and GrpEdit and DataSave mark the
        ' change. Tree_Load rebuilds the nodes, so the selection has to be found again through the
        ' path saved in selNode before the rebuild.
        ListGrpAll.Tag = ""
        GrpEdit = True
        DataSave = True
        Tree_Load()
        Tree_NodeColor_Check()
        TreeView1.SelectedNode = GetNode(selNode)
        TreeView1.SelectedNode.Expand()

        Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' On first open only, while the Neutral image is still Nothing, the colour items get their
    ''' ImgSTA images. All group colour items are then shown, and the one matching the selected
    ''' node's ImageIndex is hidden so the current colour is not offered again.
    ''' </summary>
    Private Sub ContextG_Opening(sender As Object, e As CancelEventArgs) Handles ContextG.Opening

        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        If ContextG_GRP_Neutral.Image Is Nothing Then
            ContextG_GRP_Neutral.Image = ImgSTA(0)
            ContextG_GRP_Red.Image = ImgSTA(1)
            ContextG_GRP_Yellow.Image = ImgSTA(2)
            ContextG_GRP_Green.Image = ImgSTA(3)
            ContextG_GRP_Orange.Image = ImgSTA(4)
            ContextG_GRP_Violett.Image = ImgSTA(5)
            ContextG_GRP_Blau.Image = ImgSTA(6)
            ContextG_GRP_Eisblau.Image = ImgSTA(7)
            ContextG_GRP_Beige.Image = ImgSTA(8)

            ContextG_STA_Neutral.Image = ImgSTA(0)
            ContextG_STA_Red.Image = ImgSTA(1)
            ContextG_STA_Yellow.Image = ImgSTA(2)
            ContextG_STA_Green.Image = ImgSTA(3)
            ContextG_STA_Orange.Image = ImgSTA(4)
            ContextG_STA_Violett.Image = ImgSTA(5)
            ContextG_STA_Blau.Image = ImgSTA(6)
            ContextG_STA_Eisblau.Image = ImgSTA(7)
            ContextG_STA_Beige.Image = ImgSTA(8)
        End If

        ContextG_GRP_Neutral.Visible = True
        ContextG_GRP_Red.Visible = True
        ContextG_GRP_Yellow.Visible = True
        ContextG_GRP_Green.Visible = True
        ContextG_GRP_Orange.Visible = True
        ContextG_GRP_Violett.Visible = True
        ContextG_GRP_Blau.Visible = True
        ContextG_GRP_Eisblau.Visible = True
        ContextG_GRP_Beige.Visible = True

        ' Each case must use the same index its click handler passes to Intern_GRP_Color (for
        ' example Red 23, Violett 19, Neutral 0), or the wrong item is hidden.
        Select Case TreeView1.SelectedNode.ImageIndex

            Case 0
                ContextG_GRP_Neutral.Visible = False

            Case 23
                ContextG_GRP_Red.Visible = False

            Case 20
                ContextG_GRP_Yellow.Visible = False

            Case 21
                ContextG_GRP_Green.Visible = False

            Case 22
                ContextG_GRP_Orange.Visible = False

            Case 19
                ContextG_GRP_Violett.Visible = False

            Case 24
                ContextG_GRP_Blau.Visible = False

            Case 25
                ContextG_GRP_Eisblau.Visible = False

            Case 26
                ContextG_GRP_Beige.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' Neutral passes 0, which removes the group's tColor entry.
    ''' </summary>
    Private Sub ContextG_GRP_Neutral_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Neutral.Click
        Intern_GRP_Color(0)
    End Sub

    Private Sub ContextG_GRP_Red_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Red.Click
        Intern_GRP_Color(23)
    End Sub

    Private Sub ContextG_GRP_Yellow_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Yellow.Click
        Intern_GRP_Color(20)
    End Sub

    Private Sub ContextG_GRP_Green_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Green.Click
        Intern_GRP_Color(21)
    End Sub

    Private Sub ContextG_GRP_Orange_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Orange.Click
        Intern_GRP_Color(22)
    End Sub

    Private Sub ContextG_GRP_Violett_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Violett.Click
        Intern_GRP_Color(19)
    End Sub

    Private Sub ContextG_GRP_Blau_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Blau.Click
        Intern_GRP_Color(24)
    End Sub

    Private Sub ContextG_GRP_Eisblau_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Eisblau.Click
        Intern_GRP_Color(25)
    End Sub

    Private Sub ContextG_GRP_Beige_Click(sender As Object, e As EventArgs) Handles ContextG_GRP_Beige.Click
        Intern_GRP_Color(26)
    End Sub

#End Region

#Region "ContextSTA"

    ''' <summary>
    ''' Sets STA of the current record DATA(DataIndex) to one of nine fixed strings for fIndex 0 to
    ''' 8, and updates PictureSTA and GRPPicture at once. EDI, DAT and ART, the file symbols, the
    ''' tree node image, GrpEdit and DataSave are updated only when the value really changed. An
    ''' fIndex outside 0 to 8 changes nothing.
    ''' </summary>
    Private Sub ContextS_Set(fIndex As Integer)
        If Grund.Schreibschutz Then Exit Sub

        ' A DataIndex below 1 means no record is chosen. The view handlers set it to 0.
        If DataIndex < 1 Then Exit Sub

        Dim STAOld As String = DATA(DataIndex).STA

        Select Case fIndex
            Case 0
                DATA(DataIndex).STA = "Neutral"
                PictureSTA.BackColor = STA_Neutral
                GRPPicture.Image = ImgOrd24(0)
            Case 1
                DATA(DataIndex).STA = "Rot"
                PictureSTA.BackColor = STA_Red
                GRPPicture.Image = ImgOrd24(1)

            Case 2
                DATA(DataIndex).STA = "Gelb"
                PictureSTA.BackColor = STA_Yellow
                GRPPicture.Image = ImgOrd24(2)
            Case 3
                DATA(DataIndex).STA = "Grün"
                PictureSTA.BackColor = STA_Green
                GRPPicture.Image = ImgOrd24(3)
            Case 4
                DATA(DataIndex).STA = "Orange"
                PictureSTA.BackColor = STA_Orange
                GRPPicture.Image = ImgOrd24(4)
            Case 5
                DATA(DataIndex).STA = "Violett"
                PictureSTA.BackColor = STA_Violett
                GRPPicture.Image = ImgOrd24(5)
            Case 6
                DATA(DataIndex).STA = "Blau"
                PictureSTA.BackColor = STA_Blau
                GRPPicture.Image = ImgOrd24(6)
            Case 7
                DATA(DataIndex).STA = "Eisblau"
                PictureSTA.BackColor = STA_Eisblau
                GRPPicture.Image = ImgOrd24(7)
            Case 8
                DATA(DataIndex).STA = "Beige"
                PictureSTA.BackColor = STA_Beige
                GRPPicture.Image = ImgOrd24(8)

        End Select

        If Not DATA(DataIndex).STA = STAOld Then
            DATA(DataIndex).EDI = True
            ' DAT gets a 14-digit stamp from year to second in the format yyyyMMddHHmmss.
            DATA(DataIndex).DAT = Format(Now, "yyyyMMddHHmmss")
            ' ART is recomputed by GetDataSymbol after STA changes, because it is used as the
            ' image index for DataImages and for the tree node.
            DATA(DataIndex).ART = GetDataSymbol(DATA, DataIndex)
            SymbolBlatt_File.Image = DataImages.Images(DATA(DataIndex).ART)
            Status1_File.Image = SymbolBlatt_File.Image

            GrpEdit = True

            If Not TreeView1.SelectedNode Is Nothing Then
                TreeView1.SelectedNode.ImageIndex = DATA(DataIndex).ART
                TreeView1.SelectedNode.SelectedImageIndex = DATA(DataIndex).ART
            End If

            DataSave = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the item images on first open, as ContextG_Opening does, then hides the item for the
    ''' record's current STA. The strings must match the ones ContextS_Set writes exactly, or no
    ''' item is hidden.
    ''' </summary>
    Private Sub ContextS_Opening(sender As Object, e As CancelEventArgs) Handles ContextS.Opening

        If DataIndex < 1 Then Exit Sub

        If ContextS_Null.Image Is Nothing Then
            ContextS_Null.Image = ImgSTA(0)
            ContextS_Red.Image = ImgSTA(1)
            ContextS_Yellow.Image = ImgSTA(2)
            ContextS_Green.Image = ImgSTA(3)
            ContextS_Orange.Image = ImgSTA(4)
            ContextS_Violett.Image = ImgSTA(5)
            ContextS_Blau.Image = ImgSTA(6)
            ContextS_Eisblau.Image = ImgSTA(7)
            ContextS_Beige.Image = ImgSTA(8)

        End If

        ContextS_Null.Visible = True
        ContextS_Red.Visible = True
        ContextS_Yellow.Visible = True
        ContextS_Green.Visible = True
        ContextS_Orange.Visible = True
        ContextS_Violett.Visible = True
        ContextS_Blau.Visible = True
        ContextS_Eisblau.Visible = True
        ContextS_Beige.Visible = True

        Select Case DATA(DataIndex).STA

            Case "Neutral"
                ContextS_Null.Visible = False

            Case "Rot"
                ContextS_Red.Visible = False

            Case "Gelb"
                ContextS_Yellow.Visible = False

            Case "Grün"
                ContextS_Green.Visible = False

            Case "Orange"
                ContextS_Orange.Visible = False

            Case "Violett"
                ContextS_Violett.Visible = False

            Case "Blau"
                ContextS_Blau.Visible = False

            Case "Eisblau"
                ContextS_Eisblau.Visible = False

            Case "Beige"
                ContextS_Beige.Visible = False


        End Select


    End Sub

    Private Sub ContextS_Null_Click(sender As Object, e As EventArgs) Handles ContextS_Null.Click
        ContextS_Set(0)
    End Sub

    Private Sub ContextS_Red_Click(sender As Object, e As EventArgs) Handles ContextS_Red.Click
        ContextS_Set(1)
    End Sub

    Private Sub ContextS_Yellow_Click(sender As Object, e As EventArgs) Handles ContextS_Yellow.Click
        ContextS_Set(2)
    End Sub

    Private Sub ContextS_Green_Click(sender As Object, e As EventArgs) Handles ContextS_Green.Click
        ContextS_Set(3)
    End Sub

    Private Sub ContextS_Orange_Click(sender As Object, e As EventArgs) Handles ContextS_Orange.Click
        ContextS_Set(4)
    End Sub

    Private Sub ContextS_Violett_Click(sender As Object, e As EventArgs) Handles ContextS_Violett.Click
        ContextS_Set(5)
    End Sub

    Private Sub ContextS_Blau_Click(sender As Object, e As EventArgs) Handles ContextS_Blau.Click
        ContextS_Set(6)
    End Sub

    Private Sub ContextS_Eisblau_Click(sender As Object, e As EventArgs) Handles ContextS_Eisblau.Click
        ContextS_Set(7)
    End Sub

    Private Sub ContextS_Beige_Click(sender As Object, e As EventArgs) Handles ContextS_Beige.Click
        ContextS_Set(8)
    End Sub

    ''' <summary>
    ''' Form74 runs modally and its reference is cleared afterwards. When Form74OK is set, the nine
    ''' captions are taken from ASet.f7_Status0 to f7_Status8. Only the displayed texts change; the
    ''' stored STA strings keep their fixed names. Menu_Set runs in either case.
    ''' </summary>
    Private Sub ContextS_Rename_Click(sender As Object, e As EventArgs) Handles ContextS_Rename.Click

        Form74.ShowDialog()
        Form74 = Nothing
        If Form74OK Then
            ContextS_Null.Text = ASet.f7_Status0
            ContextS_Red.Text = ASet.f7_Status1
            ContextS_Yellow.Text = ASet.f7_Status2
            ContextS_Green.Text = ASet.f7_Status3
            ContextS_Orange.Text = ASet.f7_Status4
            ContextS_Violett.Text = ASet.f7_Status5
            ContextS_Blau.Text = ASet.f7_Status6
            ContextS_Eisblau.Text = ASet.f7_Status7
            ContextS_Beige.Text = ASet.f7_Status8
        End If
        Menu_Set()

    End Sub

    ''' <summary>
    ''' After a confirmation dialog, sets STA to the name for StaID on every record from 1 to
    ''' DataSumme whose GRA equals TreeGRA, skipping records that already hold it. Each changed
    ''' record gets a new DAT and ART, and its tree node, found by the path GRA &amp; BEZ, takes the
    ''' new image. The list is reloaded once, and DataSave is set only when the user confirmed.
    ''' </summary>
    Private Sub ContextG_SET(StaID As Integer)
        ' With On Error Resume Next, a runtime error anywhere below continues at the next
        ' statement instead of stopping the loop.
        On Error Resume Next

        If Schreibschutz Then Exit Sub

        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim STA As String = ""

        Select Case StaID
            Case 0 : STA = "Neutral"
            Case 1 : STA = "Rot"
            Case 2 : STA = "Gelb"
            Case 3 : STA = "Grün"
            Case 4 : STA = "Orange"
            Case 5 : STA = "Violett"
            Case 6 : STA = "Blau"
            Case 7 : STA = "Eisblau"
            Case 8 : STA = "Beige"
        End Select

        ' The result of MSG_SHOW is compared with JA. Any other answer leaves every record
        ' unchanged.
        If MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich den Status aller Datensätze in der Gruppe " & ANF & RemBackS(TreeGRP) & ANF & _
            " auf " & ANF & STA & ANF & " ändern?", "") = JA Then

            For i = 1 To DataSumme
                If DATA(i).GRA = TreeGRA Then
                    If Not DATA(i).STA = STA Then
                        Select Case StaID
                            Case 0 : DATA(i).STA = "Neutral"
                            Case 1 : DATA(i).STA = "Rot"
                            Case 2 : DATA(i).STA = "Gelb"
                            Case 3 : DATA(i).STA = "Grün"
                            Case 4 : DATA(i).STA = "Orange"
                            Case 5 : DATA(i).STA = "Violett"
                            Case 6 : DATA(i).STA = "Blau"
                            Case 7 : DATA(i).STA = "Eisblau"
                            Case 8 : DATA(i).STA = "Beige"
                        End Select

                        DATA(i).DAT = Format(Now, "yyyyMMddHHmmss")
                        DATA(i).ART = GetDataSymbol(DATA, i)
                        Dim selNode As String = AddBackS(DATA(i).GRA & DATA(i).BEZ)

                        Dim nn As TreeNode = GetNode(selNode)

                        ' Because index 1 is set before ART, the last assignment differs from the
                        ' value just before it whenever ART is not 1, even if ART equals the
                        ' node's earlier image.
                        nn.ImageIndex = 1
                        nn.SelectedImageIndex = 1
                        nn.ImageIndex = DATA(i).ART
                        nn.SelectedImageIndex = DATA(i).ART

                    End If
                End If
            Next i
            ' The list is reloaded once after all records are processed, with TreeGRA as its key.
            ListGrpAll_Load(TreeGRA)

            DataSave = True
        End If


        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The status items pass 0 to 3, and ContextG_SET maps them to the same names ContextS_Set
    ''' writes.
    ''' </summary>
    Private Sub ContextG_STA_Neutral_Click(sender As Object, e As EventArgs) Handles ContextG_STA_Neutral.Click
        ContextG_SET(0)

    End Sub

    Private Sub ContextG_STA_Red_Click(sender As Object, e As EventArgs) Handles ContextG_STA_Red.Click
        ContextG_SET(1)

    End Sub

    Private Sub ContextG_STA_Yellow_Click(sender As Object, e As EventArgs) Handles ContextG_STA_Yellow.Click
        ContextG_SET(2)
    End Sub

    Private Sub ContextG_STA_Green_Click(sender As Object, e As EventArgs) Handles ContextG_STA_Green.Click
        ContextG_SET(3)
    End Sub
#End Region

#End Region

End Class
