' Builds the form's header image by taking one of two bundled images, optionally drawing a smaller
' badge onto it, resizing it and starting its animation. The rest reads counts from the main
' form's tree and from folders on disk. The tree helpers walk every node below the first root node
' depth-first, judging each child by its numeric Tag. The folder helpers report through shared
' fields or ByRef arguments, so callers must reset those values first.
Imports System.IO
Partial Public Class Form21
    Inherits System.Windows.Forms.Form

    Private Sub Read_Setting_Bank_Icon()
        ' On Error Resume Next means a missing resource or a failed draw is skipped, and the
        ' method still goes on to resize and animate.
        On Error Resume Next

        Dim aImg As Image
        If Spender Then
            aImg = My.Resources.adrlp_vip_256_2
        Else
            aImg = My.Resources.normeto_256
        End If

        If Grund.Spender Then
            Dim vip_Img As Image = My.Resources.vip_info_48
            Dim ImageB As New Bitmap(vip_Img)
            ' The badge is drawn straight onto aImg, so the resized FotoB contains it.
            Dim gImg As Graphics = Graphics.FromImage(aImg)

            With gImg
                ' The badge keeps its own size and sits 18 pixels in from the top-left corner.
                .DrawImage(ImageB, New Rectangle(18, 18, ImageB.Width, ImageB.Height))
            End With
            gImg.Dispose()
            ImageB.Dispose()

        End If
        FotoB = Foto_Resize(aImg)

        Foto_AniStart()
        On Error GoTo 0
    End Sub

    Private Function GetNodeLevel_Child() As Integer
        GetNodeLevel_Child = 0

        If Form1.TreeView1.Nodes.Count > 0 Then
            GetNodeLevel_ChildRecursive(Form1.TreeView1.Nodes(0), GetNodeLevel_Child)
        End If
    End Function

    Private Sub GetNodeLevel_ChildRecursive(ByVal nNode As TreeNode, ByRef ChildZZ As Integer)
        Dim ChildN As TreeNode
        For Each ChildN In nNode.Nodes
            ' CInt of a Nothing Tag gives 0, so untagged nodes are never counted.
            If CInt(ChildN.Tag) > 9999 Then
                ChildZZ = ChildZZ + 1
            End If
            GetNodeLevel_ChildRecursive(ChildN, ChildZZ)
        Next
    End Sub

    Private Function GetNodeLevel_Child_Ebene() As Integer

        GetNodeLevel_Child_Ebene = 0

        If Form1.TreeView1.Nodes.Count > 0 Then
            GetNodeLevel_ChildRecursive_Ebene(Form1.TreeView1.Nodes(0), GetNodeLevel_Child_Ebene, 0)
        End If

    End Function

    Private Sub GetNodeLevel_ChildRecursive_Ebene(ByVal nNode As TreeNode, ByRef ChildZZ As Integer, ByRef IsLevel As Integer)

        Dim ChildN As TreeNode
        Dim isOk As Boolean = False
        Dim IsMyLevel As Integer = GetNodeLevel_Ebene(nNode)

        ' A parent is counted at most once, and only if it is deeper than any parent counted so
        ' far. Example: root (depth 1) with a tagged child gives 1; a tagged grandchild under that
        ' child gives 2; a sibling at depth 2 with a tagged child adds nothing.
        For Each ChildN In nNode.Nodes
            If CInt(ChildN.Tag) > 9999 Then
                If isOk = False And IsLevel < IsMyLevel Then
                    isOk = True
                    ChildZZ = ChildZZ + 1
                    IsLevel = IsMyLevel
                End If

            End If
            GetNodeLevel_ChildRecursive_Ebene(ChildN, ChildZZ, IsLevel)
        Next
    End Sub

    Private Function GetNodeLevel_Ebene(ByVal Node As TreeNode) As Integer
        GetNodeLevel_Ebene = 0
        ' A root node returns 1, and each parent step adds 1.
        Do
            GetNodeLevel_Ebene += 1
            Node = Node.Parent
        Loop Until Node Is Nothing
    End Function

    Private Sub DataFolderFileAnz()
        On Error Resume Next

        If Directory.Exists(Grund.DataFolder) Then
            Dim nPath As String
            nPath = RemBackS(Grund.DataFolder)

            Dim di As New IO.DirectoryInfo(nPath)
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If fi.Name.Contains("desktop.ini") = False Then
                    ' Entries start at index 1 after the current GetFilesAnz, and repeated calls
                    ' append.
                    GetFilesAnz += 1
                    ReDim Preserve GetFiles(GetFilesAnz)
                    GetFiles(GetFilesAnz) = fi.Name
                End If
            Next
        End If
        On Error GoTo 0
    End Sub

    Private Sub BackupFolderFileAnz(ByRef sFileAnz As Integer, ByRef sFolderSize As Long, ByRef LastDate As String, ByRef LastFile As String)

        On Error Resume Next

        ' Nothing is counted while f7_BackNO is set. Counts and size are added onto the caller's
        ' values.
        If Directory.Exists(Grund.ASet.f7_BackupFolder) And Grund.ASet.f7_BackNO = False Then
            Dim nPath As String
            nPath = RemBackS(Grund.ASet.f7_BackupFolder)
            Dim LastBackupDatum As DateTime = "01.01.2010 00:00:00"

            Dim GetBackupFiles() As String
            Dim AnzBackupFiles As Integer = 0
            ReDim GetBackupFiles(AnzBackupFiles)

            Dim di As New IO.DirectoryInfo(nPath)
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If fi.Name.EndsWith(Grund.BackupFileTyp) Then
                    sFileAnz += 1
                    sFolderSize += fi.Length

                    AnzBackupFiles += 1
                    ReDim Preserve GetBackupFiles(AnzBackupFiles)
                    GetBackupFiles(AnzBackupFiles) = fi.Name
                    If fi.LastWriteTime > LastBackupDatum Then
                        LastBackupDatum = fi.LastWriteTime
                        LastFile = fi.Name
                    End If
                End If
            Next

            ' If no file is newer than the start value, LastDate shows that start value and
            ' LastFile stays unchanged.
            LastDate = Format(LastBackupDatum, "dd.MM.yyyy HH:mm")
        End If
        On Error GoTo 0
    End Sub

End Class
