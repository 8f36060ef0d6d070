' Builds the group view of the form. ListGrpAll_Anz counts the records in a group that pass the
' current filter and carry photo bytes, and times the count in the debug output. ListGrpAll_Text
' fills the group panel's header, summary sentence and picture from the tree counters TreeFIL,
' TreeFOL, TreeGRP and TreeGRA, hides several toolbar items, and shows the panel. ListGrpGetFoto
' draws one record's thumbnail tile into a new bitmap sized to the DataImagesBig image list.
' Depending on ASet settings, the tile can carry a status-coloured caption strip, marker icons,
' age text, the group name, a favourite star and an edit mark. All three read the shared DATA
' array, which is indexed from 1 to DataSumme.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '############################################### PRIVATE ###############################################

    Private Function ListGrpAll_Anz(ByVal StringGRA As String, ByVal xESC As Boolean) As Integer

        On Error Resume Next

        Dim InputIndex As Integer

        Dim sekb As Boolean
        Dim strMessage As String = ""
        Dim DauerSt As DateTime = DateTime.Now

        Dim sekIndex As Integer

        If DataSumme > 0 Then

            ' DATA is read from index 1, so slot 0 is never counted.
            For sekIndex = 1 To DataSumme

                sekb = False
                ' With the subfolder option on, the test is a plain string prefix, so every record
                ' whose GRA begins with StringGRA counts, nested groups included. Otherwise GRA
                ' must equal StringGRA exactly.
                If ASet.f7_chkFolUnder Then
                    If DATA(sekIndex).GRA.StartsWith(StringGRA) Or StringGRA = "*" Then sekb = True ' Unterordner-Gruppe
                Else
                    If DATA(sekIndex).GRA = StringGRA Or StringGRA = "*" Then sekb = True ' gleich-Gruppe
                End If

                If sekb Then

                    If Filter_Treffer(sekIndex, ToolV_CoFilter.Text) Then

                        If Not (DATA(sekIndex).FotoBytes Is Nothing) Then
                            InputIndex += 1
                        End If

                    End If
                End If

                If xESC Then Exit For

            Next
        End If

        ' The elapsed time since DauerSt is written to the debug output only; callers receive just
        ' the count.
        ListGrpAll_Anz = InputIndex

        strMessage &= " |Gruppe Anzahl " & InputIndex
        System.Diagnostics.Debug.Print(strMessage.PadRight(30, " "c) & CInt(DateTime.Now.Subtract(DauerSt).TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Fills the group panel for ViewArt, where "*" means the whole database and anything else
    ''' means the group held in TreeGRP/TreeGRA. First a loading sentence is written. When ViewText
    ''' is True it is then replaced by a count sentence; when ViewText is False the loading sentence
    ''' stays and only the pictures change.
    ''' </summary>
    Private Sub ListGrpAll_Text(ByVal ViewArt As String, Optional ByVal ViewText As Boolean = True)

        ' Clears the file name, icon and date from the status bar, and refreshes the toolbar so
        ' the clearing shows at once.
        Status1_File.Text = "" : Status1_File.Image = Nothing : Status1_FileDate.Text = "" : SymbolBlatt.Refresh()

        Dim vGruppe As String
        ' Singular or plural wording is picked by exact count: 1 gives " Gruppe" and " Datensatz",
        ' while 0 or any other count gives the plural.
        Select Case TreeFOL
            Case 1 : vGruppe = " Gruppe"
            Case Else : vGruppe = " Gruppen"
        End Select

        Dim vSatz As String
        Select Case TreeFIL
            Case 1 : vSatz = " Datensatz"
            Case Else : vSatz = " Datensätze"
        End Select

        Select Case ViewArt
            Case "*"

                If (TreeView1.Nodes(0) IsNot Nothing) Then
                    ' Each time GrpText changes, LabFilter is moved to 20 px right of GrpText's
                    ' current right edge, so the filter label follows the header text.
                    GrpText.Text = TreeView1.Nodes(0).Text : LabFilter.Left = (GrpText.Left + GrpText.Width) + 20
                Else
                    GrpText.Text = "Datenbank" : LabFilter.Left = (GrpText.Left + GrpText.Width) + 20
                End If

                ' Above 400 records the loading sentence gets an extra wait note. For example,
                ' 1000 records gives "Ihre Datenbank mit 1000 Datensätzen wird geladen ... Einen
                ' Moment bitte ...".
                Dim strTemp As String : If DataSumme > 400 Then strTemp = "Einen Moment bitte ..." Else strTemp = ""
                GRPBez01.Text = "Ihre Datenbank mit " & DataSumme & " Datensätzen wird geladen ... " & strTemp : GRPPicture.Image = My.Resources.ad_024

                If ViewText Then
                    If (TreeView1.Nodes(0) IsNot Nothing) Then
                        GrpText.Text = TreeView1.Nodes(0).Text : LabFilter.Left = (GrpText.Left + GrpText.Width) + 20
                    Else
                        GrpText.Text = "Datenbank" : LabFilter.Left = (GrpText.Left + GrpText.Width) + 20
                    End If
                    ' A database with exactly one record omits the group count from the sentence.
                    If DataSumme = 1 Then
                        GRPBez01.Text = "Ihre Datenbank enthält " & DataSumme & vSatz & "."
                    Else
                        GRPBez01.Text = "Ihre Datenbank enthält " & DataSumme & vSatz & " und " & TreeFOL & vGruppe & "."
                    End If
                End If

            Case Else

                GrpText.Text = TreeGRP : LabFilter.Left = (GrpText.Left + GrpText.Width) + 20

                If TreeFIL = 1 Then
                    GRPBez01.Text = "Gruppenindex wird geladen ..."
                Else
                    GRPBez01.Text = "Gruppenindex mit " & TreeFIL & " Datensätze wird geladen ..."
                End If

                ' A GRA beginning with "Papierkorb\" marks a record under "Papierkorb". Both the
                ' "Papierkorb" node itself and its subgroups use ImgOrd24(9), and only the
                ' sentence differs.
                If TreeGRA.StartsWith("Papierkorb\") Then

                    Status1_File.Image = ImgOrd16(0)
                    If TreeGRP = "Papierkorb" Then
                        If ViewText Then GRPBez01.Text = "Der Papierkorb enthält " & TreeFIL & vSatz & "."
                        GRPPicture.Image = ImgOrd24(9)
                    Else
                        If ViewText Then GRPBez01.Text = "Diese Gruppe enthält " & TreeFIL & vSatz & "."
                        GRPPicture.Image = ImgOrd24(9)
                    End If

                Else

                    If TreeFIL > 0 Then

                        If ViewText Then
                            If TreeFOL > 0 Then
                                GRPBez01.Text = "Diese Gruppe enthält " & TreeFIL & vSatz & " und " & TreeFOL & vGruppe & "."
                            Else
                                GRPBez01.Text = "Diese Gruppe enthält " & TreeFIL & vSatz & "."
                            End If
                        End If

                        ' Tree_NodeColor's code for the node picks the 24 px picture: codes 19 to
                        ' 26 map to ImgOrd24 indexes 5, 2, 3, 4, 1, 6, 7, 8, and every other code
                        ' falls back to index 0.
                        Select Case Tree_NodeColor(ViewArt, 0)
                            Case 19 : GRPPicture.Image = ImgOrd24(5)
                            Case 20 : GRPPicture.Image = ImgOrd24(2)
                            Case 21 : GRPPicture.Image = ImgOrd24(3)
                            Case 22 : GRPPicture.Image = ImgOrd24(4)
                            Case 23 : GRPPicture.Image = ImgOrd24(1)
                            Case 24 : GRPPicture.Image = ImgOrd24(6)
                            Case 25 : GRPPicture.Image = ImgOrd24(7)
                            Case 26 : GRPPicture.Image = ImgOrd24(8)
                            Case Else : GRPPicture.Image = ImgOrd24(0)
                        End Select

                    Else

                        If ViewText Then GRPBez01.Text = "Diese Gruppe enthält keine Datensätze."
                        GRPPicture.Image = ImgOrd24(0)
                        Status1_File.Image = Nothing

                    End If

                End If

        End Select

        ' When the toolbar is showing, these toolbar items and the menu's ID entries are hidden,
        ' and the toolbar is refreshed before the panel appears.
        If SymbolBlatt.Visible Then

            SymbolBlatt_GoFolder.Visible = False : SymbolBlatt_GoData.Visible = False : SymbolBlatt_SepT8.Visible = False : SymbolBlatt_GoNext.Visible = False
            SymbolBlatt_GoBack.Visible = False : SymbolBlatt_GoLast.Visible = False : SymbolBlatt_SepT4.Visible = False : SymbolBlatt_SepT6.Visible = False
            SymbolBlatt_Google.Visible = False : SymbolBlatt_GooglePlusCode.Visible = False : SymbolBlatt_File.Visible = False
            SymbolBlatt_Ordner.Visible = False : SymbolBlatt_Lnk.Visible = False : SymbolBlatt_SepT2.Visible = False : SymbolBlatt_CopyAll.Visible = False
            SymbolBlatt_IsFav.Visible = False : SymbolBlatt_Print.Visible = False
            Menu_SepID.Visible = False : Menu_NextID.Visible = False : Menu_BackID.Visible = False
            SymbolBlatt.Refresh()

        End If

        ' The panel is made visible only after its texts and pictures are set, then refreshed so
        ' it paints immediately.
        PanelGRP.Visible = True : PanelGRP.Refresh()

    End Sub

    ''' <summary>
    ''' Draws the tile for DATA(uIndex) and returns a new Bitmap that the caller owns. uAge is used
    ''' as the age text whenever the record has a Geburtstag. If any step raises an error, the
    ''' result is replaced by My.Resources.null_128 at the end.
    ''' </summary>
    Private Function ListGrpGetFoto(ByVal uIndex As Integer, ByVal uAge As Integer) As Image

        Dim LogIndex As Integer

        On Error Resume Next

        ' GetDataSymbol is called on the record before any of its fields are read here.
        GetDataSymbol(DATA, uIndex)

        Dim strGebTag_Alter As String = "" : Dim strGebTag_StrZ As String = ""
        If DATA(uIndex).Geburtstag <> "" Then
            ' The "0#" format pads the age to two digits, so 7 becomes "07". When there is a
            ' TodesTag and ASet.f7_DeathYear is on, the age from Get_ExactAge up to now is
            ' appended in brackets if its text differs from CStr(uAge), e.g. "72 (85) ".
            strGebTag_Alter = Format(uAge, "0#")
            If DATA(uIndex).TodesTag <> "" Then
                Dim xxAge As String = ""
                xxAge = Get_ExactAge(DATA(uIndex).Geburtstag, Now())
                If CStr(uAge) <> xxAge And ASet.f7_DeathYear Then
                    strGebTag_Alter &= " (" & xxAge & ") "
                End If
            End If
            strGebTag_StrZ = GetSternZ(DATA(uIndex).Geburtstag)
        End If

        Dim dBrush As New SolidBrush(Color.FromArgb(&H86, &H86, &H86))
        Dim dTextB As New SolidBrush(Color.FromArgb(&H26, &H26, &H26))

        ' dBrush fills the caption strip. It starts grey (darker in dark mode) and is then
        ' replaced by the STA_ colour named in the record's STA field. Records under "Papierkorb\"
        ' keep the grey, as do unknown STA values.
        If ASet.f1_DarkMode Then dBrush.Color = Color.FromArgb(&H86, &H86, &H86) Else dBrush.Color = Color.FromArgb(&HEA, &HEA, &HEA)

        If DATA(uIndex).GRA.StartsWith("Papierkorb\") = False Then
            Select Case DATA(uIndex).STA
                Case "Neutral" : dBrush.Color = STA_Neutral
                Case "Rot" : dBrush.Color = STA_Red
                Case "Gelb" : dBrush.Color = STA_Yellow
                Case "Grün" : dBrush.Color = STA_Green
                Case "Violett" : dBrush.Color = STA_Violett
                Case "Orange" : dBrush.Color = STA_Orange
                Case "Blau" : dBrush.Color = STA_Blau
                Case "Eisblau" : dBrush.Color = STA_Eisblau
                Case "Beige" : dBrush.Color = STA_Beige
            End Select
        End If

        Dim fBitmap As Image
        ' Without photo bytes, a built-in placeholder chosen by dark mode stands in, so fBitmap
        ' always has a size to scale.
        If DATA(uIndex).FotoBytes Is Nothing = False Then
            fBitmap = Image.FromStream(New MemoryStream(DATA(uIndex).FotoBytes))
        Else
            If ASet.f1_DarkMode Then
                fBitmap = My.Resources.NoFoto2
            Else
                fBitmap = My.Resources.NoFoto1
            End If
        End If

        Dim iWidth As Integer = fBitmap.Width
        Dim iHeight As Integer = fBitmap.Height

        Dim strGebTag As String : Dim intGetH As Integer

        ' List icon sizes 2, 3 and 4 reserve a 16 px strip at the bottom of the tile. Every other
        ' size gets no strip, so the photo area takes the full image-list height.
        Select Case ASet.f1_ListGrpIconSize
            Case 2, 3, 4
                intGetH = 16
            Case Else
                intGetH = 00
        End Select

        Dim intThuW As Integer = DataImagesBig.ImageSize.Width
        Dim intThuH As Integer = DataImagesBig.ImageSize.Height - intGetH

        Dim sngSourceRatio As Single : Dim sngDestRatio As Single
        sngDestRatio = intThuW / intThuH : sngSourceRatio = iWidth / iHeight

        If iWidth <= intThuW Or iHeight <= intThuH Then
            If sngSourceRatio <= sngDestRatio Then
                iWidth = CInt(iWidth / (iHeight / intThuH)) : iHeight = intThuH
            Else
                iHeight = CInt(iHeight / (iWidth / intThuW)) : iWidth = intThuW
            End If
        Else
            If sngSourceRatio <= sngDestRatio Then
                iWidth = CInt(iWidth / (iHeight / intThuH)) : iHeight = intThuH
            Else
                iHeight = CInt(iHeight / (iWidth / intThuW)) : iWidth = intThuW
            End If
        End If

        Dim drawBrush As New SolidBrush(Color.Black)
        Dim dPen As New Pen(Color.FromArgb(&H0, &H0, &H0), 1)

        ' The bitmap is the full tile height (photo area plus strip), and Clear(Transparent)
        ' leaves any unused margin around the photo see-through.
        Dim ListGrpGetFoto_New As New Bitmap(intThuW, intThuH + intGetH)

        Using NewImage As Graphics = Graphics.FromImage(ListGrpGetFoto_New)

            NewImage.Clear(Color.Transparent) : NewImage.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            ' Records with a TodesTag are drawn from a grayscale copy. That copy is disposed right
            ' away unless Image_GrayScale handed back the same object as fBitmap.
            If DATA(uIndex).TodesTag <> "" Then
                Dim gBitmap As Image = Image_GrayScale(fBitmap) : NewImage.DrawImage(gBitmap, New Rectangle(CInt((intThuW / 2) - (iWidth / 2)), CInt((intThuH / 2) - (iHeight / 2)), iWidth, iHeight))
                If gBitmap IsNot Nothing AndAlso gBitmap IsNot fBitmap Then gBitmap.Dispose()
            Else
                NewImage.DrawImage(fBitmap, New Rectangle(CInt((intThuW / 2) - (iWidth / 2)), CInt((intThuH / 2) - (iHeight / 2)), iWidth, iHeight))
            End If

            If intGetH > 0 Then

                NewImage.FillRectangle(dBrush, 1, intThuH, intThuW, intThuH + intGetH)

                ' Marker icons are laid out right to left. Each is drawn at intThuW - xSp, and xSp
                ' then grows by 14, so 16 px icons overlap by 2 px. The tags icon advances xSp by
                ' only 8.
                Dim xSp As Integer = 16

                If DATA(uIndex).GRA.StartsWith("Papierkorb\") Then
                    NewImage.DrawImage(My.Resources.tree_t001, intThuW - xSp, intThuH - 16 + intGetH, 16, 16) : xSp += 14
                Else
                    If DATA(uIndex).iLNK > 0 Then
                        NewImage.DrawImage(My.Resources.grp_lnk_16, intThuW - xSp, intThuH - 16 + intGetH, 16, 16) : xSp += 14
                    End If
                    If DATA(uIndex).DatOrdner <> "" Then
                        NewImage.DrawImage(My.Resources.grp_folder_16, intThuW - xSp, intThuH - 16 + intGetH, 16, 16) : xSp += 14
                    End If
                    If DATA(uIndex).Bemerkung <> "" Then
                        NewImage.DrawImage(My.Resources.grp_bem_16, intThuW - xSp, intThuH - 16 + intGetH, 16, 16) : xSp += 14
                    End If
                    ' The log icon is shown when a Safe entry's sLnk equals the record's BEZ,
                    ' looking only at the first match. The search runs only when sAnz > 0 and
                    ' SecurePP exists, or when NormetoDebug is set.
                    If (sAnz > 0 And Not SecurePP Is Nothing) Or NormetoDebug Then
                        For i = 1 To sAnz  ' Suchschleife in sAnz
                            If Safe(i).sLnk = DATA(uIndex).BEZ Then
                                LogIndex = i : Exit For
                            End If
                        Next
                        If LogIndex > 0 Then
                            If ASet.f1_DarkMode Then
                                NewImage.DrawImage(My.Resources.grp_logdark, intThuW - xSp, intThuH - 16 + intGetH, 15, 16) : xSp += 14
                            Else
                                NewImage.DrawImage(My.Resources.grp_log, intThuW - xSp, intThuH - 16 + intGetH, 15, 16) : xSp += 14
                            End If
                        End If
                    End If
                    If DATA(uIndex).TAGS <> "" Then
                        NewImage.DrawImage(My.Resources.grp_tags, intThuW - xSp, intThuH - 16 + intGetH, 16, 16) : xSp += 8
                    End If

                    If strGebTag_Alter <> "" And intGetH > 0 Then ' Geburtstage

                        Select Case ASet.f1_ListGrpIconSize
                            Case 2, 3, 4 : strGebTag = strGebTag_Alter
                            Case Else : strGebTag = strGebTag_Alter & " (" & strGebTag_StrZ & ")"
                        End Select

                        ' A "† " prefix is added to the age text when a TodesTag is present.
                        If DATA(uIndex).TodesTag <> "" Then strGebTag = "† " & strGebTag

                        Dim fFont = New Font(DefaultFontList, 9, FontStyle.Regular)

                        Dim fWidth, fHeight As Integer
                        ' The measured text size sets the drawing rectangle, widened by 1 px. Size
                        ' 2 left-aligns the text at x = 2. Other sizes place it from xSp so it
                        ' sits just left of the icons drawn so far, bottom-aligned to the strip.
                        Dim xCalcB As Single = NewImage.MeasureString(strGebTag, fFont).Width
                        Dim xCalcH As Single = NewImage.MeasureString(strGebTag, fFont).Height
                        fWidth = CInt(xCalcB) : fHeight = CInt(xCalcH)

                        Dim uPoint As Point
                        Select Case ASet.f1_ListGrpIconSize
                            Case 2
                                uPoint = New Point(2, intThuH - fHeight + intGetH)
                            Case Else
                                uPoint = New Point(intThuW - fWidth - xSp + 14, intThuH - fHeight + intGetH)
                        End Select

                        Dim uSize As New Size(fWidth + 1, fHeight)
                        Dim drawRect As Rectangle = New Rectangle(uPoint, uSize)

                        NewImage.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                        NewImage.DrawString(strGebTag, fFont, drawBrush, drawRect)
                        fFont.Dispose()

                    End If

                End If

                ' The group name is drawn bottom-left only for icon sizes above 2 and only when
                ' ShowGroup is set, with records under "Papierkorb\" shown as "Papierkorb".
                If ASet.f1_ListGrpIconSize > 2 And ShowGroup Then

                    Dim strGRP As String
                    If DATA(uIndex).GRA.StartsWith("Papierkorb\") Then
                        strGRP = "Papierkorb"
                    Else
                        strGRP = DATA(uIndex).GRP
                    End If

                    Dim drawFont = New Font(DefaultFontList, 9, FontStyle.Regular)
                    Dim drawFormat As SolidBrush = New SolidBrush(Color.Black)

                    Dim S1Width As Integer = CInt(NewImage.MeasureString(strGRP, drawFont).Width)

                    ' Names longer than 6 characters that do not fit left of the icons are
                    ' shortened. Characters are added one by one until the text exceeds the room
                    ' less 7 px; the count that still fit is fcSeparator, and fcSeparator-2
                    ' characters plus " ..." are kept. For example, if 10 characters fit, the
                    ' first 8 remain.
                    If S1Width > (intThuW - xSp - 2) And strGRP.Length > 6 Then
                        Dim fcIndex As Integer : Dim fcText As String = ""
                        Dim fcSeparator As Integer = 0
                        For fcIndex = 1 To strGRP.Length
                            fcText &= Mid(strGRP, fcIndex, 1)
                            S1Width = CInt(NewImage.MeasureString(fcText, drawFont).Width)
                            If S1Width > (intThuW - xSp - 2) - 7 Then fcSeparator = fcIndex - 1 : Exit For
                        Next
                        If fcSeparator > 0 Then
                            strGRP = Mid(strGRP, 1, fcSeparator - 2) & " ..."
                            S1Width = CInt(NewImage.MeasureString(strGRP, drawFont).Width)
                        End If
                    End If

                    Dim fH As Integer = CInt(NewImage.MeasureString(strGRP, drawFont).Height)
                    Dim drawPoint As Point = New Point(2, intThuH - fH + intGetH)

                    NewImage.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                    NewImage.DrawString(strGRP, drawFont, drawFormat, drawPoint)
                    drawFont.Dispose() : drawFormat.Dispose()

                End If

            End If

            ' The favourite star goes in the top-right corner, and only when ASet.f7_FavView is
            ' on.
            If Fav_Exists(DATA(uIndex).BEZ) And ASet.f7_FavView Then
                NewImage.DrawImage(My.Resources.fav_16b, intThuW - 13, 2, 16, 16)
            End If

            ' With marking on, EDI takes precedence: its edit icon is drawn at the left edge just
            ' above the strip, and the VER icon appears only when EDI is False.
            If ASet.f7_ChkMark = True Then
                If DATA(uIndex).EDI = True Then
                    NewImage.DrawImage(My.Resources.fileedit_24, -1, intThuH - 28, 12, 24)
                Else
                    If DATA(uIndex).VER = True Then
                        NewImage.DrawImage(My.Resources.fileopen_24, -1, intThuH - 28, 12, 24)
                    End If
                End If
            End If

            If ASet.f1_DarkMode Then
                dPen.Color = Color.FromArgb(75, 75, 75)
            Else
                dPen.Color = Color.FromArgb(235, 235, 235)
            End If

            ' The outer border frames the whole tile. For sizes other than 1, a second rectangle
            ' is drawn around the photo area, which separates it from the strip when the strip
            ' exists.
            NewImage.DrawRectangle(dPen, 0, 0, intThuW - 1, intThuH - 1 + intGetH)

            If ASet.f1_ListGrpIconSize <> 1 Then NewImage.DrawRectangle(dPen, 0, 0, intThuW - 1, intThuH - 1)

        End Using

        dBrush.Dispose() : dTextB.Dispose() : drawBrush.Dispose() : dPen.Dispose()
        ' The source photo or placeholder is disposed once drawing is done; only the new tile
        ' survives.
        If fBitmap IsNot Nothing Then fBitmap.Dispose()

        ListGrpGetFoto = ListGrpGetFoto_New
        ListGrpGetFoto_New = Nothing

        ' Err.Number is still set by any step skipped under On Error Resume Next, so a failure
        ' anywhere swaps the tile for the fallback resource.
        If Err.Number > 0 Then
            ListGrpGetFoto = My.Resources.null_128
        End If

        On Error GoTo 0

    End Function

    '############################################### CONTROLS ###############################################

End Class
