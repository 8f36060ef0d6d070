' Draws the form's record list onto printed or previewed pages through the PrintDocument events.
' BeginPrint resets three cursors held in form fields. Each PrintPage call then draws a header, a
' footer and an optional watermark, and lays out as many records and rows as fit above the footer.
' When space runs out it stores the record and row to resume from, so the next PrintPage call
' continues there. After the last record the page total is kept in PageIDx and the print toolbar
' is rebuilt for page navigation.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the first page of each print or preview run; PrintPage resumes from these
    ''' cursors, so without this reset a new run would start where the last one stopped. PageID
    ''' starts at 0 because PrintPage increments it before drawing.
    ''' </summary>
    Private Sub PrintDoc_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDoc.BeginPrint
        PageID = 0
        PageDataID = 1      'ID der Eintragung
        ' Starts at 1 only for the first record; after a record finishes, PrintPage sets it to 0,
        ' so later records start their row loop at index 0.
        PageLAnzIL = 1       'ID der Zeile
    End Sub

    ''' <summary>
    ''' Called once per page for as long as e.HasMorePages is True. Between calls it keeps PageID
    ''' (page number), PageDataID and PageLAnzIL (record and row to resume at) and PageNew (the last
    ''' page broke inside a record).
    ''' </summary>
    Private Sub PrintDoc_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        '==============================================================================================
        Dim R As Integer

        ' Any runtime error skips only the failing statement, so the page keeps rendering with
        ' whatever value the skipped line would have replaced.
        On Error Resume Next

        PanelStart.Visible = False
        ' Leaving here keeps e.HasMorePages at its default False, so no further page is requested.
        If PrintCancel Then Exit Sub
        Dim BigFontWert As Single
        ' The 3 points are added only to the four body fonts below; FontSmal and the header and
        ' footer fonts keep fixed sizes.
        If ASet.f26_BigFont Then
            BigFontWert = 3
        Else
            BigFontWert = 0
        End If

        'Normally use MilliMeter
        Dim C_mm As Single = 0.264!
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        ' PageNew is cleared so it turns True again only if this page also breaks inside a record.
        Dim NewPage As Boolean = PageNew
        PageNew = False
        PageID += 1
        '######################################################################################################################
        'LINKS ob Druckbereich
        PageLeft = PageSZ.Left
        PageTop = PageSZ.Top
        ' Doubling the left bound gives the text margin that every row is reset to.
        PageMarginLeft = PageSZ.Left * 2  '|* 2 = besser Text left/right
        '######################################################################################################################
        'Page Kopf Ausgabe
        Dim f1 As String = "Calibri"
        Dim Zins1 As New Font(f1, 14S, FontStyle.Bold)
        Dim sz1 As SizeF = e.Graphics.MeasureString(ASet.f26_Head, Zins1)
        ' Centred title: x = Left + Width/2 - text width/2, e.g. 10 + 190/2 - 60/2 = 75 mm.
        e.Graphics.DrawString(ASet.f26_Head, Zins1, Brushes.Gray, New Point(PageSZ.Left + (PageSZ.Width / 2) - (sz1.Width / 2), PageTop))

        PageTop += CInt(sz1.Height)
        '############################################################################
        'Copyright
        Dim CR As String = "© Contoso.example " & Grund.Normeto_ExeStringDate.Substring(Grund.Normeto_ExeStringDate.Length - 4, 4)
        Dim CR_Font As New Font(f1, 8.0!)
        Dim CR_Date As String = Format(Now(), "dd.MM.yyyy")
        Dim szCR As SizeF = e.Graphics.MeasureString(CR, CR_Font)
        Dim szDT As SizeF = e.Graphics.MeasureString(CR_Date, CR_Font)
        ' The footer height is reserved: every overflow check below compares against PageSZ.Height
        ' - PageMarginButtom.
        PageMarginButtom = CInt(szCR.Height)
        e.Graphics.DrawString(CR, CR_Font, Brushes.Gray, New Point(PageMarginLeft, PageSZ.Height - PageMarginButtom))
        If ASet.f26_Date Then
            e.Graphics.DrawString(CR_Date, CR_Font, Brushes.Gray, New Point(PageSZ.Left + (PageSZ.Width / 2) - (szDT.Width / 2), PageSZ.Height - PageMarginButtom))
        End If
        If ASet.f26_Page Then
            '############################################################################ X/Y - Name Seite Seitenzahl - rechts unten
            If PageIDx > 1 Then
                Dim Page As String = String.Format("Seite {0}", PageID) & " von " & PageIDx
                Dim szPage As SizeF = e.Graphics.MeasureString(Page, CR_Font)
                ' Right-aligned: x is the page width minus the measured text width.
                e.Graphics.DrawString(Page, CR_Font, Brushes.Gray, New Point(PageSZ.Width - szPage.Width, PageSZ.Height - PageMarginButtom))
            Else
                Dim Page As String = String.Format("Seite {0}", PageID)
                Dim szPage As SizeF = e.Graphics.MeasureString(Page, CR_Font)
                e.Graphics.DrawString(Page, CR_Font, Brushes.Gray, New Point(PageSZ.Width - szPage.Width, PageSZ.Height - PageMarginButtom))
            End If

        End If

        '######################################################################################################################
        Dim FontDatName As New Font(f1, 11 + BigFontWert, FontStyle.Bold)
        Dim FontStrasse As New Font(f1, 8.25! + BigFontWert, FontStyle.Italic)
        Dim FontDatInfo As New Font(f1, 9.75! + BigFontWert, FontStyle.Regular)
        Dim FontRegular As New Font(f1, 8.25! + BigFontWert, FontStyle.Regular)
        Dim FontSmal As New Font(f1, 8.25, FontStyle.Regular)
        'Wasserzeichen - Text
        If Not ASet.f26_Water = "" Then
            Dim tX As Integer = PageTop 'X Start Pos
            ' Side of the square bitmap is the page width in pixels, e.g. CInt(210 / 0.264) = 795.
            Dim tZ As Integer = CInt(PageSZ.Width / C_mm)
            Dim MyBM As New Bitmap(tZ, tZ)
            Dim MyStr As String = ASet.f26_Water
            Dim MyFont As New Drawing.Font("Arial Black", 22S, FontStyle.Bold)
            'Use MyFontSize ( 22 - End ) -> 150
            Dim MyFontSize As Integer
            Dim MySiz As SizeF
            ' Picks the first size whose width exceeds the usable width PageSZ.Width - 2 *
            ' PageLeft, or 150 as a cap. The start font and every rejected size are disposed; only
            ' the chosen one is kept.
            For MyFontSize = 22 To 150
                Dim MyF As New Drawing.Font("Arial Black", MyFontSize, FontStyle.Bold)
                MySiz = e.Graphics.MeasureString(MyStr, MyF)
                If MySiz.Width > (PageSZ.Width - (PageLeft * 2)) Or MyFontSize = 150 Then
                    MyFont.Dispose()
                    MyFont = MyF
                    Exit For
                End If
                MyF.Dispose()
            Next
            'Use MyFont
            Dim grag As Graphics = Graphics.FromImage(MyBM)
            With grag
                'reset Image
                .Clear(Color.White)
                .TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                'Write TextOn Image
                .DrawString(MyStr, MyFont, Brushes.Gainsboro, New Point(MyBM.Width / 2 - (MySiz.Width / C_mm / 2), MyBM.Height / 2 - (MySiz.Height / C_mm / 2)))
                .DrawString(MyStr, MyFont, Brushes.White, New Point(MyBM.Width / 2 - (MySiz.Width / C_mm / 2) - 2, MyBM.Height / 2 - (MySiz.Height / C_mm / 2) - 2))
            End With
            grag.Dispose()
            MyFont.Dispose()

            'Rotate and Draw
            If ASet.f26_Water45 Then    'kein Z.
                MyBM = ImageRotate(MyBM, -45)
            Else
                MyBM = ImageRotate(MyBM, 45)    'kein Z.
            End If

            ' The bitmap is scaled back to millimetres, drawn at x = 1 and centred vertically on
            ' the page.
            e.Graphics.DrawImage(MyBM, New Rectangle(1, CInt(PageSZ.Height / 2 - CInt((MyBM.Height * C_mm) / 2)), CInt(MyBM.Width * C_mm), CInt(MyBM.Height * C_mm)))
            MyBM.Dispose()
            PageTop = tX
        End If
        '######################################################################################################################
        'List Ausgabe
        For IL = PageDataID To DatAnz
            PageLeft = PageMarginLeft
            PrintGet_DataP(IL)
            '####################################################################################
            'Foto
            Dim fDrw As Image = Nothing
            Dim fX As Integer
            Dim fY As Integer = 0
            ' Intermediate images are disposed only when a Grund helper returned a new instance,
            ' so an image still in use is never disposed.
            If Not DataP(IL).FotoBytes Is Nothing Then
                fDrw = Image.FromStream(New MemoryStream(DataP(IL).FotoBytes))

                Dim fOld As Image = fDrw
                fDrw = Grund.ImageResizeToPrintSize(fDrw)    'Für FG
                If Not fOld Is fDrw Then fOld.Dispose()
                fOld = fDrw
                If ASet.f26_Gray Then fDrw = Grund.Image_GrayScale(fDrw)
                If Not fOld Is fDrw Then fOld.Dispose()

                ' The photo prints at half its pixel size in millimetres, e.g. 400 x 300 px gives
                ' fX = 53, fY = 40.
                fX = CInt((fDrw.Width * C_mm) / 2)
                fY = CInt((fDrw.Height * C_mm) / 2)
            End If
            '####################################################################################
            Dim LA As Integer = 0
            Dim RowW As Integer = 0 'Breite Zeile 2
            Dim kT As Integer = 0
            ' Measures every row of the record, including rows printed on an earlier page, so RowW
            ' and the row heights are the same on each page the record spans.
            For LA = 1 To LAnz  'List
                '#####################################################################
                'Text Hight Bestimmten >> XX.Col
                Select Case ListTab(LA).Art
                    Case 100
                        ' When names are off, the header row's size is not re-measured here.
                        If ASet.f26_Data Then ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row1, FontDatName)
                    Case 150, 160
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row1, FontStrasse)
                    Case 200
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row1, FontDatInfo)
                    Case 1
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row1, FontRegular)
                    Case 2
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row2, FontRegular)

                        If ListTab(LA).Art = 2 Then
                            ' RowW becomes the widest non-empty Row2 plus 5 mm, e.g. 30.4 mm gives
                            ' CInt(30.4) + 5 = 35.
                            If Not ListTab(LA).Row2 = "" Then
                                If RowW < CInt(ListTab(LA).Col.Width) + 5 Then RowW = CInt(ListTab(LA).Col.Width) + 5
                            End If
                        End If
                    Case 3
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row3, FontRegular)
                    Case 4
                        ListTab(LA).Col = e.Graphics.MeasureString(ListTab(LA).Row1, FontRegular)

                End Select
                '#####################################################################
            Next
            ' kT marks the record's top edge, so the photo adjustment after the row loop can
            ' compare it with the text height.
            kT = PageTop
            '#################################################################################################
            Dim ifd As Boolean = False
            ' Starts at the stored row when this page continues a record.
            For LA = PageLAnzIL To LAnz
                PageLeft = PageMarginLeft
                ' The row plus 4 mm must end above the footer; otherwise the current record and
                ' row become the resume point, and that row is drawn first on the next page.
                If PageTop + ListTab(LA).Col.Height + 4.0! > (PageSZ.Height - PageMarginButtom) Then  '+ 4 -> mehr Platz vor Linie
                    'Page = End
                    e.HasMorePages = True
                    PageDataID = IL    'Datensatz ID merken
                    PageLAnzIL = LA
                    PageNew = True
                    PageLAnzNN = True
                    Exit For
                End If
                '#################################################################################################
                'Linie oben und Zwischen Zeilen
                If ASet.f26_Data Then R += 1
                If ASet.f26_Grp Then R += 1
                If ASet.f26_Links Then R += 1
                If ASet.f26_Bank Then R += 1
                If ASet.f26_Bem Then R += 1
                If ASet.f26_Foto Then R += 1
                If ASet.f26_Office Then R += 1
                If ASet.f26_Other Then R += 1
                If ASet.f26_Privat Then R += 1
                If ASet.f26_ZA Then R += 1
                If ASet.f26_ZB Then R += 1
                If ASet.f26_ZC Then R += 1
                ' Only on a page that continues a record past its first row: an icon and the
                ' record name are printed once, then NewPage is cleared.
                If NewPage And PageLAnzIL > 1 And R > 0 Then
                    PageLeft = PageMarginLeft
                    Dim ImgStaMerkUp As Image = My.Resources.null_16_kreuz
                    e.Graphics.DrawImage(ImgStaMerkUp, New Rectangle(PageLeft, PageTop, CInt(ImgStaMerkUp.Width * C_mm), CInt(ImgStaMerkUp.Height * C_mm)))
                    e.Graphics.DrawString(DataP(IL).BEZ, FontSmal, Brushes.Black, New Point(CInt(PageLeft + (ImgStaMerkUp.Width * C_mm)), PageTop))
                    PageTop += CInt(e.Graphics.MeasureString(DataP(IL).BEZ, FontSmal).Height + (C_mm * 4))
                    NewPage = False
                End If
                '#################################################################################################
                Select Case ListTab(LA).Art
                    Case 100
                        ' A header also needs room for the photo height plus 4 mm, so a header
                        ' that would cut off its photo moves to the next page whole.
                        If PageTop + fY + 4 > PageSZ.Height - PageMarginButtom Then     'Foto determination
                            'Page = End
                            e.HasMorePages = True
                            PageDataID = IL    'Datensatz ID merken
                            PageLAnzIL = LA
                            PageNew = True
                            PageLAnzNN = True
                            Exit For
                        End If
                        ' Adds CInt(0.792) = 1 mm above a header that is not the first row drawn
                        ' on this page, or one at index 0.
                        If LA > 0 And LA > PageLAnzIL Then PageTop += CInt((C_mm * 3))
                        If LA = 0 Then PageTop += CInt((C_mm * 3))

                        ' The status text selects a Grund colour for a bar 0.792 mm high; an
                        ' unmatched status draws no bar but still the line. The advance is
                        ' CInt(1.584) = 2 mm here, against 1 mm without a bar.
                        If ASet.f26_Sta And PageGray = False Then
                            Select Case DataP(IL).STA
                                Case "Rot"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Red), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Gelb"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Yellow), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Grün"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Green), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Orange"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Orange), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Violett"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Violett), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Blau"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Blau), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Eisblau"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Eisblau), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                                Case "Beige"
                                    e.Graphics.FillRectangle(New SolidBrush(Grund.STA_Beige), PageMarginLeft, PageTop, PageSZ.Width - PageMarginLeft, C_mm * 3)
                            End Select
                            e.Graphics.DrawLine(New Pen(Brushes.Silver, C_mm), New Point(PageMarginLeft, PageTop), New Point(PageSZ.Width, PageTop)) 'CHK -SonderFarben-
                            PageTop += CInt(C_mm * 6)
                        Else
                            e.Graphics.DrawLine(New Pen(Brushes.Silver, C_mm), New Point(PageMarginLeft, PageTop), New Point(PageSZ.Width, PageTop)) 'CHK -SonderFarben-
                            PageTop += CInt(C_mm * 3)
                        End If

                        If ASet.f26_Data Then
                            PageLeft = PageMarginLeft
                            e.Graphics.DrawString(DataP(IL).BEZ, FontDatName, Brushes.Black, New Point(PageLeft, PageTop))
                            ' A running record number is centred only when there is more than one
                            ' record.
                            If DatAnz > 1 Then
                                Dim FontNR As New Font("MS Sans Serif", 8.25, FontStyle.Regular)
                                Dim nrSZ As SizeF = e.Graphics.MeasureString(IL.ToString, FontNR)
                                e.Graphics.DrawString(IL.ToString, FontNR, Brushes.Black, New Point(PageSZ.Width / 2 - (nrSZ.Width / 2), PageTop))
                                FontNR.Dispose()
                            End If
                        End If

                        'FOTO
                        If Not DataP(IL).FotoBytes Is Nothing And ASet.f26_Foto Then
                            ifd = True
                            e.Graphics.DrawImage(fDrw, New Rectangle(PageSZ.Width - fX, PageTop, fX, fY))
                        End If

                    Case 150    'Ort
                        PageLeft = PageMarginLeft

                        e.Graphics.DrawString(ListTab(LA).Row1, FontStrasse, Brushes.Black, New Point(PageLeft, PageTop))
                    Case 160    'PF
                        PageLeft = PageMarginLeft

                        e.Graphics.DrawString(ListTab(LA).Row1, FontRegular, Brushes.Gray, New Point(PageLeft, PageTop))
                    Case 200    'Strasse
                        PageLeft = PageMarginLeft

                        e.Graphics.DrawString(ListTab(LA).Row1, FontDatInfo, Brushes.Black, New Point(PageLeft, PageTop))
                    Case 1      'Short
                        PageLeft = PageMarginLeft

                        e.Graphics.DrawString(ListTab(LA).Row1, FontRegular, Brushes.Gray, New Point(PageLeft, PageTop))
                    Case 2      'Two Rows
                        ' Two columns, e.g. margin 20 and RowW 35: Row2 at 25 mm and Row3 at 60
                        ' mm, so Row3 lines up across all rows of the record.
                        PageLeft = PageMarginLeft + 5   'left 2
                        e.Graphics.DrawString(ListTab(LA).Row2, FontRegular, Brushes.Black, New Point(PageLeft, PageTop))
                        PageLeft = RowW + PageMarginLeft + 5 'left 2
                        e.Graphics.DrawString(ListTab(LA).Row3, FontRegular, Brushes.Black, New Point(PageLeft, PageTop))
                    Case 3      'Two Row 2
                        ' Uses the same second column as Art 2, so a lone Row3 lines up under the
                        ' Row3 values above it.
                        PageLeft = RowW + PageMarginLeft + 5 'left 3

                        e.Graphics.DrawString(ListTab(LA).Row3, FontRegular, Brushes.Black, New Point(PageLeft, PageTop))
                    Case 4      'OS 
                        PageLeft = PageMarginLeft + 5   'left 2

                        e.Graphics.DrawString(ListTab(LA).Row1, FontRegular, Brushes.Black, New Point(PageLeft, PageTop))

                End Select

                ' Each drawn row advances by the height from the measuring pass, so the overflow
                ' check and the layout agree.
                PageTop += CInt(ListTab(LA).Col.Height)
            Next
            '#################################################################################################################
            'Move Act Page TOP - IF Foto above Text
            If ASet.f26_Foto And ifd Then
                Dim max As Integer = PageTop - kT
                If max < fY + 2 Then
                    PageTop += fY - max + 2
                End If
            End If

            '#################################################################################################################

            If Not fDrw Is Nothing Then fDrw.Dispose()
            ' After a break the record loop stops; the next PrintPage call resumes from PageDataID
            ' and PageLAnzIL.
            If PageNew Then
                If ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_print_page, AudioPlayMode.Background)
                Exit For
            Else
                ' The record finished on this page, so the next record starts its row loop at
                ' index 0.
                PageLAnzIL = 0
                If IL = DatAnz Then
                    ' PageIDx keeps the total for the footer's "von" text on later renders.
                    PageIDx = PageID
                    e.HasMorePages = False
                    ToolPrint_PageAll.Text = "von " & PageID
                    ToolPrint_Settings.Visible = True
                    ToolPrintCO_Page.Items.Clear()
                    ToolPrintCO_Printer.Visible = True
                    ToolPrint_Zoom.Visible = True
                    ToolPrint_ZoomSplit.Visible = True
                    ToolPrint_Size.Visible = True

                    ' For a single page, the page buttons are hidden and the combo box gets one
                    ' entry.
                    If PageID = 1 Then
                        ToolPrint_Page1.Visible = False
                        ToolPrint_Page2.Visible = False
                        ToolPrint_Page3.Visible = False
                        NoComboBox = True
                        ToolPrintCO_Page.Items.Add("Seite 1")
                        ToolPrintCO_Page.Text = "Seite 1"
                        ToolPrint_PageAll.Visible = False
                        ToolPrintCO_Page.Visible = True
                        NoComboBox = False
                        ToolPrint_Page_Plus.DisplayStyle = ToolStripItemDisplayStyle.Text
                        ToolPrint_Page_Plus.Visible = True
                        ToolPrint_Page_Minus.Visible = False
                    Else
                        ToolPrint_Page1.Visible = True
                        ToolPrintCO_Page.Visible = True
                        ToolPrint_Page_Plus.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                        ToolPrint_Page_Plus.Visible = True
                        ToolPrint_Page_Minus.Visible = True
                        ToolPrint_PageAll.Visible = True
                        If PageID >= 2 Then
                            ' NoComboBox is True only while the combo box is filled and its text
                            ' is set. Page buttons 2, 3 and 4 appear from 2, 4 and 6 pages.
                            NoComboBox = True
                            ToolPrintCO_Page.Items.Clear()
                            For i = 1 To PageID
                                ToolPrintCO_Page.Items.Add("Seite " & i)
                            Next
                            ToolPrintCO_Page.Text = "Seite 1"
                            NoComboBox = False
                            ToolPrint_Page2.Visible = True
                        Else
                            ToolPrint_Page2.Visible = False
                        End If
                        If PageID >= 4 Then
                            ToolPrint_Page3.Visible = True
                        Else
                            ToolPrint_Page3.Visible = False
                        End If
                        If PageID >= 6 Then
                            ToolPrint_Page4.Visible = True
                        Else
                            ToolPrint_Page4.Visible = False
                        End If

                    End If

                    If ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_print_page, AudioPlayMode.Background)
                    Exit For
                Else
                    ' Cancel is checked only between records that both finished on this page.
                    If e.Cancel Then
                        PrintCancel = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' After each page the preview returns to automatic zoom.
        ToolPrint_Zoom.Text = "Zoom Auto"
        PrintCon.AutoZoom = True
        Zoom = 0
        CheckZoom_Print()

        ' A cancel stops further pages and calls Print_Close.
        If PrintCancel Then
            e.HasMorePages = False
            Print_Close()
        End If

        ' These fonts are released here; the watermark font was released after use.
        Zins1.Dispose()
        CR_Font.Dispose()
        FontDatName.Dispose()
        FontStrasse.Dispose()
        FontDatInfo.Dispose()
        FontRegular.Dispose()
        FontSmal.Dispose()
        ' Turns error trapping off again before the handler returns.
        On Error GoTo 0
    End Sub

End Class
