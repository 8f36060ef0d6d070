' Holds only the nested record types Form1 works with: a wide record mixing text fields with
' integer and Boolean flags, a small record of two strings and two integers, a name/key string
' pair, and a structure laid out for the Windows shell call SHFileOperation.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being a structure, assigning it or passing it ByVal copies every field, and its String
    ''' members start as Nothing rather than an empty string.
    ''' </summary>
    Private Structure FFXXAI
        Public BEZ As String
        Public DAT As String
        Public IND As Integer
        Public ART As Integer
        Public STA As String
        Public GRA As String
        Public GRE As String
        Public PRO As Integer
        Public VER As Boolean
        Public EDI As Boolean
        Public Nachname As String
        Public Vorname As String
        Public Ortsteil As String
        Public StrasseNr As String
        Public PLZ_Wohnort As String
        Public Wohnort As String
        Public Region As String
        Public Firma As String
        Public Abteilung As String
        Public Bank As String
        Public Feld1 As String
        Public Feld2 As String
        Public Feld3 As String
        Public Feld4 As String
        Public Feld5 As String
        Public Feld6 As String
        Public Feld7 As String
        Public Feld8 As String
        Public Feld9 As String
        Public Feld10 As String
        Public Feld11 As String
        Public Feld12 As String
        Public Feld13 As String
        Public Feld14 As String
        Public Feld15 As String
        Public Feld16 As String
        Public Feld17 As String
        Public Feld18 As String
        Public TodesTag As String
        Public GebDate As String
        Public GebDateN As String
        Public GebAge As Integer
        Public FotoName As String
        Public DatOrdner As String
        Public DateEDI As String
        Public DateGRE As String
        Public iLnk As Integer
        Public Tags As String
        Public pEmail1 As String
        Public pEmail2 As String
        Public gEmail1 As String
        Public Bemerkung As String
        Public Ordner As String
    End Structure

    ''' <summary>
    ''' The n-prefixed fields repeat the names and types of BEZ, DAT, ART and IND in FFXXAI, so
    ''' values can be assigned across field by field.
    ''' </summary>
    Private Structure FFXXDS
        Public nBEZ As String
        Public nDAT As String
        Public nART As Integer
        Public nIND As Integer
    End Structure

    Private Structure RRRKeys
        Public rrName As String
        Public rrKey As String
    End Structure

    ''' <summary>
    ''' Sequential layout with the Unicode CharSet makes the marshaller pass fields in declared
    ''' order and the String members as wide-character pointers.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Unicode)>
    Private Structure SHFILEOPSTRUCT
        Public hwnd As IntPtr
        Public wFunc As Integer
        ''' <summary>
        ''' The shell reads pFrom and pTo as path lists ending in two null characters, so a single
        ''' path needs an extra trailing null.
        ''' </summary>
        Public pFrom As String
        Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer
        Public lpszProgressTitle As String
    End Structure

End Class
