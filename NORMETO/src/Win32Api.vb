' Wraps several native Windows calls for the forms code: a GDI block copy with its
' raster-operation constant, a device-capability query, a ListView icon-spacing message and an
' internet-connection check. Each wrapper passes its arguments straight to the native function and
' keeps no state.
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Module Win32Api

    <DllImport("gdi32.dll")> _
    Public Function BitBlt(ByVal hdcDest As IntPtr, _
       ByVal x As Integer, _
       ByVal y As Integer, _
       ByVal Width As Integer, _
       ByVal Height As Integer, _
       ByVal hdcSrc As IntPtr, _
       ByVal xSrc As Integer, _
       ByVal ySrc As Integer, _
       ByVal dwRop As Integer) _
       As Boolean
    End Function
    Public Const SRCCOPY As Integer = &HCC0020


    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Function SendMessage(
        ByVal hwnd As IntPtr,
        ByVal wMsg As Int32,
        ByVal wParam As Int32,
        ByVal lParam As Int32) As Int32
    End Function

    Private Const LVM_FIRST = &H1000
    Private Const LVM_SETICONSPACING = (LVM_FIRST + 53)
    Public Sub SetSpacing_Icons(ByVal LE As ListView, ByVal x As Int16, ByVal y As Int16)
        ' lParam packs y into the high 16 bits and x into the low 16, so x=80 and y=60 give
        ' 60*65536+80 = 3932240.
        SendMessage(LE.Handle, LVM_SETICONSPACING, 0, y * 2 ^ 16 + x)
    End Sub


    Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer

    ' benötigte Informationen des API Systemaufruf InternetGetConnectedState()
    ' von MSDN entnehmen
    ' Zur ausführlichen Dokumentation siehe den Eintrag in MSDN


    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef connDescription As Integer, ByVal ReservedValue As Integer) As Boolean 

    ' Prüfen ob eine Netzwerkverbindung zur Verfügung steht
    Public Function IsConnectionAvailable() As Boolean
        ' If the call raises, for example because wininet.dll cannot be loaded, execution resumes
        ' past the Return and the function yields its default value of False.
        On Error Resume Next
        Dim Description As Integer

        ' InternetGetConnectedState return False, if Function fails 

        Return InternetGetConnectedState(Description, 0)

        On Error GoTo 0

    End Function

End Module
