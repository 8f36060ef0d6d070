' Handles the record sheet's toolbar symbols, the legend panel and its labels, the
' background-colour panel and the logo panel, mostly by forwarding each click to an Intern_
' routine or to Ani_InfoText. Legend clicks act only while AniLegBB is True. Several handlers
' disable their control and switch to a wait cursor while the call runs, then restore both.
' Zero_Database resets the shared DATA array, counters, field captions and register-card table to
' an empty default and ends by calling Zero_ListData, which clears the tree and hides the Kurz
' letter controls. Zero_ListFile hides the record view only when records exist.
Imports NORMETO.Grund, NORMETO.Region
Imports System
Imports System.IO.Compression
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports System.Reflection
Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.

#Region "Enable Graphic Buttons"

    Private Sub SymbolBlatt_Ordner_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_Ordner.Click
        Intern_Ordner()
    End Sub

    Private Sub SymbolBlatt_GoFolder_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GoFolder.Click
        ' Debug.Print writes the handler's own name to the debug output, and only in builds with
        ' DEBUG defined.
        Debug.Print(" |" + MethodBase.GetCurrentMethod().Name)
        Intern_GoFolder()
    End Sub

    Private Sub SymbolBlatt_GoData_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GoData.Click
        Intern_GoData()
    End Sub

#End Region

    Private Sub SymbolBlatt_GoNext_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GoNext.Click
        Intern_Menu_DataNext()
    End Sub

    Private Sub SymbolBlatt_GoBack_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GoBack.Click
        Intern_Menu_DataBack()
    End Sub

    Private Sub SymbolBlatt_GoLast_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GoLast.Click
        Intern_Menu_DataLast()
    End Sub


    Private Sub SymbolGrpPrint_Click(sender As Object, e As EventArgs) Handles SymbolGrpPrint.Click
        Intern_PrintListGrpAll()
    End Sub

    Private Sub LabInfoAni_Click(sender As Object, e As EventArgs) Handles LabInfoAni.Click
        ' With AniLegBB False the click is ignored; the same guard repeats in every legend handler
        ' below.
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub

    Private Sub PanelLeg_Click(sender As Object, e As EventArgs) Handles PanelLeg.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab1_Click(sender As Object, e As EventArgs)
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab2_Click(sender As Object, e As EventArgs)
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab3_Click(sender As Object, e As EventArgs)
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab4_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab4.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab5_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab5.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab6_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab6.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab7_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab7.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab8_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab8.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab9_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab9.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab10_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab10.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab11_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab11.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub
    Private Sub PanelLeg_Lab12_Click(sender As Object, e As EventArgs) Handles PanelLeg_Lab12.Click
        If AniLegBB = True Then
            Ani_InfoText()
        End If
    End Sub

    Private Sub SymbolBlatt_File_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_File.Click
        ' With the global write-protect flag set, the button is disabled and the user is told that
        ' the database is write-protected, so Intern_Rename never runs; otherwise the button is
        ' (re)enabled and renaming proceeds.
        If Grund.Schreibschutz = True Then
            SymbolBlatt_File.Enabled = False
            MSG_SHOW(Me, 1, 1, 1, "Die Datenbank ist zur Zeit schreibgeschützt! Es können keine Änderungen vorgenommen werden.", "")
        Else
            SymbolBlatt_File.Enabled = True
            Intern_Rename()
        End If
    End Sub

    Private Sub SymbolBlatt_Google_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_Google.Click
        Intern_Google()
    End Sub

    Private Sub SymbolBlatt_GooglePlusCode_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_GooglePlusCode.Click
        Intern_GooglePlusCode()
    End Sub

    Private Sub SymbolBlatt_Tel_Click(sender As Object, e As EventArgs)
        Intern_TelFind()
    End Sub

    Private Sub SymbolBlatt_CopyAll_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_CopyAll.Click
        ' Errors from the clipboard are suppressed. For example, SetText rejects an empty string,
        ' so an empty TextAdress leaves the clipboard cleared rather than raising an error.
        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetText(TextAdress.Text)
        On Error GoTo 0
    End Sub

    Private Sub SymbolBlatt_Bem_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_Bem.Click
        ' Toggles the lower panel of Split2. ListFile_Load_Bem runs only when the panel opens, for
        ' the current DataIndex, so its content is refreshed on each opening and closing loads
        ' nothing.
        If Split2.Panel2Collapsed = True Then
            Split2.Panel2Collapsed = False
            ListFile_Load_Bem(DataIndex, True)
        Else
            Split2.Panel2Collapsed = True
        End If
    End Sub

    Private Sub SymbolBlatt_Print_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_Print.Click
        ' Prints only the current record: MARK is cleared on records 1 to DataSumme and then set
        ' on DataIndex, leaving exactly one marked record before Intern_Print(1). For example,
        ' with DataSumme 5 and DataIndex 3, only DATA(3).MARK is True. Both counts must be above
        ' zero, because DATA is used 1-based.
        If DataSumme > 0 And DataIndex > 0 Then
            Dim i As Integer
            For i = 1 To DataSumme
                DATA(i).MARK = False
            Next
            DATA(DataIndex).MARK = True
            Intern_Print(1)
        End If
    End Sub

    Private Sub SymbolBlatt_Lnk_Click(sender As Object, e As EventArgs) Handles SymbolBlatt_Lnk.Click
        ' The button stays disabled for the duration of Intern_LNK(0) and is re-enabled once it
        ' returns.
        SymbolBlatt_Lnk.Enabled = False
        Intern_LNK(0)
        SymbolBlatt_Lnk.Enabled = True
    End Sub

    Private Sub SymbolBlatt_KurzFav_MouseDown(sender As Object, e As MouseEventArgs) Handles SymbolBlatt_KurzFav.MouseDown

        ' The button is disabled while ContextZ is shown at the pointer's screen coordinates, and
        ' the wait cursor is set around the call.
        SymbolBlatt_KurzFav.Enabled = False
        Cursor = Cursors.WaitCursor
        ContextZ.Show(Cursor.Position.X, Cursor.Position.Y)
        Cursor = Cursors.Default
        SymbolBlatt_KurzFav.Enabled = True

    End Sub
