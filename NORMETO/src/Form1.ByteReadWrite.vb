Imports System.IO
Imports System.Security
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Grund-Funktion"


    Private Function FileReg256(II As Integer) As String
        On Error Resume Next
        Dim MyKEY() As Char
        If II = 0 Then
            MyKEY = "ABCDEFGHIJKLOMNOPQRSTUVWXYZabcdefghijkmnopqrstuvwxyz0123456789!§$%&/()=?}{[]€@".ToCharArray()
        Else
            MyKEY = "rstuvwxyz0123456789!ABCDEFGHIJKLOpq§$%&/()=?}{[]€@MNOPQRSTUVWXYZabcdefghijkmno".ToCharArray()
        End If

        Dim pwd As String = String.Empty
        Dim rPWD As String = String.Empty
        Dim r As New System.Security.Cryptography.RNGCryptoServiceProvider
        Dim rb(3) As Byte
        For iNo = 0 To 127
            Randomize()
            r.GetBytes(rb)
            pwd = MyKEY(CInt(BitConverter.ToUInt32(rb, 0) Mod CUInt(MyKEY.Length - 1)))
            rPWD = rPWD & pwd
        Next
        ' Under On Error Resume Next a failed step only sets Err, so this check is what turns any
        ' failure into an empty result.
        If Err.Number = 0 And rPWD <> "" Then
            Return rPWD
        Else
            Return ""
        End If
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Decrypts AesFilePathUSB into a GUID-named temp file with AES_USB_KEY and the text of
    ''' SecurePP. It then joins the 64 characters at offset 512 with the 64 at offset 1024 into
    ''' DataPassUSB. Returns False when SecurePP is missing or has at most seven characters, when
    ''' f7_DataUSBFile does not exist, or when any step errors.
    ''' </summary>
    Private Function FileUSB_Open(AesFilePathUSB As String) As Boolean
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        Debug.Print(" |" & "SecurePP            " & "***")
        Debug.Print(" |" & "ASet.f7_DataUSBFile " & Grund.ASet.f7_DataUSBFile)

        On Error Resume Next
        Dim ans As Boolean = False

        If Grund.SecurePP IsNot Nothing Then
            If Grund.SecurePP.Length > 7 And IO.File.Exists(Grund.ASet.f7_DataUSBFile) Then
                Dim TM As String = Grund.TempFolder & Guid.NewGuid.ToString
                Database_Crypt(AES_USB_KEY, Grund.SecureToString(Grund.SecurePP, 0),
                         False, AesFilePathUSB,
                         TM)
                If IO.File.Exists(TM) Then
                    Dim SR As New IO.StreamReader(TM, System.Text.Encoding.Default)
                    Dim RaString As String = SR.ReadToEnd
                    SR.Close()
                    ' The decrypted text needs at least 1088 characters. A shorter one makes
                    ' Substring fail, which leaves Err set, so False is returned even though ans
                    ' becomes True.
                    Dim Secure1 As Security.SecureString = Grund.StringToSecure(RaString.Substring(512, 64))
                    Dim Secure2 As Security.SecureString = Grund.StringToSecure(RaString.Substring(1024, 64))
                    Grund.DataPassUSB = Grund.StringToSecure(Grund.SecureToString(Secure1, 0) & Grund.SecureToString(Secure2, 0))
                    If Secure1 IsNot Nothing Then Secure1.Dispose()
                    If Secure2 IsNot Nothing Then Secure2.Dispose()
                    RaString = Nothing
                    Grund.SafeDelete(TM)
                    ans = True
                End If
                TM = Nothing
            End If
        End If
        If Err.Number = 0 And Grund.DataPassUSB IsNot Nothing And ans = True Then
            Return True
        Else
            Return False
        End If
        On Error GoTo 0
    End Function

#End Region

