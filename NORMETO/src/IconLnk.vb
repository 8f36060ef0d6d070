' Writes a square 32-bit ARGB bitmap to disk as an ICO file holding one image with an alpha
' channel. The public entry hands its arguments to the converter. The converter checks the bitmap,
' the output extension, the pixel format and the size, and returns an ErrorCodes value at the
' first failed check. It then copies the bitmap, flips it vertically and reads its pixel bytes.
' From pixels with zero alpha it builds a 1-bit transparency mask, then writes the three header
' structures, the pixel rows and the mask rows in that order, with Structure2ByteArray turning
' each header into its raw sequential bytes.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.IO
Imports System.Runtime
Imports System.Runtime.InteropServices

''' <summary>
''' ICO-Datei (.ico) aus einer PNG-Bitmap erzeugen
''' </summary>
Module IconLnk

    ''' <summary>
    ''' PNG-Bitmap in eine ICO-Datei (.ico) umwandeln
    ''' </summary>
    ''' <param name="PngBitmap">PngBitmap: Bitmapstream mit PNG-Daten</param>
    ''' <param name="IcoFile">ICO-Datei (*.ico) mit Pfad</param>
    Public Sub ConvertPNGtoICO(ByVal PngBitmap As System.Drawing.Bitmap, ByVal IcoFile As String)
        ' A bitmap or file name rejected by the converter results in no file being written.
        Call ConvertPngToAlphaChannelIcon(PngBitmap, IcoFile)
    End Sub

    ''' <summary>
    ''' Analysiert die übergebene PNG-Datei und erstellt eine ICO-Datei (Symbol) mit Alphakanal
    ''' </summary>
    Private Function ConvertPngToAlphaChannelIcon(ByVal PngBitmap As System.Drawing.Bitmap, ByVal IcoFileName As String) As ErrorCodes
        Dim x As Integer
        Dim y As Integer
        Dim pngPixData() As Byte
        Dim pngMaskData() As Byte
        Dim bmpDat As System.Drawing.Imaging.BitmapData
        Dim MaskScanLineBytes As Integer
        Dim PixelScanLineBytes As Integer
        Dim MaskIndex As Integer
        Dim PixelIndex As Integer

        If PngBitmap Is Nothing Then
            ConvertPngToAlphaChannelIcon = ErrorCodes.PngFileNotExists
            Exit Function
        End If

        ' PNG-file Bitmap is assign here by the method argument

        If Not Path.GetExtension(IcoFileName).ToUpper = ".ICO" Then
            ConvertPngToAlphaChannelIcon = ErrorCodes.IcoFileNameExtensionIsNotIco
            Exit Function
        End If


        ' Works on a copy so the flip below leaves the caller's bitmap as it is; the Using
        ' disposes the copy on every Exit Function inside it.
        Using pngImage As New System.Drawing.Bitmap(PngBitmap)

            ' Wenn kein PixelFormat=32bppArgb
            If Not pngImage.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppArgb Then
                ConvertPngToAlphaChannelIcon = ErrorCodes.PngIsNotAlphaChannelPng
                Exit Function
            End If

            ' Bei allen folgenden Operationen wird angenommen, dass die Dimensionen
            ' für Breite und Höhe gleich sind. Ist das nicht der Fall, wird ein Fehler
            ' angezeigt und abgebrochen.

            If Not pngImage.Width = pngImage.Height Then
                ConvertPngToAlphaChannelIcon = ErrorCodes.ImageWidthNotEqualImageHeight
                Exit Function
            End If

            ' Since the previous check made height equal width, the width decides here; for
            ' example 48x48 passes, while 40x40 returns ImageWidthOrImageHeightNotValidIconSize.
            Select Case pngImage.Width
                Case 16, 24, 32, 48, 64, 72, 96, 128, 256
                    Select Case pngImage.Height
                        Case 16, 24, 32, 48, 64, 72, 96, 128, 256
                        Case Else
                            ConvertPngToAlphaChannelIcon = ErrorCodes.ImageWidthOrImageHeightNotValidIconSize
                            Exit Function
                    End Select
                Case Else
                    ConvertPngToAlphaChannelIcon = ErrorCodes.ImageWidthOrImageHeightNotValidIconSize
                    Exit Function
            End Select

            ' Bild Drehen
            pngImage.RotateFlip(RotateFlipType.RotateNoneFlipY)

            ' Each mask row holds one bit per pixel, padded up to a multiple of 32 bits: for width
            ' 48, (48 + 31) And Not 31 = 64 bits, which is 8 bytes; for width 16 it is 32 bits, 4
            ' bytes.
            MaskScanLineBytes = (pngImage.Width + 31 And Not 31) \ 8
            ' Four bytes per pixel with no padding, since 32-bit rows are already aligned; this is
            ' also the row length the single block copy below relies on.
            PixelScanLineBytes = pngImage.Width * 4

            ' Bildgröße bestimmen (pixelweise) und Puffer für Farbcodes
            ReDim pngMaskData(pngImage.Height * MaskScanLineBytes - 1)
            ' The mask array starts all zero, so every pixel counts as opaque until the loop sets
            ' its bit.
            ReDim pngPixData(pngImage.Height * PixelScanLineBytes - 1)

            ' Daten extrahieren.
            bmpDat = pngImage.LockBits(New Rectangle(0, 0, pngImage.Width, pngImage.Height), ImageLockMode.[ReadOnly], System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            ' Copies the whole locked area in one block, relying on the row stride equalling
            ' PixelScanLineBytes; because of the earlier flip, the buffer starts with the bottom
            ' row, which is the bottom-up order of bitmap data in an ICO.
            Marshal.Copy(bmpDat.Scan0, pngPixData, 0, pngPixData.Length)
            pngImage.UnlockBits(bmpDat)

            For y = 0 To pngImage.Height - 1
                For x = 0 To pngImage.Width - 1
                    ' Example for x = 10 at width 16: the mask byte is y * 4 + 1 with bit &H80 >>
                    ' 2 = &H20, and the pixel starts at y * 64 + 40.
                    MaskIndex = (y * MaskScanLineBytes) + (x \ 8)
                    PixelIndex = (y * PixelScanLineBytes) + (x * 4)

                    ' In 32bppArgb memory the bytes of a pixel are blue, green, red, alpha, so
                    ' offset 3 is alpha; only fully transparent pixels get black color bytes and a
                    ' mask bit, while partial alpha stays in the pixel data alone.
                    If pngPixData(PixelIndex + 3) = 0 Then
                        ' Pixel ist zur 100% durchsichtig.
                        pngPixData(PixelIndex + 2) = 0
                        pngPixData(PixelIndex + 1) = 0
                        pngPixData(PixelIndex + 0) = 0

                        ' The leftmost pixel of each group of eight maps to the highest bit, which
                        ' is why the shift starts from &H80.
                        pngMaskData(MaskIndex) = CByte(pngMaskData(MaskIndex) Or CByte(&H80 >> (x And 7)))
                    End If
                Next
            Next

            ' Icon-Header-Struktur (erster Eintrag in der ICO-Datei) bereit stellen
            Dim iconHeaderStruct As IconHeader = New IconHeader()
            ' Icon-Entry-Structure (nach dem HEAD, auch nur einmal je ICO-Datei)
            Dim iconEntryStruct As IconEntry = New IconEntry()
            ' BitMap-Header für die Pixel- und Mask-Strukturen des Icons
            Dim bmpHeaderStruct As BITMAPINFOHEADER = New BITMAPINFOHEADER()

            ' Bildkopfinfos für das ICO bereit stellen
            iconHeaderStruct.ihReserved = 0 ' muss 0 sein
            iconHeaderStruct.ihType = 1 ' 1 = ICO, 2 = CUR
            iconHeaderStruct.ihCount = 1 ' Anzahl der enthaltenen ICO-Bilder

            ' The one-byte width field cannot hold 256, so 0 is written, which the ICO format
            ' reads as 256; the height below follows the same rule.
            If pngImage.Width < 256 Then
                iconEntryStruct.ieWidth = CByte(pngImage.Width)
            Else
                iconEntryStruct.ieWidth = 0
            End If
            If pngImage.Height < 256 Then
                iconEntryStruct.ieHeight = CByte(pngImage.Height)
            Else
                iconEntryStruct.ieHeight = 0
            End If
            iconEntryStruct.ieColorCount = 0 ' Falls ein Wert <256, dann Anzahl Farben (8bpp)
            iconEntryStruct.ieReserved = 0 ' soll 0 sein
            iconEntryStruct.iePlanes = 1 ' somit immer 1
            iconEntryStruct.ieBitCount = 32 ' Pixeltiefe
            ' With the 40-byte BITMAPINFOHEADER, a 32x32 image gives 40 + 4096 + 128 = 4264 bytes,
            ' and the image data then starts after the 6-byte IconHeader and 16-byte IconEntry, at
            ' offset 22.
            iconEntryStruct.ieBytesInRes = Marshal.SizeOf(bmpHeaderStruct) + pngPixData.Length + pngMaskData.Length

            ' Position der Bilddaten festlegen (nach dem Bildkopf)
            iconEntryStruct.ieImageOffset = Marshal.SizeOf(iconHeaderStruct) + Marshal.SizeOf(iconEntryStruct)

            ' Bitmapkopf festlegen ...
            bmpHeaderStruct.biSize = Marshal.SizeOf(bmpHeaderStruct)
            bmpHeaderStruct.biWidth = pngImage.Width
            ' Doubled because the bitmap inside an ICO counts the color rows and the mask rows
            ' together.
            bmpHeaderStruct.biHeight = pngImage.Height * 2
            bmpHeaderStruct.biPlanes = 1
            bmpHeaderStruct.biBitCount = 32
            bmpHeaderStruct.biCompression = BI_RGB
            bmpHeaderStruct.biSizeImage = pngPixData.Length +
                pngMaskData.Length
            bmpHeaderStruct.biXPelsPerMeter = 0
            bmpHeaderStruct.biYPelsPerMeter = 0
            bmpHeaderStruct.biClrUsed = 0
            bmpHeaderStruct.biClrImportant = 0

            '---------------------------------------------------------------------
            If System.IO.File.Exists(IcoFileName) Then System.IO.File.Delete(IcoFileName)

            ' CreateNew throws if the file exists, which is why any existing file is deleted just
            ' before.
            Dim Fstream As New System.IO.FileStream(IcoFileName, System.IO.FileMode.CreateNew)
            Dim Bin As New BinaryWriter(Fstream)
            ' The write order fixes the file layout (IconHeader, IconEntry, BITMAPINFOHEADER,
            ' color pixels, then mask), matching the offset and size set above.
            Bin.Write(Structure2ByteArray(iconHeaderStruct))
            Bin.Write(Structure2ByteArray(iconEntryStruct))
            Bin.Write(Structure2ByteArray(bmpHeaderStruct))
            Bin.Write(pngPixData)
            Bin.Write(pngMaskData)
            ' Closing the BinaryWriter also closes the FileStream it wraps.
            Bin.Close()
            '------------------------------
        End Using
        ' Reached only after the file has been written; each failed check returns earlier with its
        ' own code.
        ConvertPngToAlphaChannelIcon = ErrorCodes.OK
    End Function

    ''' <summary>
    ''' Fehlercodes
    ''' </summary>
    Private Enum ErrorCodes As Integer
        ''' <summary>
        ''' Zero means success; each check in the converter maps to its own nonzero value.
        ''' </summary>
        OK = 0
        PngFileNotExists = 1
        PngIsNotAlphaChannelPng = 2
        PngFileNameExtensionIsNotPng = 3
        IcoFileNameExtensionIsNotIco = 4
        ImageWidthNotEqualImageHeight = 5
        ImageWidthOrImageHeightNotValidIconSize = 6
    End Enum

    ''' <summary>
    ''' Win32-Bitmapkopf
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure BITMAPINFOHEADER
        ''' <summary>
        ''' biSize is set from Marshal.SizeOf of this structure, 40 bytes for its sequential layout
        ''' of nine Integers and two Shorts.
        ''' </summary>
        Public biSize As Integer
        Public biWidth As Integer
        Public biHeight As Integer
        Public biPlanes As Short
        Public biBitCount As Short
        Public biCompression As Integer
        Public biSizeImage As Integer
        Public biXPelsPerMeter As Integer
        Public biYPelsPerMeter As Integer
        Public biClrUsed As Integer
        Public biClrImportant As Integer
    End Structure

    ''' <summary>
    ''' Icon-Kopf erstellen
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure IconHeader
        ''' <summary>
        ''' Three Shorts give the 6-byte header that opens the ICO file.
        ''' </summary>
        Public ihReserved As Short
        Public ihType As Short
        Public ihCount As Short
    End Structure

    ''' <summary>
    ''' Icon-Info erstellen
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure IconEntry
        ''' <summary>
        ''' Four Bytes, two Shorts and two Integers in sequence give 16 bytes, the size used for the
        ''' image offset.
        ''' </summary>
        Public ieWidth As Byte
        Public ieHeight As Byte
        Public ieColorCount As Byte
        Public ieReserved As Byte
        Public iePlanes As Short
        Public ieBitCount As Short
        Public ieBytesInRes As Integer
        Public ieImageOffset As Integer
    End Structure

    ''' <summary>
    ''' Written to biCompression to mark the pixel data as uncompressed.
    ''' </summary>
    Private ReadOnly BI_RGB As Integer = 0

    Private Function Structure2ByteArray(ByVal InStructure As Object) As Byte()
        ' The size comes from the marshalled layout of the structure passed in, so the array
        ' matches exactly what StructureToPtr writes.
        Dim ret() As Byte = New Byte(Marshal.SizeOf(InStructure) - 1) {}
        ' The unmanaged buffer holds the marshalled structure only long enough to copy it into the
        ' managed array and is freed before returning.
        Dim ip As IntPtr = Marshal.AllocHGlobal(ret.Length)
        ' False because the freshly allocated buffer holds no earlier structure whose contents
        ' would need releasing.
        Marshal.StructureToPtr(InStructure, ip, False)

        Marshal.Copy(ip, ret, 0, ret.Length)
        Marshal.FreeHGlobal(ip)
        Return ret
    End Function

End Module