#Region "Hintergrundfarbe"

    Private Sub PanelColor_MouseDown(sender As Object, e As MouseEventArgs) Handles PanelColor.MouseDown
        ' The click's X position inside PanelColor and view mode 0 are passed through shared
        ' variables before the modal dialog opens. The chosen colour is read back from
        ' ASet.f16_Color only when Form16OK reports confirmation.
        Form16ColorLeft = e.Location.X
        Form16View = 0
        Form16.ShowDialog()
        Form16 = Nothing
        If Form16OK = True Then
            PanelColor.BackColor = StringToColor(ASet.f16_Color)
        End If
    End Sub

#End Region

    Private Sub PanelLogo_Pic_DoubleClick(sender As Object, e As EventArgs) Handles PanelLogo_Pic.DoubleClick
        ' The panel is disabled and a wait cursor is shown while OpenDocument opens Url_Donate.
        ' The 500 ms sleep keeps the panel disabled for another half second on the UI thread
        ' before it is re-enabled.
        PanelLogo.Enabled = False
        Cursor = Cursors.WaitCursor
        OpenDocument(Url_Donate, False)
        Cursor = Cursors.Default
        Thread.Sleep(500)
        PanelLogo.Enabled = True

    End Sub
    ''' <summary>
    ''' This follows the same pattern as the picture double-click, but opens Url_Normeto.
    ''' </summary>
    Private Sub PanelLogo_DoubleClick(sender As Object, e As EventArgs) Handles PanelLogo.DoubleClick
        PanelLogo.Enabled = False
        Cursor = Cursors.WaitCursor
        OpenDocument(Url_Normeto, False)
        Cursor = Cursors.Default
        Thread.Sleep(500)
        PanelLogo.Enabled = True

    End Sub

    ''' <summary>
    ''' Resets every database-level setting to an empty database. ReDim DATA(0) leaves one element
    ''' at index 0, so with DataSumme 0 the 1-based record range is empty.
    ''' </summary>
    Private Sub Zero_Database()
        DataSumme = 0
        ReDim DATA(DataSumme)
        DataIndex = 0
        DataTag = ""
        DataLastDate = ""
        DataPassPP = StringToSecure("")
        DataPassArt = 0
        DataRegNameA = ""
        DataRegNameB = ""
        DataRegNameC = ""
        ' Captions 1 to 18 return to numbered defaults, while every DataFeldSet and DataFeldPos
        ' value returns to 0.
        DataFeldBez1 = "Datenfeld Nr.1:"
        DataFeldBez2 = "Datenfeld Nr.2:"
        DataFeldBez3 = "Datenfeld Nr.3:"
        DataFeldBez4 = "Datenfeld Nr.4:"
        DataFeldBez5 = "Datenfeld Nr.5:"
        DataFeldBez6 = "Datenfeld Nr.6:"
        DataFeldBez7 = "Datenfeld Nr.7:"
        DataFeldBez8 = "Datenfeld Nr.8:"
        DataFeldBez9 = "Datenfeld Nr.9:"
        DataFeldBez10 = "Datenfeld Nr.10:"
        DataFeldBez11 = "Datenfeld Nr.11:"
        DataFeldBez12 = "Datenfeld Nr.12:"
        DataFeldBez13 = "Datenfeld Nr.13:"
        DataFeldBez14 = "Datenfeld Nr.14:"
        DataFeldBez15 = "Datenfeld Nr.15:"
        DataFeldBez16 = "Datenfeld Nr.16:"
        DataFeldBez17 = "Datenfeld Nr.17:"
        DataFeldBez18 = "Datenfeld Nr.18:"
        DataFeldSet1 = 0
        DataFeldSet2 = 0
        DataFeldSet3 = 0
        DataFeldSet4 = 0
        DataFeldSet5 = 0
        DataFeldSet6 = 0
        DataFeldSet7 = 0
        DataFeldSet8 = 0
        DataFeldSet9 = 0
        DataFeldSet10 = 0
        DataFeldSet11 = 0
        DataFeldSet12 = 0
        DataFeldSet13 = 0
        DataFeldSet14 = 0
        DataFeldSet15 = 0
        DataFeldSet16 = 0
        DataFeldSet17 = 0
        DataFeldSet18 = 0
        DataFeldPos1 = 0
        DataFeldPos2 = 0
        DataFeldPos3 = 0
        DataFeldPos4 = 0
        DataFeldPos5 = 0
        DataFeldPos6 = 0
        DataFeldPos7 = 0
        DataFeldPos8 = 0
        DataFeldPos9 = 0
        DataFeldPos10 = 0
        DataFeldPos11 = 0
        DataFeldPos12 = 0
        DataFeldPos13 = 0
        DataFeldPos14 = 0
        DataFeldPos15 = 0
        DataFeldPos16 = 0
        DataFeldPos17 = 0
        DataFeldPos18 = 0
        ' Ten register cards use indices 1 to 10, and RKarte(0) keeps the defaults from ReDim.
        ' Each card's image index is one less than its own index (card 1 uses image 0, card 10
        ' uses image 9). All cards start checked except 8 and 9.
        iREG = 10
        ReDim RKarte(iREG)
        RKarte(1).iName = "Anschrift"
        RKarte(2).iName = "Links"
        RKarte(3).iName = "Privat"
        RKarte(4).iName = "Geschäftlich"
        RKarte(5).iName = "Bank"
        RKarte(6).iName = "Sonstiges"
        RKarte(7).iName = "Zusatz-A"
        RKarte(8).iName = "Zusatz-B"
        RKarte(9).iName = "Zusatz-C"
        RKarte(10).iName = "Foto"
        RKarte(1).Image = 0
        RKarte(2).Image = 1
        RKarte(3).Image = 2
        RKarte(4).Image = 3
        RKarte(5).Image = 4
        RKarte(6).Image = 5
        RKarte(7).Image = 6
        RKarte(8).Image = 7
        RKarte(9).Image = 8
        RKarte(10).Image = 9
        RKarte(1).iCheck = True
        RKarte(2).iCheck = True
        RKarte(3).iCheck = True
        RKarte(4).iCheck = True
        RKarte(5).iCheck = True
        RKarte(6).iCheck = True
        RKarte(7).iCheck = True
        RKarte(8).iCheck = False
        RKarte(9).iCheck = False
        RKarte(10).iCheck = True
        ' The colour table shrinks to the single element at index 0, matching tCOL 0.
        tCOL = 0
        ReDim tColor(tCOL)
        '
        BMenu.Enabled = True
        ' The group panel is hidden and sent to the back, the ALL panel is hidden, and the menu
        ' and photo box are re-enabled so the emptied form starts in its plain view.
        PanelGRP.Visible = False
        PanelGRP.SendToBack()
        PanelALL.Visible = False
        FotoBox.Enabled = True
        '
        TreeGRA = ""
        ' The tree position strings and counters are cleared here, and Zero_ListData then empties
        ' the tree itself.
        TreeGRP = ""
        TreePAR = ""
        TreeLEV = 0
        TreeFOL = 0
        TreeFIL = 0
        Zero_ListData()
    End Sub

    Private Sub Zero_ListData()
        ' Treekeys and the TreeView nodes are cleared together so the key collection and the tree
        ' stay in step. DataIndex is reset here too, so callers that use Zero_ListData alone also
        ' drop the current selection.
        Treekeys.Clear()
        TreeView1.Nodes.Clear()
        DataIndex = 0
        '
        KurzA.Visible = False
        KurzB.Visible = False
        KurzC.Visible = False
        KurzD.Visible = False
        KurzE.Visible = False
        KurzF.Visible = False
        KurzG.Visible = False
        KurzH.Visible = False
        KurzI.Visible = False
        KurzJ.Visible = False
        KurzK.Visible = False
        KurzL.Visible = False
        KurzM.Visible = False
        KurzN.Visible = False
        KurzO.Visible = False
        KurzP.Visible = False
        KurzQ.Visible = False
        KurzR.Visible = False
        KurzS.Visible = False
        KurzT.Visible = False
        KurzU.Visible = False
        KurzV.Visible = False
        KurzW.Visible = False
        KurzX.Visible = False
        KurzY.Visible = False
        KurzZ.Visible = False

    End Sub

    Private Sub Zero_ListFile()
        ' With DataSumme 0 nothing changes. Otherwise the copy mode is reset, the detail area,
        ' menus, symbol bars and calendar are hidden, the tree loses its context menu, and
        ' ContextNull records that removal.
        If DataSumme > 0 Then
            WhatCopyToClipBoard = 0
            Split2.Visible = False
            MenuDatensatz.Visible = False
            Symbol.Visible = False
            SymbolBlatt.Visible = False
            PanelCal.Visible = False
            TreeView1.ContextMenuStrip = Nothing
            ContextNull = True
        End If

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures that the base form is disposed even if disposing the designer components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