#Region "Grund Byte/String"
    ''' <summary>
    ''' Reads a string written by SaveID_STR. A four-byte count, the byte length minus one, comes
    ''' first, then the UTF-8 bytes, from which the "|&gt;-" marker is removed. A count of zero or
    ''' less gives an empty string.
    ''' </summary>
    Private Function OpenID_STR() As String
        On Error Resume Next
        Dim daB2() As Byte = New Byte(3) {0, 0, 0, 0}
        Stream_OPEN.Read(daB2, 0, daB2.Length)
        Dim ITe As Integer = BytesToInt(daB2)
        Dim RS As String
        If ITe > 0 Then
            ' New Byte(ITe) has ITe + 1 elements, which matches the count being stored as length
            ' minus one.
            Dim daB() As Byte = New Byte(ITe) {}
            Stream_OPEN.Read(daB, 0, daB.Length)
            RS = BytesToString(daB)
            If RS Is Nothing Then RS = ""
            Return RS.Replace("|>-", "")
        Else
            Return ""
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' The marker makes even an empty or Nothing string write three bytes. For example, "ab"
    ''' becomes the five bytes "ab|&gt;-" after the count 4.
    ''' </summary>
    Private Sub SaveID_STR(DataS As String)
        On Error Resume Next
        Dim RS As String = DataS
        If RS Is Nothing Then RS = ""
        RS = RS & "|>-"
        Dim daB3() As Byte
        Dim daB() As Byte = StringToBytes(RS)
        Dim KL As Integer = daB.Length - 1
        daB3 = IntToBytes(KL)
        Call Stream_WRITE.Write(daB3, 0, daB3.Length)
        If daB.Length > 0 Then Call Stream_WRITE.Write(daB, 0, daB.Length)
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Reads exactly kINT bytes with no length prefix, the counterpart of SaveID_STR_KENN, so the
    ''' caller must know the byte count.
    ''' </summary>
    Private Function OpenID_STR_KENN(kINT As Integer) As String
        On Error Resume Next
        Dim RS As String
        If kINT > 0 Then
            Dim daB() As Byte = New Byte(kINT - 1) {}
            Stream_OPEN.Read(daB, 0, daB.Length)
            RS = BytesToString(daB)
            Return RS
        Else
            Return ""
        End If
        On Error GoTo 0
    End Function

    Private Sub SaveID_STR_KENN(DataS As String)
        On Error Resume Next
        Dim daB() As Byte = StringToBytes(DataS)
        Call Stream_WRITE.Write(daB, 0, daB.Length)
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Integers take four bytes in the byte order BitConverter uses on this machine.
    ''' </summary>
    Private Function OpenID_INT() As Integer
        Dim daB2() As Byte = New Byte(3) {}
        Stream_OPEN.Read(daB2, 0, daB2.Length)
        Return BytesToInt(daB2)
    End Function

    Private Function SaveID_INT(ITe As Integer) As Boolean
        Dim daB() As Byte = IntToBytes(ITe)
        Stream_WRITE.Write(daB, 0, daB.Length)
        Return True
    End Function

    ''' <summary>
    ''' SaveID_BOL stores True as -1 and False as 0. The placeholder 99 reads as False, and any
    ''' other nonzero value reads as True.
    ''' </summary>
    Private Function OpenID_BOL() As Boolean
        Dim daB2() As Byte = New Byte(3) {}
        Stream_OPEN.Read(daB2, 0, daB2.Length)
        Dim ITe As Integer = BytesToInt(daB2)
        If ITe = 99 Then Return False
        Return (ITe <> 0)
    End Function

    Private Function SaveID_BOL(ITe As Boolean) As Boolean
        Dim daB() As Byte = IntToBytes(CInt(ITe))
        Stream_WRITE.Write(daB, 0, daB.Length)
        Return True
    End Function

    ''' <summary>
    ''' Only set to True here, when a restore with oWrite fails; nothing in this method clears it.
    ''' </summary>
    Private Restore_WriteFailed As Boolean
    ''' <summary>
    ''' Reads a record in SaveID_FilebyByte's layout: marker "+", byte count minus one, name, four
    ''' placeholder integers, four placeholder strings, then the bytes. With oWrite the file is
    ''' recreated as oPath followed by the name, so oPath must end with a separator. Otherwise the
    ''' record is only skipped.
    ''' </summary>
    Private Sub OpenID_FilebyByte(oWrite As Boolean, oPath As String)
        On Error Resume Next

        Dim KZ As String = OpenID_STR()
        Dim KL As Integer = OpenID_INT()
        ' A count of -1 is an empty file and gives a zero-length array. A count of 0 is the
        ' writer's missing-file case, where nothing follows the count.
        If KZ = "+" And (KL > 0 Or KL = -1) Then
            Dim FName As String = OpenID_STR()
            Dim iDummy As Integer = OpenID_INT()
            iDummy = OpenID_INT()
            iDummy = OpenID_INT()
            iDummy = OpenID_INT()
            Dim s1 As String = OpenID_STR()
            s1 = OpenID_STR()
            s1 = OpenID_STR()
            s1 = OpenID_STR()
            Dim ByteDaten() As Byte = New Byte(KL) {}
            ' A short read raises an error, so Restore_WriteFailed is set rather than a truncated
            ' file being written.
            If Stream_OPEN.Read(ByteDaten, 0, ByteDaten.Length) < ByteDaten.Length Then Err.Raise(62)
            ' A name with separators, invalid characters, "." or ".." is not written.
            If oWrite AndAlso IsPlainFileName(FName) Then
                If IO.File.Exists(oPath & FName) Then IO.File.Delete(oPath & FName)
                Dim oFilestream As New IO.FileStream(oPath & FName,
                 IO.FileMode.Create, IO.FileAccess.Write)
                oFilestream.Write(ByteDaten, 0, ByteDaten.Length)
                oFilestream.Flush()
                oFilestream.Close()
            End If
        End If
        If Err.Number <> 0 And oWrite Then Restore_WriteFailed = True
        On Error GoTo 0
    End Sub


    Private Shared Function IsPlainFileName(name As String) As Boolean
        If name Is Nothing Then Return False
        If name.IndexOfAny(IO.Path.GetInvalidFileNameChars()) >= 0 Then Return False
        Return name <> "." AndAlso name <> ".."
    End Function

    ''' <summary>
    ''' A missing file writes only the marker and a count of 0. A 10-byte file is written with count
    ''' 9, and an empty file with count -1.
    ''' </summary>
    Private Sub SaveID_FilebyByte(oPathFile As String)
        On Error Resume Next
        Dim KL As Integer = 0
        SaveID_STR("+")
        If IO.File.Exists(oPathFile) Then
            Dim Fin() As Byte = IO.File.ReadAllBytes(oPathFile)
            KL = Fin.Length - 1
            SaveID_INT(KL)
            SaveID_STR(Grund.GetFileNameOfPath(oPathFile))

            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)
            SaveID_INT(99)

            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")
            SaveID_STR("")

            Stream_WRITE.Write(Fin, 0, Fin.Length)

        Else
            SaveID_INT(KL)

        End If
        On Error GoTo 0
    End Sub

    Private Function StringToBytes(str As String) As Byte()
        Return Encoding.UTF8.GetBytes(str)
    End Function

    Private Function BytesToString(bytes As Byte()) As String
        ' Input over 5,000,000 bytes is swapped for a two-byte array instead of being decoded.
        If bytes.Length > 5000000 Then bytes = New Byte(1) {}
        Return Encoding.UTF8.GetString(bytes)
    End Function

    Private Function IntToBytes([int] As Integer) As Byte()
        Return BitConverter.GetBytes([int])
    End Function

    Private Function BytesToInt(byteArray As Byte()) As Integer
        Return BitConverter.ToInt32(byteArray, 0)
    End Function
#End Region

End Class
