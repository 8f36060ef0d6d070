' Keeps three kinds of shortcut menus in step with the loaded records: favourites, a
' most-recent-first list of up to 16 entries, and per-register items that open the editor. A
' fourth group fills and closes the quick-list panel (PanelKurz/ListKurz). Records are looked up
' by their BEZ text in DATA(1..DataSumme), and a found record is shown by selecting its node in
' TreeView1. The recent list lives in ZuVer(1..ZuAnz). Zuletzt_ADD reorders it, Zuletzt_SET prunes
' it and redraws ContextZ01..ContextZ16, and Zuletzt_NULL empties it. The menu handlers
' communicate with the edit and tree code through the shared DataIndex, DataTag and DataFeld
' fields.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.Mail

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every favourite item, in the main menu and in Cont_Fav, passes its own caption to Fav_Show,
    ''' so the visible text doubles as the lookup key for the entry to open.
    ''' </summary>
    Private Sub Menu_Fav5_Click(sender As Object, e As EventArgs) Handles Menu_Fav5.Click
        Fav_Show(Menu_Fav5.Text)
    End Sub

    Private Sub Menu_Fav6_Click(sender As Object, e As EventArgs) Handles Menu_Fav6.Click
        Fav_Show(Menu_Fav6.Text)
    End Sub

    Private Sub Menu_Fav7_Click(sender As Object, e As EventArgs) Handles Menu_Fav7.Click
        Fav_Show(Menu_Fav7.Text)
    End Sub

    Private Sub Menu_Fav8_Click(sender As Object, e As EventArgs) Handles Menu_Fav8.Click
        Fav_Show(Menu_Fav8.Text)
    End Sub

    Private Sub Menu_Fav9_Click(sender As Object, e As EventArgs) Handles Menu_Fav9.Click
        Fav_Show(Menu_Fav9.Text)
    End Sub

    Private Sub Menu_Fav0_Click(sender As Object, e As EventArgs) Handles Menu_Fav0.Click
        Fav_Show(Menu_Fav0.Text)
    End Sub

    ''' <summary>
    ''' The favourite captions are refreshed by Fav_Set each time the context menu opens, so the
    ''' Contx_Fav handlers below read text that matches the current favourites.
    ''' </summary>
    Private Sub Cont_Fav_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Cont_Fav.Opening
        Fav_Set()
    End Sub

    Private Sub Contx_Fav1_Click(sender As Object, e As EventArgs) Handles Contx_Fav1.Click
        Fav_Show(Contx_Fav1.Text)
    End Sub

    Private Sub Contx_Fav2_Click(sender As Object, e As EventArgs) Handles Contx_Fav2.Click
        Fav_Show(Contx_Fav2.Text)
    End Sub

    Private Sub Contx_Fav3_Click(sender As Object, e As EventArgs) Handles Contx_Fav3.Click
        Fav_Show(Contx_Fav3.Text)
    End Sub

    Private Sub Contx_Fav4_Click(sender As Object, e As EventArgs) Handles Contx_Fav4.Click
        Fav_Show(Contx_Fav4.Text)
    End Sub

    Private Sub Contx_Fav5_Click(sender As Object, e As EventArgs) Handles Contx_Fav5.Click
        Fav_Show(Contx_Fav5.Text)
    End Sub

    Private Sub Contx_Fav6_Click(sender As Object, e As EventArgs) Handles Contx_Fav6.Click
        Fav_Show(Contx_Fav6.Text)
    End Sub

    Private Sub Contx_Fav7_Click(sender As Object, e As EventArgs) Handles Contx_Fav7.Click
        Fav_Show(Contx_Fav7.Text)
    End Sub

    Private Sub Contx_Fav8_Click(sender As Object, e As EventArgs) Handles Contx_Fav8.Click
        Fav_Show(Contx_Fav8.Text)
    End Sub

    Private Sub Contx_Fav9_Click(sender As Object, e As EventArgs) Handles Contx_Fav9.Click
        Fav_Show(Contx_Fav9.Text)
    End Sub

    Private Sub Contx_Fav0_Click(sender As Object, e As EventArgs) Handles Contx_Fav0.Click
        Fav_Show(Contx_Fav0.Text)
    End Sub

    ''' <summary>
    ''' Moves vADD (with kind aADD) to slot 1 of the recent list and pushes the entries above its
    ''' old slot down by one. Example: with A,B,C,D in slots 1..4, adding C gives SNR = 3 and the
    ''' list becomes C,A,B,D. A name not yet in the list uses SNR = 16, so everything shifts and the
    ''' entry in slot 16 falls off. The list only changes when ZuAnz is exactly 16; for any other
    ''' size the call has no effect.
    ''' </summary>
    Private Sub Zuletzt_ADD(vADD As String, aADD As Integer)
        On Error Resume Next
        Dim x As Integer
        Dim i As Integer
        Dim SNR As Integer

        ' The first match wins, so if a name appears twice only its first slot is reused.
        If ZuAnz = 16 Then
            For x = 1 To ZuAnz
                If ZuVer(x).BEZ = vADD Then
                    SNR = x
                    Exit For
                End If
            Next x
            ' SNR stays 0 when no slot matched, and the shift then starts from the last slot.
            If SNR = 0 Then
                SNR = 16
            End If
            ' The loop runs from the bottom up so each entry is copied before its own slot is
            ' overwritten; running it top-down would copy slot 1 into every slot.
            For x = SNR To 2 Step -1
                ZuVer(x) = ZuVer(x - 1)
            Next x
            ZuVer(1).BEZ = vADD
            ZuVer(1).ART = aADD
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Rebuilds the recent list and its 16 menu items. Entries with an empty name, or for which
    ''' Data_Exists(BEZ, 0) is false, are dropped, and the survivors move up without gaps while
    ''' keeping their order. Example: A, empty, B (no longer present), C becomes A, C with Anz = 2,
    ''' and slots 3..16 are empty. When nothing survives, the menu shows only a disabled placeholder
    ''' line.
    ''' </summary>
    Private Sub Zuletzt_SET()
        On Error Resume Next
        Dim iANZ As Integer = 16
        Dim i As Integer
        Dim z As Integer
        Dim Anz As Integer = 0
        ' ZuNEU has bounds 0..16; slot 0 is never filled, matching the 1-based indexing used for
        ' ZuVer everywhere in this file.
        Dim ZuNEU(iANZ) As FAVCC

        For z = 1 To ZuAnz
            If ZuVer(z).BEZ <> "" Then
                ' Anz counts only the kept entries, so kept entries always land in consecutive
                ' slots starting at 1.
                If Data_Exists(ZuVer(z).BEZ, 0) Then
                    Anz = Anz + 1
                    ZuNEU(Anz) = ZuVer(z)
                End If
            End If
        Next z
        '16 setzen = iANZ
        ZuAnz = iANZ
        ' After these two lines ZuVer holds the compacted entries in slots 1..Anz and empty
        ' entries above them, and ZuAnz is 16, the size Zuletzt_ADD requires before it will change
        ' anything.
        ReDim ZuVer(ZuAnz)
        ZuVer = ZuNEU

        ' Each surviving entry takes its ART from the first DATA record with the same BEZ, so the
        ' menu icon follows the record's current kind even if the stored kind is out of date.
        If Anz > 0 Then
            'Texte aktualisieren
            For z = 1 To ZuAnz
                For i = 1 To DataSumme
                    If DATA(i).BEZ = ZuVer(z).BEZ Then
                        ZuVer(z).BEZ = DATA(i).BEZ
                        ZuVer(z).ART = DATA(i).ART
                        Exit For
                    End If
                Next i
            Next z
            ' Each ContextZnn item shows slot nn; the DataImages image at index ART becomes its
            ' icon, and an empty slot hides the item.
            If ZuVer(1).BEZ <> "" Then
                ContextZ01.Text = ZuVer(1).BEZ
                ContextZ01.Image = DataImages.Images(ZuVer(1).ART)
                ContextZ01.Visible = True
                ' Only ContextZ01 is re-enabled here because it is the one item the empty-list
                ' branch disables for the placeholder text.
                ContextZ01.Enabled = True
            Else
                ContextZ01.Visible = False
            End If
            If ZuVer(2).BEZ <> "" Then
                ContextZ02.Text = ZuVer(2).BEZ
                ContextZ02.Image = DataImages.Images(ZuVer(2).ART)
                ContextZ02.Visible = True
            Else
                ContextZ02.Visible = False
            End If
            If ZuVer(3).BEZ <> "" Then
                ContextZ03.Text = ZuVer(3).BEZ
                ContextZ03.Image = DataImages.Images(ZuVer(3).ART)
                ContextZ03.Visible = True
            Else
                ContextZ03.Visible = False
            End If
            If ZuVer(4).BEZ <> "" Then
                ContextZ04.Text = ZuVer(4).BEZ
                ContextZ04.Image = DataImages.Images(ZuVer(4).ART)
                ContextZ04.Visible = True
            Else
                ContextZ04.Visible = False
            End If
            If ZuVer(5).BEZ <> "" Then
                ContextZ05.Text = ZuVer(5).BEZ
                ContextZ05.Image = DataImages.Images(ZuVer(5).ART)
                ContextZ05.Visible = True
            Else
                ContextZ05.Visible = False
            End If
            If ZuVer(6).BEZ <> "" Then
                ContextZ06.Text = ZuVer(6).BEZ
                ContextZ06.Image = DataImages.Images(ZuVer(6).ART)
                ContextZ06.Visible = True
            Else
                ContextZ06.Visible = False
            End If
            If ZuVer(7).BEZ <> "" Then
                ContextZ07.Text = ZuVer(7).BEZ
                ContextZ07.Image = DataImages.Images(ZuVer(7).ART)
                ContextZ07.Visible = True
            Else
                ContextZ07.Visible = False
            End If
            If ZuVer(8).BEZ <> "" Then
                ContextZ08.Text = ZuVer(8).BEZ
                ContextZ08.Image = DataImages.Images(ZuVer(8).ART)
                ContextZ08.Visible = True
            Else
                ContextZ08.Visible = False
            End If
            If ZuVer(9).BEZ <> "" Then
                ContextZ09.Text = ZuVer(9).BEZ
                ContextZ09.Image = DataImages.Images(ZuVer(9).ART)
                ContextZ09.Visible = True
            Else
                ContextZ09.Visible = False
            End If
            If ZuVer(10).BEZ <> "" Then
                ContextZ10.Text = ZuVer(10).BEZ
                ContextZ10.Image = DataImages.Images(ZuVer(10).ART)
                ContextZ10.Visible = True
            Else
                ContextZ10.Visible = False
            End If
            If ZuVer(11).BEZ <> "" Then
                ContextZ11.Text = ZuVer(11).BEZ
                ContextZ11.Image = DataImages.Images(ZuVer(11).ART)
                ContextZ11.Visible = True
            Else
                ContextZ11.Visible = False
            End If
            If ZuVer(12).BEZ <> "" Then
                ContextZ12.Text = ZuVer(12).BEZ
                ContextZ12.Image = DataImages.Images(ZuVer(12).ART)
                ContextZ12.Visible = True
            Else
                ContextZ12.Visible = False
            End If
            If ZuVer(13).BEZ <> "" Then
                ContextZ13.Text = ZuVer(13).BEZ
                ContextZ13.Image = DataImages.Images(ZuVer(13).ART)
                ContextZ13.Visible = True
            Else
                ContextZ13.Visible = False
            End If
            If ZuVer(14).BEZ <> "" Then
                ContextZ14.Text = ZuVer(14).BEZ
                ContextZ14.Image = DataImages.Images(ZuVer(14).ART)
                ContextZ14.Visible = True
            Else
                ContextZ14.Visible = False
            End If
            If ZuVer(15).BEZ <> "" Then
                ContextZ15.Text = ZuVer(15).BEZ
                ContextZ15.Image = DataImages.Images(ZuVer(15).ART)
                ContextZ15.Visible = True
            Else
                ContextZ15.Visible = False
            End If
            If ZuVer(16).BEZ <> "" Then
                ContextZ16.Text = ZuVer(16).BEZ
                ContextZ16.Image = DataImages.Images(ZuVer(16).ART)
                ContextZ16.Visible = True
            Else
                ContextZ16.Visible = False
            End If

            ' The clear-list item and its separator are shown only while at least one entry
            ' exists.
            ContextZ_NullSep.Visible = True
            ContextZ_Null.Visible = True

        Else
            ' Empty state: the first item becomes a disabled "no entries" line with image 5, and
            ' every other slot plus the clear item is hidden.
            ContextZ_NullSep.Visible = False
            ContextZ_Null.Visible = False
            ContextZ01.Text = "Keine Einträge vorhanden ..."
            ContextZ01.Image = DataImages.Images(5)
            ContextZ01.Enabled = False
            ContextZ01.Visible = True

            ContextZ02.Visible = False
            ContextZ03.Visible = False
            ContextZ04.Visible = False
            ContextZ05.Visible = False
            ContextZ06.Visible = False
            ContextZ07.Visible = False
            ContextZ08.Visible = False
            ContextZ09.Visible = False
            ContextZ10.Visible = False
            ContextZ11.Visible = False
            ContextZ12.Visible = False
            ContextZ13.Visible = False
            ContextZ14.Visible = False
            ContextZ15.Visible = False
            ContextZ16.Visible = False
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Clears the recent list to 16 empty slots and shows the same disabled placeholder as the
    ''' empty branch of Zuletzt_SET. Because ZuAnz is set to 16, later Zuletzt_ADD calls can fill
    ''' the list again.
    ''' </summary>
    Private Sub Zuletzt_NULL()
        ZuAnz = 16
        ReDim ZuVer(ZuAnz)
        ContextZ_NullSep.Visible = False
        ContextZ_Null.Visible = False
        ContextZ01.Text = "Keine Einträge vorhanden ..."
        ContextZ01.Image = DataImages.Images(5)
        ContextZ01.Enabled = False
        ContextZ01.Visible = True
        ContextZ01.Visible = True
        ContextZ02.Visible = False
        ContextZ03.Visible = False
        ContextZ04.Visible = False
        ContextZ05.Visible = False
        ContextZ06.Visible = False
        ContextZ07.Visible = False
        ContextZ08.Visible = False
        ContextZ09.Visible = False
        ContextZ10.Visible = False
        ContextZ11.Visible = False
        ContextZ12.Visible = False
        ContextZ13.Visible = False
        ContextZ14.Visible = False
        ContextZ15.Visible = False
        ContextZ16.Visible = False
    End Sub

    ''' <summary>
    ''' Brings the window back and selects the record whose BEZ equals aBEZ. If the form is
    ''' minimised it is restored, and TopMost is switched on and straight off so the window comes to
    ''' the front without staying above other windows.
    ''' </summary>
    Private Sub Zuletzt_VIEW(aBEZ As String)
        Dim i As Integer
        Dim Findex As Integer = 0
        Dim mKEY As String
        NotifyIcon1_SetFull()
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
            Me.TopMost = True
            Me.TopMost = False
        End If
        ' An empty name and "#" are never looked up; with duplicate names the first DATA record
        ' wins.
        If DataSumme > 0 And aBEZ <> "" And aBEZ <> "#" Then
            For i = 1 To DataSumme
                If aBEZ = DATA(i).BEZ Then
                    Findex = i
                    Exit For
                End If
            Next i
            If Findex > 0 Then
                ' The tree key is built from the record's GRA and BEZ, each passed through
                ' AddBackS separately, and Tree_SelectbyKEY then selects the matching node.
                mKEY = AddBackS(DATA(Findex).GRA) + AddBackS(DATA(Findex).BEZ)
                Tree_SelectbyKEY(mKEY)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The clear item only empties the list; the menu items are redrawn by Zuletzt_NULL itself.
    ''' </summary>
    Private Sub ContextZ_Null_Click(sender As Object, e As EventArgs) Handles ContextZ_Null.Click
        Zuletzt_NULL()
    End Sub

    ''' <summary>
    ''' Each recent item passes its caption to Zuletzt_VIEW, so the text set by Zuletzt_SET is what
    ''' locates the record.
    ''' </summary>
    Private Sub ContextZ01_Click(sender As Object, e As EventArgs) Handles ContextZ01.Click
        Zuletzt_VIEW(ContextZ01.Text)
    End Sub

    Private Sub ContextZ02_Click(sender As Object, e As EventArgs) Handles ContextZ02.Click
        Zuletzt_VIEW(ContextZ02.Text)
    End Sub

    Private Sub ContextZ03_Click(sender As Object, e As EventArgs) Handles ContextZ03.Click
        Zuletzt_VIEW(ContextZ03.Text)
    End Sub

    Private Sub ContextZ04_Click(sender As Object, e As EventArgs) Handles ContextZ04.Click
        Zuletzt_VIEW(ContextZ04.Text)
    End Sub

    Private Sub ContextZ05_Click(sender As Object, e As EventArgs) Handles ContextZ05.Click
        Zuletzt_VIEW(ContextZ05.Text)
    End Sub

    Private Sub ContextZ06_Click(sender As Object, e As EventArgs) Handles ContextZ06.Click
        Zuletzt_VIEW(ContextZ06.Text)
    End Sub

    Private Sub ContextZ07_Click(sender As Object, e As EventArgs) Handles ContextZ07.Click
        Zuletzt_VIEW(ContextZ07.Text)
    End Sub

    Private Sub ContextZ08_Click(sender As Object, e As EventArgs) Handles ContextZ08.Click
        Zuletzt_VIEW(ContextZ08.Text)
    End Sub

    Private Sub ContextZ09_Click(sender As Object, e As EventArgs) Handles ContextZ09.Click
        Zuletzt_VIEW(ContextZ09.Text)
    End Sub

    Private Sub ContextZ10_Click(sender As Object, e As EventArgs) Handles ContextZ10.Click
        Zuletzt_VIEW(ContextZ10.Text)
    End Sub

    Private Sub ContextZ11_Click(sender As Object, e As EventArgs) Handles ContextZ11.Click
        Zuletzt_VIEW(ContextZ11.Text)
    End Sub

    Private Sub ContextZ12_Click(sender As Object, e As EventArgs) Handles ContextZ12.Click
        Zuletzt_VIEW(ContextZ12.Text)
    End Sub

    Private Sub ContextZ13_Click(sender As Object, e As EventArgs) Handles ContextZ13.Click
        Zuletzt_VIEW(ContextZ13.Text)
    End Sub

    Private Sub ContextZ14_Click(sender As Object, e As EventArgs) Handles ContextZ14.Click
        Zuletzt_VIEW(ContextZ14.Text)
    End Sub

    Private Sub ContextZ15_Click(sender As Object, e As EventArgs) Handles ContextZ15.Click
        Zuletzt_VIEW(ContextZ15.Text)
    End Sub

    Private Sub ContextZ16_Click(sender As Object, e As EventArgs) Handles ContextZ16.Click
        Zuletzt_VIEW(ContextZ16.Text)
    End Sub

    ''' <summary>
    ''' The register menu pops up at the mouse position on any button press, but only when
    ''' Schreibschutz is False.
    ''' </summary>
    Private Sub PicL_MouseDown(sender As Object, e As MouseEventArgs) Handles PicL.MouseDown
        If Schreibschutz = False Then
            ContextL.Show(Cursor.Position.X, Cursor.Position.Y)
        End If
    End Sub

    ''' <summary>
    ''' Relabels the register items for each RKarte entry 1..iREG whose iName is one of the listed
    ''' names; entries with any other name are skipped, and their items keep their previous state.
    ''' </summary>
    Private Sub ContextL_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextL.Opening
        'ContextMenüPunkte bei giltigen Infos einrichten
        Dim i As Integer

        For i = 1 To iREG
            Select Case RKarte(i).iName
                Case "Anschrift"
                    ContextL_OpenL(i, "")
                Case "Links"
                    ContextL_OpenL(i, "")
                Case "Privat"
                    ContextL_OpenL(i, "")
                Case "Geschäftlich"
                    ContextL_OpenL(i, "")
                Case "Bank"
                    ContextL_OpenL(i, "")
                Case "Sonstiges"
                    ContextL_OpenL(i, "")
                ' The three extra registers match either their fixed name or the current
                ' DataRegNameA/B/C value, and their caption is replaced by that value. Select Case
                ' takes the first matching case, so a DataRegName equal to an earlier fixed name
                ' is handled by that earlier case instead.
                Case "Zusatz-A", DataRegNameA
                    ContextL_OpenL(i, DataRegNameA)
                Case "Zusatz-B", DataRegNameB
                    ContextL_OpenL(i, DataRegNameB)
                Case "Zusatz-C", DataRegNameC
                    ContextL_OpenL(i, DataRegNameC)
                Case "Foto"
                    ContextL_OpenL(i, "")
            End Select
        Next i
    End Sub

    ''' <summary>
    ''' Copies register ID's settings onto menu item ContextL01..ContextL10. The caption is iName
    ''' when given, otherwise the register's own name. Visibility comes from iCheck, and the icon
    ''' comes from Image. IDs outside 1..10 change nothing.
    ''' </summary>
    Private Sub ContextL_OpenL(ID As Integer, Optional iName As String = "")
        Select Case ID
            Case 1
                If iName <> "" Then
                    ContextL01.Text = iName
                Else
                    ContextL01.Text = RKarte(ID).iName
                End If
                ' Tag always holds the register's internal name, not the shown caption, so the
                ' click handlers pass the same DataTag however the item is labelled.
                ContextL01.Tag = RKarte(ID).iName
                ContextL01.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL01, RKarte(ID).Image)
            Case 2
                If iName <> "" Then
                    ContextL02.Text = iName
                Else
                    ContextL02.Text = RKarte(ID).iName
                End If
                ContextL02.Tag = RKarte(ID).iName
                ContextL02.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL02, RKarte(ID).Image)
            Case 3
                If iName <> "" Then
                    ContextL03.Text = iName
                Else
                    ContextL03.Text = RKarte(ID).iName
                End If
                ContextL03.Tag = RKarte(ID).iName
                ContextL03.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL03, RKarte(ID).Image)
            Case 4
                If iName <> "" Then
                    ContextL04.Text = iName
                Else
                    ContextL04.Text = RKarte(ID).iName
                End If
                ContextL04.Tag = RKarte(ID).iName
                ContextL04.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL04, RKarte(ID).Image)
            Case 5
                If iName <> "" Then
                    ContextL05.Text = iName
                Else
                    ContextL05.Text = RKarte(ID).iName
                End If
                ContextL05.Tag = RKarte(ID).iName
                ContextL05.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL05, RKarte(ID).Image)
            Case 6
                If iName <> "" Then
                    ContextL06.Text = iName
                Else
                    ContextL06.Text = RKarte(ID).iName
                End If
                ContextL06.Tag = RKarte(ID).iName
                ContextL06.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL06, RKarte(ID).Image)
            Case 7
                If iName <> "" Then
                    ContextL07.Text = iName
                Else
                    ContextL07.Text = RKarte(ID).iName
                End If
                ContextL07.Tag = RKarte(ID).iName
                ContextL07.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL07, RKarte(ID).Image)
            Case 8
                If iName <> "" Then
                    ContextL08.Text = iName
                Else
                    ContextL08.Text = RKarte(ID).iName
                End If
                ContextL08.Tag = RKarte(ID).iName
                ContextL08.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL08, RKarte(ID).Image)
            Case 9
                If iName <> "" Then
                    ContextL09.Text = iName
                Else
                    ContextL09.Text = RKarte(ID).iName
                End If
                ContextL09.Tag = RKarte(ID).iName
                ContextL09.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL09, RKarte(ID).Image)
            Case 10
                ' Slot 10 is handled by position, not by name: its caption is left alone and its
                ' tag is always "FotoName".
                ContextL10.Tag = "FotoName"
                ContextL10.Visible = RKarte(ID).iCheck
                Set_Context_Pic(ContextL10, RKarte(ID).Image)
        End Select
    End Sub

    ''' <summary>
    ''' Register image numbers are offset by one when read from ImgRegA, so Image = 0 shows
    ''' ImgRegA(1).
    ''' </summary>
    Private Sub Set_Context_Pic(TT As System.Windows.Forms.ToolStripMenuItem, iImage As Integer)
        TT.Image = ImgRegA(iImage + 1)
    End Sub

    ''' <summary>
    ''' Opens the settings through Intern_Setting only when Schreibschutz is False and at least one
    ''' record is loaded. Form7SetTab is set to 4 before the call so the value is in place while
    ''' Intern_Setting runs.
    ''' </summary>
    Private Sub ContextL_Set_Click(sender As Object, e As EventArgs) Handles ContextL_Set.Click
        If Schreibschutz = False Then
            If DataSumme > 0 Then
                ' Status1_BackNO is disabled for the length of the settings call and re-enabled
                ' once it returns.
                Status1_BackNO.Enabled = False
                Form7SetTab = 4
                Intern_Setting()
                Status1_BackNO.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The general edit item clears DataTag, while the register items below put their tag into it;
    ''' Intern_Edit then runs with that value.
    ''' </summary>
    Private Sub ContextL00_Click(sender As Object, e As EventArgs) Handles ContextL00.Click
        DataTag = ""
        Intern_Edit("")
    End Sub

    Private Sub ContextL01_Click(sender As Object, e As EventArgs) Handles ContextL01.Click
        DataTag = CStr(ContextL01.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL02_Click(sender As Object, e As EventArgs) Handles ContextL02.Click
        DataTag = CStr(ContextL02.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL03_Click(sender As Object, e As EventArgs) Handles ContextL03.Click
        DataTag = CStr(ContextL03.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL04_Click(sender As Object, e As EventArgs) Handles ContextL04.Click
        DataTag = CStr(ContextL04.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL05_Click(sender As Object, e As EventArgs) Handles ContextL05.Click
        DataTag = CStr(ContextL05.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL06_Click(sender As Object, e As EventArgs) Handles ContextL06.Click
        DataTag = CStr(ContextL06.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL07_Click(sender As Object, e As EventArgs) Handles ContextL07.Click
        DataTag = CStr(ContextL07.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL08_Click(sender As Object, e As EventArgs) Handles ContextL08.Click
        DataTag = CStr(ContextL08.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL09_Click(sender As Object, e As EventArgs) Handles ContextL09.Click
        DataTag = CStr(ContextL09.Tag)
        Intern_Edit("")
    End Sub

    Private Sub ContextL10_Click(sender As Object, e As EventArgs) Handles ContextL10.Click
        DataTag = CStr(ContextL10.Tag)
        Intern_Edit("")
    End Sub

    ''' <summary>
    ''' Each quick-list button disables itself while KurzClose and the loader run, so a second click
    ''' cannot start a reload before the first one finishes. Focus then moves to the list.
    ''' </summary>
    Private Sub KurzNew_Click(sender As Object, e As EventArgs) Handles KurzNew.Click
        KurzNew.Enabled = False
        KurzClose()
        ListKurz_LoadNew()
        ListKurz.Select()
        ListKurz.BringToFront()
        ListKurz.Focus()
        KurzNew.Enabled = True
    End Sub

    Private Sub KurzAll_Click(sender As Object, e As EventArgs) Handles KurzAll.Click
        KurzAll.Enabled = False
        KurzClose()
        ' "*" together with True asks ListKurz_Load for the full list.
        ListKurz_Load("*", True)
        ListKurz.Select()
        ListKurz.BringToFront()
        ListKurz.Focus()
        KurzAll.Enabled = True
    End Sub

    Private Sub KurzOrt_Click(sender As Object, e As EventArgs) Handles KurzOrt.Click
        KurzOrt.Enabled = False
        KurzClose()
        ' The place button's own caption is passed as the filter, so whatever text it currently
        ' shows decides which entries are loaded.
        ListKurz_LoadOrt(KurzOrt.Text)
        ListKurz.Select()
        ListKurz.BringToFront()
        ListKurz.Focus()
        KurzOrt.Enabled = True
    End Sub

    Private Sub KurzLnk_Click(sender As Object, e As EventArgs) Handles KurzLnk.Click
        KurzLnk.Enabled = False
        KurzClose()
        ' The link view is a tree rather than the list. Its first root node is expanded and
        ' selected only when the tree has any nodes.
        ListKurz_LoadLnk()
        TreeLnk.Visible = True
        TreeLnk.BringToFront()
        If TreeLnk.Nodes.Count > 0 Then
            TreeLnk.Nodes(0).Expand()
            TreeLnk.SelectedNode = TreeLnk.Nodes(0)
        End If
        TreeLnk.Focus()
        KurzLnk.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the entry chosen in the list. DataIndex must already have been set by
    ''' ItemSelectionChanged; it is 0 when nothing valid was picked, and then nothing happens.
    ''' </summary>
    Private Sub ListKurz_DoubleClick(sender As Object, e As EventArgs) Handles ListKurz.DoubleClick
        If DataSumme = 0 Then Exit Sub
        If DataIndex > 0 Then
            PanelKurz.Visible = False
            Tree_Select()
        End If
    End Sub

    Private Sub ListKurz_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListKurz.ItemSelectionChanged
        'Auswahl des Items
        On Error Resume Next
        Dim TreePath As String
        Dim xNode As TreeNode
        ' Deselect events are ignored, so only the newly selected item updates the shared state.
        If e.IsSelected Then
            If DataSumme = 0 Then Exit Sub
            DataFeld = 0
            ' Selecting an entry resets the field position to 0 and the active register tag to
            ' "Anrede" before DataIndex changes.
            DataTag = "Anrede"
            ' Each list item carries its DATA index in Tag. If CInt fails, Resume Next skips the
            ' assignment and DataIndex keeps its old value, which the range check below then
            ' tests.
            DataIndex = CInt(e.Item.Tag)
            If DataIndex > 0 And DataIndex <= DataSumme Then
                ' Here GRA and BEZ are joined first and the result goes through AddBackS once;
                ' GetNode turns that path into the node to select and scroll into view.
                TreePath = AddBackS(DATA(DataIndex).GRA & DATA(DataIndex).BEZ)
                xNode = GetNode(TreePath)
                TreeView1.SelectedNode = xNode
                TreeView1.SelectedNode.EnsureVisible()
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enter is routed through the double-click handler so both gestures open the entry the same
    ''' way; Escape only hides the panel.
    ''' </summary>
    Private Sub ListKurz_KeyDown(sender As Object, e As KeyEventArgs) Handles ListKurz.KeyDown
        If DataSumme = 0 Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter
                ListKurz_DoubleClick(ListKurz, New System.EventArgs)
            Case Keys.Escape
                PanelKurz.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the list always closes the panel, puts back the tree's normal background (dark grey
    ''' 30,30,30 in dark mode, otherwise white) and sets NoFastMouse back to False.
    ''' </summary>
    Private Sub ListKurz_LostFocus(sender As Object, e As EventArgs) Handles ListKurz.LostFocus
        PanelKurz.Visible = False
        If ASet.f1_DarkMode = True Then
            TreeView1.BackColor = Color.FromArgb(30, 30, 30)
        Else
            TreeView1.BackColor = Color.White
        End If
        NoFastMouse = False
        ' With a valid selection, focus returns to the tree showing that record. Otherwise
        ' DataIndex is forced to 0 and Zero_ListFile is called.
        If DataIndex > 0 And DataIndex <= DataSumme Then
            TreeView1.Focus()
        Else
            DataIndex = 0
            Zero_ListFile()
        End If
    End Sub

End Class
