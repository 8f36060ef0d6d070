' Handles drag and drop on the main form: moving groups and records inside TreeView1, dropping
' image files on the photo box or address field, and copying dropped files into a record's folder
' through the shell copy call; it also sets fonts and light or dark colours. TreeView1_DragOver
' checks each hover and selects the accepted target, and TreeView1_DragDrop then reads that
' selection, rewrites the group paths (GRA) in the shared DATA array and rebuilds the tree with
' Tree_Load. Photo drops put the image bytes and the window geometry into the shared Form28 fields
' and show Form28 modally. Only when Form28OK is set do they go on to validate, store and mark the
' photo. Schreibschutz blocks tree and photo edits.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TreeView1_DragOver(sender As Object, e As DragEventArgs) Handles TreeView1.DragOver
        If Schreibschutz Or Not ASet.f7_chkDragDrop Then
            TreeDragIsRun = False
            Return
        End If

        ' Only TreeNode payloads are handled here; other drag data leaves the effect as it is.
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then Exit Sub
        TreeDragIsRun = True

        Dim treeView As TreeView = CType(sender, TreeView)
        ' e.X and e.Y are screen coordinates, and GetNodeAt needs client coordinates.
        Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
        ' In this handler dragNode is the node under the cursor, which is the target, and newNode
        ' is the node being dragged. TreeView1_DragDrop uses the same two names the other way
        ' round.
        Dim dragNode As TreeNode = treeView.GetNodeAt(pt)

        Dim newNode As TreeNode
        ' Hovering over the node held in TreeDragNode sets no effect and ends by clearing the
        ' flag.
        If dragNode Is TreeDragNode Then
            ' nicht möglich
        Else
            If dragNode Is Nothing Then
                e.Effect = DragDropEffects.None
                Exit Sub
            Else
                ' Only group targets can accept a drop; a record or any other tag under the cursor
                ' falls through with no effect set.
                Select Case CInt(dragNode.Tag)
                    Case 10000 To 20000
                        newNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
                        Select Case CInt(newNode.Tag)
                            Case 10000 To 20000

                                ' Cuts "\" plus Text off the dragged group's path to get its
                                ' parent. For "Root\A\B" with Text "B", length 8-1-1 gives
                                ' "Root\A". Dropping on the current parent would change nothing,
                                ' so it is refused.
                                If RemBackS(newNode.FullPath.Substring(0, newNode.FullPath.Length - newNode.Text.Length - 1)) = dragNode.FullPath Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If

                                ' Case-insensitive path test. A target that is the dragged group
                                ' itself or lies anywhere inside it is refused.
                                If String.Equals(dragNode.FullPath, newNode.FullPath, StringComparison.CurrentCultureIgnoreCase) OrElse dragNode.FullPath.StartsWith(newNode.FullPath & treeView.PathSeparator, StringComparison.CurrentCultureIgnoreCase) Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If
                                If newNode.FullPath = dragNode.FullPath Then
                                    e.Effect = DragDropEffects.None
                                    TreeDragIsRun = False
                                    Exit Sub
                                End If
                                ' The group named Papierkorb can't be dragged anywhere.
                                If newNode.Text = "Papierkorb" Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If
                                ' TreeLEV is set elsewhere and is added to the target's level. For
                                ' example, level 8 plus TreeLEV 3 gives 11, which is over 10, so
                                ' the drop is refused.
                                If GetNodeLevel(dragNode) + TreeLEV > 10 Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If

                                ' Refused when Grund.NodeHash_Exist reports the dragged group's
                                ' text under the target path.
                                If Grund.NodeHash_Exist(dragNode.FullPath, newNode.Text) Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If

                                ' Selecting the target matters: TreeView1_DragDrop takes its drop
                                ' target from treeView.SelectedNode, not from the cursor position.
                                dragNode.SelectedImageIndex = DataImages.Images.Count - 1
                                treeView.SelectedNode = dragNode

                                ' Walks from the target up to the root. Meeting the dragged node
                                ' means the target lies inside it. This loop overwrites dragNode,
                                ' which is Nothing afterwards.
                                While Not dragNode Is Nothing
                                    If dragNode Is newNode Then
                                        e.Effect = DragDropEffects.None
                                        TreeDragIsRun = False
                                        Exit Sub
                                    End If
                                    dragNode = dragNode.Parent
                                End While

                                e.Effect = DragDropEffects.Move

                            Case 1 To 9999
                                ' No "-1" here, so the trailing separator stays before RemBackS.
                                ' For "Root\A\Rec" with Text "Rec" this gives "Root\A\" and
                                ' compares it with the parent path.
                                If RemBackS(newNode.FullPath.Substring(0, newNode.FullPath.Length - newNode.Text.Length)) = dragNode.FullPath Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If

                                ' Records can't be dropped directly on the root node named by
                                ' ROOTBEZ.
                                If AddBackS(dragNode.FullPath) = ROOTBEZ Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If

                                ' The name clash check for a record uses its BEZ field from DATA,
                                ' not the node text.
                                If Grund.NodeHash_Exist(dragNode.FullPath, DATA(CInt(newNode.Tag)).BEZ) Then
                                    TreeDragIsRun = False
                                    e.Effect = DragDropEffects.None
                                    Exit Sub
                                End If


                                dragNode.SelectedImageIndex = DataImages.Images.Count - 1
                                treeView.SelectedNode = dragNode

                                While Not dragNode Is Nothing
                                    If dragNode Is newNode Then
                                        e.Effect = DragDropEffects.None
                                        TreeDragIsRun = False
                                        Exit Sub
                                    End If
                                    dragNode = dragNode.Parent
                                End While

                                e.Effect = DragDropEffects.Move
                                Me.ListGrpAll.Visible = False

                        End Select
                End Select
            End If
        End If
        TreeDragIsRun = False

    End Sub

    ''' <summary>
    ''' The target is treeView.SelectedNode as selected during DragOver, and dragNode is the dragged
    ''' node. Because of On Error Resume Next, a failing statement is skipped and the handler
    ''' carries on.
    ''' </summary>
    Private Sub TreeView1_DragDrop(sender As Object, e As DragEventArgs) Handles TreeView1.DragDrop

        ' die Prozedur wird durchlaufen ,wenn Tag > 9999

        On Error Resume Next

        If Schreibschutz Or Not ASet.f7_chkDragDrop Then
            TreeDragIsRun = False
            Return
        End If

        ' A flag still set means DragOver didn't finish its checks, so the drop is ignored.
        If TreeDragIsRun Then
            TreeDragIsRun = False
            Return
        End If

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            Dim treeView As TreeView = CType(sender, TreeView)
            Dim dragNode As TreeNode
            Dim newNode As TreeNode
            Dim srcOldPath As String
            Dim dstNewPath As String
            dstNewPath = ""
            Dim i As Integer
            newNode = treeView.SelectedNode
            dragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            If newNode Is Nothing Or dragNode Is Nothing Then Exit Sub
            ' The target must be a group (tag 10000 or more).
            If CInt(newNode.Tag) < 10000 Then Exit Sub

            ' soll auf sich selbst gezogen werden, dann nicht
            If newNode.FullPath = dragNode.FullPath Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            Select Case CInt(dragNode.Tag)

                ' Gruppen als Zieleinträge
                ' -----------------------------

                Case 10000 To 19999

                    Dim NewN As String
                    Dim NewK As String

                    'Case2 Gruppen ( Folder Level > 0 ) auf Gruppen aktualisieren und in Papierkorb
                    srcOldPath = Tree_NoBez(dragNode.FullPath, False)
                    ' srcOldPath is the dragged group's old path prefix and NewK the new prefix:
                    ' the target's path followed by the dragged group's name.
                    NewN = dragNode.Text
                    NewK = Tree_NoBez(newNode.FullPath, True) & Tree_NoBez(NewN, False)

                    ' vorhandene Gruppen zusammenführen ?
                    If GRP_Exists(NewK) Then
                        ' The wait cursor is cleared before the question. Answering NEIN leaves
                        ' everything unchanged.
                        Me.Cursor = Cursors.Default
                        If MSG_SHOW(Me, 3, 2, 3, "Die Gruppe " & ANF & NewN & ANF & " existiert bereits im Ziel. Möchten Sie die Gruppen zusammenführen?.", "") = NEIN Then
                            Exit Sub
                        End If
                    End If

                    ' alle Farben der Gruppe anpassen
                    If tCOL > 0 Then
                        ' Colour entries under the old path keep their tail and get the new
                        ' prefix. If srcOldPath were "A\B\" and NewK "C\B\", then "A\B\X\" becomes
                        ' "C\B\X\". The test uses StartsWith, which is case-sensitive.
                        For i = 1 To tCOL
                            If tColor(i).iName.StartsWith(srcOldPath) Then
                                tColor(i).iName = NewK & tColor(i).iName.Substring(srcOldPath.Length, tColor(i).iName.Length - srcOldPath.Length)

                            End If
                        Next
                    End If

                    ' The only difference for a target under Papierkorb is the status text; the
                    ' move itself is the same.
                    If AddBackS(newNode.FullPath).StartsWith(ROOTBEZ & "Papierkorb\") Then
                        Status_SetInfo("Gruppe löschen ...", "")
                    Else
                        Status_SetInfo("Gruppe verschieben ...", "")
                    End If

                    dstNewPath = ""
                    ' DATA runs from 1 to DataSumme. Every record whose GRA starts with the old
                    ' prefix is rewritten the same way as the colours, stamped with the current
                    ' time in DAT, and gets its ART symbol recomputed.
                    For i = 1 To DataSumme

                        If DATA(i).GRA.StartsWith(srcOldPath) Then

                            DATA(i).GRA = NewK & DATA(i).GRA.Substring(srcOldPath.Length, DATA(i).GRA.Length - srcOldPath.Length)
                            dstNewPath = DATA(i).GRA
                            DATA(i).DAT = Format(Now, "yyyyMMddHHmmss")
                            DATA(i).ART = GetDataSymbol(DATA, i)
                        End If
                    Next

                    ' The tree is rebuilt from DATA, so the new group is found again by its key
                    ' instead of by the old node object.
                    Tree_Load()
                    If NewK <> "" Then
                        TreeView1.SelectedNode = GetNode(NewK)
                    Else
                        Tree_Select()
                    End If
                    DataSave = True

                    Menu_Trash()
                Case 1 To 9999
                    If AddBackS(newNode.FullPath).StartsWith(ROOTBEZ & "Papierkorb\") Then
                        Status_SetInfo("Datensatz in den Papierkorb verschieben ...", "")
                    Else
                        Status_SetInfo("Datensatz verschieben ...", "")
                    End If

                    ' The node is moved in the visible tree and DataIndex is set to the record's
                    ' index before DATA is updated. Tree_Load below rebuilds the tree from DATA
                    ' anyway.
                    dragNode.Remove()
                    DataIndex = CInt(dragNode.Tag)

                    If newNode Is Nothing Then
                        treeView.Nodes.Add(dragNode)
                    Else
                        newNode.Nodes.Add(dragNode)
                    End If

                    ' Despite its name, srcOldPath here holds the target group's path, which
                    ' becomes the record's new GRA.
                    srcOldPath = Tree_NoBez(newNode.FullPath, False)
                    ' neuer Gruppenname
                    dstNewPath = AddBackS(newNode.Text)
                    DATA(CInt(dragNode.Tag)).GRA = srcOldPath
                    ' GRP gets the target's text with every backslash removed. For the text
                    ' "Work", AddBackS gives "Work\" and GRP becomes "Work".
                    DATA(CInt(dragNode.Tag)).GRP = Replace(dstNewPath, "\", "")
                    DATA(CInt(dragNode.Tag)).DAT = Format(Now, "yyyyMMddHHmmss")
                    DATA(CInt(dragNode.Tag)).ART = GetDataSymbol(DATA, CInt(dragNode.Tag))
                    ' The record's full key after the move, used to select it again once the tree
                    ' is reloaded. If GetNode finds nothing, Tree_Select picks the selection.
                    dstNewPath = DATA(CInt(dragNode.Tag)).GRA & AddBackS(DATA(CInt(dragNode.Tag)).BEZ)

                    Tree_Load()
                    If dstNewPath.Equals("") Then
                        Tree_Select()
                    Else
                        TreeView1.SelectedNode = GetNode(dstNewPath)
                        If TreeView1.SelectedNode IsNot Nothing Then
                            TreeView1.SelectedNode.Expand()
                            TreeView1.SelectedNode.EnsureVisible()
                        Else
                            Tree_Select()
                        End If

                    End If


                    DataSave = True

                    Menu_Set()

            End Select

        End If

        ' Status and cursor are reset even when no TreeNode was dropped.
        Status_Set()

        If Form99ON Then
            Form99.Close()
            Form99 = Nothing
            Form99.Show()
        End If
        Me.Cursor = Cursors.Default
        TreeDragIsRun = False

        On Error GoTo 0

    End Sub



    ''' <summary>
    ''' Only the first dropped file is used. Its lower-cased extension must be one of jpg, jpeg,
    ''' png, bmp or tif, so ".tiff" is refused.
    ''' </summary>
    Private Sub FotoBox_DragDrop(sender As Object, e As DragEventArgs) Handles FotoBox.DragDrop

        If Schreibschutz Then Exit Sub

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Der FileDrop - Parameter gibt die Adresse des Datei-Objekts im Speicher zurück. Das Datei Objekt wird also im
            ' Arbeitsspeicher abgelegt. Der VariabelN wird zum Rückgabewert das Datei-Array übergeben.
            Dim DropFile() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim t As String
            If Not File.Exists(DropFile(0)) Then Exit Sub
            t = ExtOnly(DropFile(0), True).ToLower
            If t <> "jpg" And t <> "jpeg" And t <> "png" And t <> "bmp" And t <> "tif" Then
                MSG_SHOW(Me, 1, 1, 1, "Die Datei " & ANF & DropFile(0) & ANF & " besitzt nicht das korrekte Format." & vbCrLf & "Die Bildformate JPG, JPEG, PNG, BMP und TIF werden unterstützt.", "")
                Exit Sub
            End If
            Me.TopMost = True
            ' Form28 gets the file bytes, its name and the main window's position, size and state
            ' through shared fields before it is shown.
            Form28FotoByte = File.ReadAllBytes(DropFile(0))
            Form28Left = Me.Left
            Form28Top = Me.Top
            Form28Width = Me.Width
            Form28Height = Me.Height
            Form28Winstate = WindowState
            Form28PixelSet = True
            Form28FileName = DropFile(0)

            e.Effect = DragDropEffects.None
            Me.TopMost = False
            Form28.ShowDialog()
            Form28 = Nothing
            ' Form28 sets Form28OK. When it is False nothing is stored.
            If Not Form28OK Then Exit Sub
            TextAdress_DragDrop_Foto(DropFile(0))
        End If
    End Sub


    Private Sub Foto_DragEnter(sender As Object, e As DragEventArgs) Handles FotoBox.DragEnter
        If Schreibschutz Then
            e.Effect = DragDropEffects.None
        Else
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub


    ' Adress-Zeile wird bearbeitet
    ' =================================

    Private Sub TextAdress_DragDrop(sender As Object, e As DragEventArgs) Handles TextAdress.DragDrop

        ' Same steps as FotoBox_DragDrop, so a photo can also be dropped on the address field.
        If Schreibschutz Then Exit Sub

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            Dim DropFile() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim t As String

            If Not File.Exists(DropFile(0)) Then Exit Sub
            t = ExtOnly(DropFile(0), True).ToLower
            If t <> "jpg" And t <> "jpeg" And t <> "png" And t <> "bmp" And t <> "tif" Then
                MSG_SHOW(Me, 1, 1, 1, "Die Datei " & ANF & DropFile(0) & ANF & " besitzt nicht das korrekte Format." & vbCrLf & "Die Bildformate JPG, JPEG, PNG, BMP und TIF werden unterstützt.", "")
                Exit Sub
            End If
            Me.TopMost = True
            Form28FotoByte = File.ReadAllBytes(DropFile(0))
            Form28Left = Me.Left
            Form28Top = Me.Top
            Form28Width = Me.Width
            Form28Height = Me.Height
            Form28Winstate = WindowState
            Form28PixelSet = True
            Form28FileName = DropFile(0)

            e.Effect = DragDropEffects.None
            Me.TopMost = False
            Form28.ShowDialog()
            Form28 = Nothing
            If Not Form28OK Then Exit Sub
            TextAdress_DragDrop_Foto(DropFile(0))
        End If

    End Sub

    ''' <summary>
    ''' Decodes the file only to see whether it is a readable image. Any read or decode error leaves
    ''' Err set and returns without a message. After that it stores the photo, reloads the file list
    ''' for DataIndex and marks the photo box.
    ''' </summary>
    Private Sub TextAdress_DragDrop_Foto(DropFile As String)

        On Error Resume Next

        Dim FotoObject As Image

        ' The image is decoded from a memory copy of the file bytes and disposed right after the
        ' check, so only validity is used.
        FotoObject = Image.FromStream(New IO.MemoryStream(File.ReadAllBytes(DropFile)))

        If Err.Number <> 0 Then
            Exit Sub
        End If
        FotoObject.Dispose()

        TextAdress_DragDropFotoAdd(DropFile)

        ListFile_Load(DataIndex, True)

        TextAdress_DragDropFotoMark()

        On Error GoTo 0

    End Sub


    Private Sub TextAdress_DragEnter(sender As Object, e As DragEventArgs) Handles TextAdress.DragEnter

        If Schreibschutz Then
            e.Effect = DragDropEffects.None
        Else
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the file again, then fills the photo fields of the current record DATA(DataIndex). A
    ''' decode failure shows a message and nothing is changed.
    ''' </summary>
    Private Sub TextAdress_DragDropFotoAdd(pFilename As String)

        On Error Resume Next

        Dim FotoObject As Image

        FotoObject = Image.FromStream(New IO.MemoryStream(File.ReadAllBytes(pFilename)))

        If Err.Number <> 0 Then
            MSG_SHOW(Me, 1, 1, 1, "Die angegeben Datei " & ANF & pFilename & ANF & " kann für ein Foto nicht verwendet werden. Das Format der Datei ist unbekannt oder die Datei ist beschädigt.", "")
            Exit Sub
        End If
        FotoObject.Dispose()

        ' FotoTyp is 1 for jpg or jpeg, 2 for png and 4 for every other extension, such as bmp or
        ' tif. It chooses the format for the resize.
        Select Case ExtOnly(pFilename, True)
            Case "jpg", "jpeg"
                DATA(DataIndex).FotoTyp = 1
            Case "png"
                DATA(DataIndex).FotoTyp = 2
            Case Else
                DATA(DataIndex).FotoTyp = 4
        End Select

        ' The stored bytes come from Form28FotoByte, as Form28 left them after its dialog, and not
        ' from reading pFilename again. Each photo gets a new GUID string as its name.
        DATA(DataIndex).FotoBytes = Foto_ResizeAs_TYP(Form28FotoByte, DATA(DataIndex).FotoTyp)
        DATA(DataIndex).FotoName = Guid.NewGuid.ToString
        Dim dFileInfo As New FileInfo(pFilename)
        ' The original date is the file's last write time, and both dates use the dd.MM.yyyy
        ' format.
        DATA(DataIndex).FotoOrgDate = Format(dFileInfo.LastWriteTime, "dd.MM.yyyy")
        DATA(DataIndex).FotoDateEdit = Format(Now, "dd.MM.yyyy")
        DATA(DataIndex).FotoOrgFile = GetFileNameOfPath(pFilename)

        ' If Foto_Load fails, the message is shown, but the photo fields set above stay in DATA.
        If Not Foto_Load(DataIndex, "") Then
            MSG_SHOW(Me, 1, 1, 1, "Die angegeben Datei " & ANF & pFilename & ANF & " kann für ein Foto nicht verwendet werden. Das Format der Datei ist unbekannt oder die Datei ist beschädigt.", "")
            Exit Sub
        End If

        ListGrpAll.Tag = ""

        DataSave = True

        ' Remembers the folder of the dropped file in the settings, and DataSave marks the data as
        ' changed.
        ASet.f2_FotoFolder = Path.GetDirectoryName(pFilename)

        DATA(DataIndex).DAT = Format(Now, "yyyyMMddHHmmss")

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets WhatCopyToClipBoard to 2, paired with a tooltip for copying the photo. It places the
    ''' Mark bar 5 pixels left of FotoBox with the same top and height, hides MarkBem and moves
    ''' focus to the photo.
    ''' </summary>
    Private Sub TextAdress_DragDropFotoMark()

        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto in die Zwischenablage kopieren ..."
        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = FotoBox.Top
        Mark.Height = FotoBox.Height
        Mark.Visible = True
        MarkBem.Visible = False
        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    ''' <summary>
    ''' Selects, focuses and scrolls to the first ListFile item tagged "Ordner", then stops. If
    ''' there is no such item, nothing happens.
    ''' </summary>
    Private Sub TextAdress_DragDrop_List_Mark()

        Dim i As Integer
        For i = 0 To ListFile.Items.Count - 1
            If CStr(ListFile.Items(i).Tag) = "Ordner" Then
                ListFile.Items(i).Selected = True
                ListFile.Items(i).Focused = True
                ListFile.EnsureVisible(i)
                Me.ListFile.Select()
                Menu_CopyFotoSet()
                Exit For
            End If
        Next
    End Sub

#Region "ListFile - Drag nd Drop"

    ''' <summary>
    ''' Copies dropped files into the current record's folder. A record with no folder is skipped.
    ''' In portable mode the "Portable:\" prefix is replaced with DataPortableLnk before the folder
    ''' is checked.
    ''' </summary>
    Private Sub ListFile_DragDrop(sender As Object, e As DragEventArgs) Handles ListFile.DragDrop

        On Error Resume Next

        ' wenn kein Ordner angegeben ==> Übergabe Abbuch
        If DATA(DataIndex).DatOrdner = "" Then
            Exit Sub
        End If

        ' Wenn es sich um einen Portables-Ordner handelt

        Dim aKopie As String
        If DataPortable Then
            ' Pfad ersetzen
            aKopie = Replace(DATA(DataIndex).DatOrdner, "Portable:\", DataPortableLnk)
        Else
            ' ansonsten so bleiben
            aKopie = DATA(DataIndex).DatOrdner
        End If

        ' Quelle von der Datei im Ordner vorhanden?

        If Not Directory.Exists(aKopie) Then
            MSG_SHOW(Me, 1, 1, 1, "Der angegebene Ordner " & ANF & aKopie & ANF & " des Datensatzes ist nicht vorhanden. ", "")
            Exit Sub
        End If

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            ' bei Copy ahead ...
            Dim DropFile() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Dim i As Integer

            ' Nur eine Datei 
            If UBound(DropFile) < 1 Then
                If DropFile(0) IsNot Nothing Then
                    If Not CopyFileShell(DropFile(0), aKopie) Then Exit Sub
                End If
            Else

                Dim aMehrFach As String = ""
                For i = 0 To UBound(DropFile)
                    aMehrFach &= DropFile(i) & Chr(0)
                Next
                If Not CopyFileShell(aMehrFach, aKopie) Then Exit Sub
            End If

        End If

        ' Errors were suppressed above, so any error raised during the copy ends the handler here
        ' without a message.
        If Err.Number <> 0 Then
            Exit Sub
        End If

        ' JA opens the folder through OpenDocument.
        If MSG_SHOW(Me, 3, 2, 1, "Die Daten wurden in den Ordner " & ANF & aKopie & ANF & " des Datensatzes kopiert." & vbCrLf & vbCrLf &
                   "Möchten Sie den Ordner im Explorer einsehen?", "") = JA Then
            OpenDocument(aKopie, False)
        End If

        On Error GoTo 0

    End Sub


    Private Sub ListFile_DragEnter(sender As Object, e As DragEventArgs) Handles ListFile.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

#End Region


    ' Source and Destination Path must have two Nulls, after a string
    ' Source and Destination Path can be an array of filestrings with Nulls after each string
    Public Function CopyFileShell(ByVal SourceFile As String, ByVal DestPath As String) As Boolean
        'Variable to use the structure SHFILEOPSTRUCT
        Dim FileOp As SHFILEOPSTRUCT
        'Preparing for the use of the function SHFileOperation
        With FileOp
            ' The structure starts zeroed, so fFlags holds only what is added below. pFrom and pTo
            ' must end in two nulls: trailing nulls are trimmed and exactly two are added, so "a"
            ' NUL "b" NUL becomes "a" NUL "b" NUL NUL.
            .wFunc = FN_COPY     'Action copy
            .pFrom = SourceFile.TrimEnd(ControlChars.NullChar) + vbNullChar + vbNullChar     'Source folder
            .pTo = DestPath.TrimEnd(ControlChars.NullChar) + vbNullChar + vbNullChar   'Destination folder
            ' Tests the caller's original string. A list joined with single nulls, as
            ' ListFile_DragDrop builds it, doesn't set this flag.
            If SourceFile.Contains(vbNullChar + vbNullChar) Then
                .fFlags = .fFlags Or FnF_MULTIDESTFILES     'MultiDestFiles
            End If
        End With
        ' SHFileOperation returns 0 on success, so True means the copy call succeeded.
        Return SHFileOperation(FileOp) = 0
    End Function

    ''' <summary>
    ''' ASet.f7_chkCoFont chooses the size: "Klein" uses 8.25 pt with item height 16, "Standard"
    ''' uses 9.75 pt with height 18, and any other value uses Calibri 14 pt with height 22. Errors
    ''' are suppressed. Menus and bars always use DefaultFontMenu at 9 pt, and GrpText uses 14 pt
    ''' bold.
    ''' </summary>
    Private Sub Set_FontDatabase() ' falls Eigenschaft geändert wird ==> Name + Grösse neu setzen
        On Error Resume Next

        GrpText.Font = New Font(DefaultFontList, 14.0!, FontStyle.Bold)

        Dim F8 As New Font(DefaultFontList, 8.25!, FontStyle.Regular)
        Dim F9 As New Font(DefaultFontList, 9.75!, FontStyle.Regular)
        Dim F14 As New Font("Calibri", 14.0!, FontStyle.Regular)
        Select Case ASet.f7_chkCoFont
            Case "Klein"
                TreeView1.ItemHeight = 16
                TreeView1.Font = F8
                ListKurz.Font = F8
                ListFile.Font = F8
                InfoBox.Font = F8
            Case "Standard"
                TreeView1.ItemHeight = 18
                TreeView1.Font = F9
                ListKurz.Font = F9
                ListFile.Font = F9
                InfoBox.Font = F9
            Case Else
                TreeView1.ItemHeight = 22
                TreeView1.Font = F14
                ListKurz.Font = F14
                ListFile.Font = F14
                InfoBox.Font = F14
        End Select

        ListKurz.Font = TreeView1.Font
        Dim fMenu9 As New Font(DefaultFontMenu, 9.0!, FontStyle.Regular)
        DMenu.Font = fMenu9
        ContextG.Font = fMenu9
        XMenu.Font = fMenu9
        BMenu.Font = fMenu9

        Symbol.Font = fMenu9
        SymbolBlatt.Font = fMenu9
        Kurz.Font = fMenu9
        KurzFind.Font = fMenu9
        Status1.Font = fMenu9


        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' cIndex 0 gives the form, both splitters and their panels, the tree and the calendar parts
    ''' one flat colour: RGB 38,38,38 in dark mode, otherwise white. cIndex 1 sets graded shades
    ''' instead, and any other value changes nothing.
    ''' </summary>
    Private Sub Set_SplitterColor_WhiteOrDark(cIndex As Integer)
        ' cIndex 0 ... für Split1 und 2
        ' cIndex 1 an für ListGrpAll, TreeView und Line1

        Select Case cIndex
            Case 0
                If ASet.f1_DarkMode Then

                    Me.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split1.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split1.Panel1.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split1.Panel2.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split2.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split2.Panel1.BackColor = Color.FromArgb(38, 38, 38)
                    Me.Split2.Panel2.BackColor = Color.FromArgb(38, 38, 38)

                    TreeView1.BackColor = Color.FromArgb(38, 38, 38)
                    Me.CalSplitter.BackColor = Color.FromArgb(38, 38, 38)
                    Me.CalSplitterPic.BackColor = Color.FromArgb(38, 38, 38)
                    Me.LabCalNameTop.BackColor = Color.FromArgb(38, 38, 38)
                    Me.LabCalNameTopSize.BackColor = Color.FromArgb(38, 38, 38)
                    Me.PanelCal.BackColor = Color.FromArgb(38, 38, 38)
                    Me.PictureOben.BackColor = Color.FromArgb(38, 38, 38)
                Else

                    Me.BackColor = Color.White
                    Me.Split1.BackColor = Color.White
                    Me.Split1.Panel1.BackColor = Color.White
                    Me.Split1.Panel2.BackColor = Color.White
                    Me.Split2.BackColor = Color.White
                    Me.Split2.Panel1.BackColor = Color.White
                    Me.Split2.Panel2.BackColor = Color.White

                    TreeView1.BackColor = Color.White
                    Me.CalSplitter.BackColor = Color.White
                    Me.CalSplitterPic.BackColor = Color.White
                    Me.LabCalNameTop.BackColor = Color.White
                    Me.LabCalNameTopSize.BackColor = Color.White
                    Me.PanelCal.BackColor = Color.White
                    Me.PictureOben.BackColor = Color.White
                End If
            Case 1
                If ASet.f1_DarkMode Then
                    Me.Split1.BackColor = Color.FromArgb(45, 45, 45)
                    Me.Split2.BackColor = Color.FromArgb(45, 45, 45)
                    Me.ListGrpAll.BackColor = Color.FromArgb(38, 38, 38)
                    TreeView1.BackColor = Color.FromArgb(30, 30, 30)
                    Me.LineBottom.BackColor = Color.FromArgb(25, 25, 25)
                    ' PictureOben copies Split2's colour, so Split2 has to be set first.
                    Me.PictureOben.BackColor = Me.Split2.BackColor
                    Me.CalSplitter.BackColor = Color.SlateGray
                    Me.CalSplitterPic.BackColor = Color.FromArgb(45, 45, 45)
                    Me.LabCalNameTop.BackColor = Color.SlateGray
                    Me.LabCalNameTopSize.BackColor = Color.SlateGray
                Else
                    Me.Split1.BackColor = Color.WhiteSmoke
                    Me.Split2.BackColor = Color.FromArgb(240, 240, 240)
                    Me.ListGrpAll.BackColor = Color.White
                    TreeView1.BackColor = Color.White
                    Me.LineBottom.BackColor = Me.Split2.BackColor
                    Me.PictureOben.BackColor = Me.Split2.BackColor
                    Me.CalSplitter.BackColor = Color.Silver
                    Me.CalSplitterPic.BackColor = Color.White
                    Me.LabCalNameTop.BackColor = Color.Silver
                    Me.LabCalNameTopSize.BackColor = Color.Silver
                End If
                ' Set to DarkOrange in both modes, and LineTop always follows Split2.
                PanelSplitKurz.BackColor = Color.DarkOrange ' keine Änderung

                Me.LineTop.BackColor = Me.Split2.BackColor
        End Select
    End Sub


End Class
