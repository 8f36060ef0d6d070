' Declares the Windows Shell automation interfaces this program calls, as COM interop types that
' are embedded by type identity. Calls run from a Folder through Items to a FolderItems
' collection, whose Item returns one FolderItem; that item's GetLink yields a late-bound link
' object, and IShellLinkDual2 gives typed access to shortcut properties and saving. No state is
' held here: every member forwards to the COM object by its DispId, so the Guid and DispId values
' must match the Shell type library exactly.
Imports NORMETO
Namespace Global.Shell32


#Disable Warning CA2104
    ''' <summary>
    ''' The Guid must equal the COM interface ID, and TypeIdentifier lets this local copy count as
    ''' the same type as an equivalent declaration elsewhere.
    ''' </summary>
    <Global.System.Runtime.InteropServices.ComImport()> _
    <Global.System.Runtime.InteropServices.Guid("BBCBDE60-C3FF-11CE-8350-444553540000")> _
    <Global.System.Runtime.InteropServices.TypeIdentifier()> _
    <Global.System.Reflection.DefaultMember("Title")>
    Public Interface Folder
        ''' <summary>
        ''' DispId 0 makes Title the COM default member, which matches the DefaultMember attribute
        ''' above.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(0)> ReadOnly Property Title() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        ''' <summary>
        ''' The result is returned as an interface pointer, so it can be enumerated or indexed
        ''' through FolderItems.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(1610743812)> Function Items() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> FolderItems
    End Interface


    <Global.System.Runtime.InteropServices.ComImport()> _
    <Global.System.Runtime.InteropServices.Guid("FAC32C80-CBE4-11CE-8350-444553540000")> _
    <Global.System.Runtime.InteropServices.TypeIdentifier()> _
    <Global.System.Reflection.DefaultMember("Name")>
    Public Interface FolderItem
        ''' <summary>
        ''' DispId 0 makes Name the default member, and it is read-write.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(0)> Property Name() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        ''' <summary>
        ''' The result is marshalled as IDispatch, so the caller gets a late-bound Object that it
        ''' must cast or call dynamically.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(1610743813)> ReadOnly Property GetLink() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.IDispatch)> Object
    End Interface


    <Global.System.Runtime.InteropServices.ComImport()> _
    <Global.System.Runtime.InteropServices.Guid("744129E0-CBE5-11CE-8350-444553540000")> _
    <Global.System.Runtime.InteropServices.TypeIdentifier()> _
    Public Interface FolderItems
        Inherits Global.System.Collections.IEnumerable
        ''' <summary>
        ''' The index travels as a VARIANT, so either a number or a name can be passed, and Optional
        ''' lets callers omit it.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(1610743811)> Function Item(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal index As Object) As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> FolderItem
    End Interface


    <Global.System.Runtime.InteropServices.ComImport()> _
    <Global.System.Runtime.InteropServices.Guid("317EE249-F12E-11D2-B1E4-00C04F8EEB3E")> _
    <Global.System.Runtime.InteropServices.TypeIdentifier()> _
    Public Interface IShellLinkDual2
        Inherits Global.Shell32.IShellLinkDual

        ''' <summary>
        ''' Overloads hides the same-named members inherited from IShellLinkDual, and each
        ''' read-write property uses one DispId for both get and set.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(1610743808)> Overloads Property Path() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        <Global.System.Runtime.InteropServices.DispId(1610743810)> Overloads Property Description() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        <Global.System.Runtime.InteropServices.DispId(1610743812)> Overloads Property WorkingDirectory() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        <Global.System.Runtime.InteropServices.DispId(1610743814)> Overloads Property Arguments() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> String
        <Global.System.Runtime.InteropServices.DispId(1610743822)> Overloads Sub SetIconLocation(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal bs As String, <Global.System.Runtime.InteropServices.[In]()> ByVal iIcon As Integer)
        ''' <summary>
        ''' vWhere is passed as a VARIANT and may be omitted.
        ''' </summary>
        <Global.System.Runtime.InteropServices.DispId(1610743823)> Overloads Sub Save(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal vWhere As Object)

    End Interface
#Enable Warning CA2104

End Namespace
