' Intern_Print builds a print preview of address records. Depending on the mode, it may first show
' a dialog that decides whether to go on. It then copies the records to print into DataP and
' switches the form into a full-window preview layout. Next it picks the printer and measures the
' printable page in millimetres, then attaches PrintDoc to the preview control. Form-level
' counters and flags such as PageID, DatAnz, PrintCancel, PageGray, InWork and PrintON are reset
' or set before the document is attached.
Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Win32 GetDeviceCaps index for horizontal dots per inch, used to turn the physical X offset
  ''' from device pixels into millimetres.
  ''' </summary>
  Private Const LOGPIXELSX As Integer = 88

  ''' <summary>
  ''' Modes 1 and 3 go straight to the preview. Mode 2 shows Form4 and goes on only if ANT4 is set.
  ''' Mode 6 shows Form26 in multi mode and goes on only if Form26OK is set. Any other value only
  ''' resets the cursor.
  ''' </summary>
  Public Sub Intern_Print(ByVal OnePrintData As Integer)
    Dim ch As Boolean
    Dim Ix As Integer
    Dim Sx, Sz As Integer
    Dim DC As Drawing.Graphics
    Dim DCA As IntPtr
    ' Any failing statement, for example a printer query, is skipped and the next one runs; this
    ' lasts until the end of the method.
    On Error Resume Next
    ' Assigning Nothing to a Boolean gives False, so unlisted modes build no preview.
    ch = Nothing
    Select Case OnePrintData
      Case 1, 3
        ch = True
      Case 2
        Cursor = Cursors.WaitCursor
        Form4View = False
        Form4Export = 10
        Form4.ShowDialog()
        Form4 = Nothing
        If ANT4 Then
          ch = True
        End If
      Case 6
        Cursor = Cursors.WaitCursor
        Form26Multi = True
        Form26.ShowDialog()
        Form26 = Nothing
        If Form26OK Then
          ch = True
        End If
    End Select
    ' The wait cursor stays only when a preview will be built; it is reset at the end of that
    ' branch.
    If Not ch Then Cursor = Cursors.Default
    Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod.Name & " - " & OnePrintData)
    Debug.Print(" |PrintListGrpAll - " & PrintListGrpAll)
    Debug.Print(" |Form26OK -        " & Form26OK)
    Debug.Print(" |Form26Multi -     " & Form26Multi)

    If ch Then
      InWork = True
      Cursor = Cursors.WaitCursor
      PrintCon.Cursor = Cursors.WaitCursor
      PrintCon.Document = Nothing
      PageID = 0
      PageIDx = 0
      PageDataID = 1
      PageLAnzIL = 1
      Zoom = 1
      PrintCancel = False
      PageGray = False
      DatAnz = 0
      ' Slot 0 is left unused, and records are stored at 1 to DatAnz.
      ReDim DataP(DatAnz)
      ' Either every entry of ListGrpAll in list order, using each item's Tag as the DATA index,
      ' or every DATA entry from 1 to DataSumme whose MARK is set.
      If PrintListGrpAll Then
        Ix = ListGrpAll.Items.Count - 1
        For x As Integer = 0 To Ix
          DatAnz += 1 : ReDim Preserve DataP(DatAnz)
          DataP(DatAnz) = DATA(CInt(ListGrpAll.Items(x).Tag))
        Next x
      Else
        Sz = DataSumme
        For x As Integer = 1 To Sz
          If DATA(x).MARK Then
            DatAnz += 1 : ReDim Preserve DataP(DatAnz)
            DataP(DatAnz) = DATA(x)
          End If
        Next x
      End If
      ' Array.Sort with a key array reorders DataP by Nachname. The empty key in slot 0 sorts
      ' first, so DataP(0) stays in place.
      If DatAnz > 1 And Not ASet.f26_Sort Then
        Dim ps1(DatAnz) As String
        Sz = DatAnz
        For x As Integer = 1 To Sz
          ps1(x) = DataP(x).Nachname
        Next x
        Array.Sort(ps1, DataP)
      End If

      PanelPrint.Left = 0 : PanelPrint.Top = 0
      PanelPrint.Width = ClientSize.Width : PanelPrint.Height = ClientSize.Height
      PanelPrint.Visible = True : PanelPrint.Dock = DockStyle.Fill
      ' The original title is saved only once, so a repeated call does not store the preview title
      ' as the original.
      If MerkPrintTitle = "" Then MerkPrintTitle = Text
      Text = "Adress Little - Druckvorschau"
      ToolPrint_PageAll.Text = ""
      ToolPrint_Zoom.Text = "Zoom 100%" : CheckZoom_Print()
      ToolPrintCO_Page.Visible = False
      ToolPrint_Page_Plus.Visible = False
      ToolPrint_PageAll.Visible = False
      ToolPrint_Page1.Visible = False
      ToolPrint_Page2.Visible = False
      ToolPrint_Page3.Visible = False
      ToolPrint_Page4.Visible = False
      ToolPrint_Settings.Visible = False
      ToolPrint_Page_Minus.Visible = False
      ToolPrint_Page_Plus.Visible = False
      ToolPrint_PageAll.Visible = False
      ToolPrintCO_Printer.Visible = False
      ToolPrint_Zoom.Visible = False
      ToolPrint_ZoomSplit.Visible = False
      ToolPrint_Size.Visible = False
      ToolPrint_OK.Visible = False
      ToolPrint_ESC.Visible = False
      Split1.Visible = False : Split2.Visible = False
      PanelCal.Visible = False : PanelColor.Visible = False
      Kurz.Visible = False : DMenu.Visible = False
      PanelPrint.Visible = True
      Status_PanelInfo("Druckvorschau erstellen ...", 0)
      Status_SetInfo("", "")
      Threading.Thread.Sleep(50)
      PrintPri.PrinterSettings.Copies = CShort(1)
      PrintCon.Zoom = 1
      PrintCon.AutoZoom = False
      PrintCon.Columns = 1
      PrintCon.Rows = 1
      PrintCon.StartPage = 0
      PrintCon.UseAntiAlias = ASet.f26_Alias
      NoComboBox = True
      ToolPrintCO_Printer.Items.Clear()
      For Each p As String In Drawing.Printing.PrinterSettings.InstalledPrinters
        ToolPrintCO_Printer.Items.Add(p)
      Next p
      ' Sx holds the 1-based position of the stored printer among installed ones. A value of 0
      ' means none is stored or it is not installed, and the PrintDoc's current printer is used
      ' instead.
      If ASet.f1_Printer <> "" And Not ASet.f1_Printer Is Nothing Then
        For Ix = 0 To ToolPrintCO_Printer.Items.Count - 1
          If ASet.f1_Printer = ToolPrintCO_Printer.Items(Ix).ToString Then
            Sx = Ix + 1
            Exit For
          End If
        Next Ix
      Else
        Sx = 0
      End If
      If Sx > 0 Then
        ToolPrintCO_Printer.Text = ASet.f1_Printer
      Else
        ToolPrintCO_Printer.Text = PrintDoc.PrinterSettings.PrinterName
      End If
      ASet.f1_Printer = ToolPrintCO_Printer.Text
      NoComboBox = False
      PrintDoc.DocumentName = Environment.UserName.ToString.ToUpper & " mit Adress Little"
      PrintDoc.DefaultPageSettings.Landscape = False
      PrintDoc.DefaultPageSettings.Margins.Left = 0
      PrintDoc.DefaultPageSettings.Margins.Top = 0
      PrintDoc.DefaultPageSettings.Margins.Right = 0
      PrintDoc.DefaultPageSettings.Margins.Bottom = 0
      PrintDoc.PrinterSettings.PrinterName = ASet.f1_Printer
      PrinterDefault = ASet.f1_Printer
      PrintDoc.PrinterSettings.DefaultPageSettings.Landscape = False
      If ASet.f26_Gray Then
        PrintDoc.DefaultPageSettings.Color = False
        PageGray = True
      Else
        PrintDoc.DefaultPageSettings.Color = True
        PageGray = False
      End If

      DC = PrintDoc.PrinterSettings.CreateMeasurementGraphics
      DCA = DC.GetHdc
      ' The offset in device pixels times 25.4 over dots per inch gives millimetres: 100 pixels at
      ' 600 dpi gives 4.23, which rounds to 4 mm. HORZSIZE and VERTSIZE already return
      ' millimetres.
      PageSZ.Left = CInt(Win32Api.GetDeviceCaps(DCA, PHYSICALOFFSETX) * 25.4 / Win32Api.GetDeviceCaps(DCA, LOGPIXELSX))
      PageSZ.Top = CInt(Win32Api.GetDeviceCaps(DCA, PHYSICALOFFSETY) * 25.4 / Win32Api.GetDeviceCaps(DCA, LOGPIXELSY))
      PageSZ.Width = Win32Api.GetDeviceCaps(DCA, HORZSIZE)
      PageSZ.Height = Win32Api.GetDeviceCaps(DCA, VERTSIZE)
      DC.ReleaseHdc(DCA)
      DC.Dispose()
      ' PageSO keeps the unadjusted measurements, which are shown in ToolPrint_Size.
      PageSO = PageSZ
      ' A device reporting almost no offset gets a 2 mm margin on every side: 0, 0, 210, 297
      ' becomes 2, 2, 206, 293.
      If PageSZ.Left < 2 And PageSZ.Top < 2 Then
        PageSZ.Left += 2 : PageSZ.Top += 2 : PageSZ.Width -= 4 : PageSZ.Height -= 4
      End If
      ToolPrint_Size.Text = PageSO.Width & " x " & PageSO.Height & " mm"
      PrintON = True
      PanelPrint.BringToFront()
      ' Document was cleared at the start and is set only after all page settings, so the preview
      ' is drawn with them; InvalidatePreview makes an open preview draw its pages anew.
      PrintCon.Document = PrintDoc : PrintCon.InvalidatePreview()
      ' Only OK and ESC are shown again; the other toolbar items hidden above stay hidden.
      ToolPrint_OK.Visible = True
      ToolPrint_ESC.Visible = True
      Cursor = Cursors.Default
      PrintCon.Cursor = Cursors.Default
    End If
    On Error GoTo 0
  End Sub

End Class
