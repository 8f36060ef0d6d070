' Stand-in for the Windows shell's COM library (Shell32): no COM here, so this makes the
' shortcut that Grund.CreateShortcut asks for as a plain text file in the place of the .lnk.
Namespace Global.Shell32

    Public Interface IShellLinkDual
    End Interface

    Public Class Shell
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            ' The real Shell.NameSpace gives Nothing when the folder does not exist and takes a
            ' ShellSpecialFolderConstants number as a special folder; this stub wraps any value,
            ' cast to text, as a folder path and never returns Nothing.
            Return New ShellFolder(CStr(vDir))
        End Function
    End Class

    Friend Class ShellFolder
        Implements Folder, FolderItems
        Private ReadOnly sDir As String

        Public Sub New(ByVal sFolder As String)
            sDir = sFolder
        End Sub

        Public ReadOnly Property Title As String Implements Folder.Title
            Get
                ' The real Title is the shell's display name; here it is the last path segment,
                ' which is empty when the path ends in a separator.
                Return IO.Path.GetFileName(sDir)
            End Get
        End Property

        Public Function Items() As FolderItems Implements Folder.Items
            Return Me
        End Function

        Public Function Item(<Runtime.InteropServices.Optional> ByVal index As Object) As FolderItem Implements FolderItems.Item
            Dim sFile As String = IO.Path.Combine(sDir, CStr(index))
            If Not IO.File.Exists(sFile) Then Return Nothing
            Return New ShellFile(sFile)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' The real FolderItems also lists subfolders; this stub enumerates files only.
            Return IO.Directory.GetFiles(sDir).Select(Function(f) New ShellFile(f)).GetEnumerator()
        End Function
    End Class

    Friend Class ShellFile
        Implements FolderItem
        Private sFile As String

        Public Sub New(ByVal sPath As String)
            sFile = sPath
        End Sub

        Public Property Name As String Implements FolderItem.Name
            Get
                Return IO.Path.GetFileName(sFile)
            End Get
            Set(value As String)
                Dim sNew As String = IO.Path.Combine(IO.Path.GetDirectoryName(sFile), value)
                IO.File.Move(sFile, sNew)
                sFile = sNew
            End Set
        End Property

        Public ReadOnly Property GetLink As Object Implements FolderItem.GetLink
            Get
                Return New ShellLinkObject(sFile)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The link: Save writes target, arguments, working folder, icon and description as
    ''' "Key=Value" lines into the link file.
    ''' </summary>
    Public Class ShellLinkObject
        Implements IShellLinkDual2
        Private ReadOnly sLinkFile As String
        Private sIcon As String = ""
        Private iIconIndex As Integer

        Public Sub New(ByVal sFile As String)
            sLinkFile = sFile
        End Sub

        Public Property Path As String = "" Implements IShellLinkDual2.Path
        Public Property Description As String = "" Implements IShellLinkDual2.Description
        Public Property WorkingDirectory As String = "" Implements IShellLinkDual2.WorkingDirectory
        Public Property Arguments As String = "" Implements IShellLinkDual2.Arguments

        Public Sub SetIconLocation(ByVal bs As String, ByVal iIcon As Integer) Implements IShellLinkDual2.SetIconLocation
            sIcon = bs
            iIconIndex = iIcon
        End Sub

        Public Sub Save()
            SaveTo(Nothing)
        End Sub

        Private Sub SaveTo(<Runtime.InteropServices.Optional> ByVal vWhere As Object) Implements IShellLinkDual2.Save
            Dim sTo As String = If(vWhere Is Nothing OrElse TypeOf vWhere Is Reflection.Missing, sLinkFile, CStr(vWhere))
            IO.File.WriteAllLines(sTo, {"[Shortcut]", "Target=" & Path, "Arguments=" & Arguments,
                "WorkingDirectory=" & WorkingDirectory, "IconLocation=" & sIcon & "," & iIconIndex,
                "Description=" & Description})
        End Sub
    End Class

End Namespace
