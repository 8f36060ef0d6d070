' Applies the form's light or dark color scheme, chosen by ASet.f1_DarkMode, to panels, lists,
' tool strips, context menus and their items. Set_Color first stores an eight-entry palette in
' ASet.f7_Color0 through f7_Color7. It then builds one shared color table for the tool-strip
' renderers. The section after the mode branch paints most controls from that palette, so the
' palette assignments must run first. The write-protection flag Schreibschutz is checked before
' anything else, and the routine ends by filling a default accent color, caching export icons in
' form fields, and calling ContextG_ViewSet, Set_SplitterColor_WhiteOrDark and CoFilter_Color.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repaints every themed control in one pass. Each property is assigned outright rather than
    ''' toggled, so calling it again with unchanged settings gives the same look, and switching
    ''' modes overwrites every color this method touches.
    ''' </summary>
    Private Sub Set_Color()
        ' Write protection takes precedence over the mode. With Schreibschutz set, PanelWriteOnly
        ' and LabelNet turn dark orange with white text. Otherwise only PanelWriteOnly is
        ' assigned: grey 70,70,70 in dark mode, Gainsboro in light mode.
        If Schreibschutz = True Then
            PanelWriteOnly.BackColor = Color.DarkOrange
            LabelNet.BackColor = Color.DarkOrange
            LabelNet.ForeColor = Color.White
        Else
            If ASet.f1_DarkMode = True Then
                PanelWriteOnly.BackColor = Color.FromArgb(70, 70, 70)
            Else
                PanelWriteOnly.BackColor = Color.Gainsboro
            End If
        End If

        'BACKCOLOR -------------------------------------------------------------------
        If ASet.f1_DarkMode = True Then
            ' Dark branch: the form background is 38,38,38, the same value stored as palette entry
            ' 0 just below, so controls later painted from f7_Color0 match the form itself.
            BackColor = Color.FromArgb(38, 38, 38)
            'gemerke
            ASet.f7_Color0 = Color.FromArgb(38, 38, 38)
            ASet.f7_Color1 = Color.White
            ASet.f7_Color2 = Color.White
            ASet.f7_Color3 = Color.FromArgb(51, 51, 51)
            ASet.f7_Color4 = Color.FromArgb(128, 128, 128)
            ASet.f7_Color5 = Color.White
            ASet.f7_Color6 = Color.FromArgb(51, 51, 51)
            ASet.f7_Color7 = Color.Orange
            ' One ContextDColorTable instance is shared by every dark renderer created below, so
            ' all these strips and menus draw from the same colors. UseSystemColors set to False
            ' makes the table's own colors apply instead of the Windows system colors.
            SetContextDColor = New ContextDColorTable With {.UseSystemColors = False}
            ContextFSize.Renderer = New TSRendererD(SetContextDColor)
            ToolV.Renderer = New TSRendererD(SetContextDColor)
            DMenu.Renderer = New TSRendererD(SetContextDColor)
            BMenu.Renderer = New TSRendererD(SetContextDColor)
            XMenu.Renderer = New TSRendererD(SetContextDColor)
            ContextG.Renderer = New TSRendererD(SetContextDColor)
            ContextZ.Renderer = New TSRendererD(SetContextDColor)
            ContextS.Renderer = New TSRendererD(SetContextDColor)
            ContextP.Renderer = New TSRendererD(SetContextDColor)
            ContextL.Renderer = New TSRendererD(SetContextDColor)
            Cont_Fav.Renderer = New TSRendererD(SetContextDColor)
            SymbolBlatt.Renderer = New TSRendererD(SetContextDColor)
            Symbol.Renderer = New TSRendererD(SetContextDColor)
            SymbolCal.Renderer = New TSRendererD(SetContextDColor)
            ContextCCal.Renderer = New TSRendererD(SetContextDColor)
            Kurz.Renderer = New TSRendererD(SetContextDColor)
            ContextC.Renderer = New TSRendererD(SetContextDColor)
            ToolPrint.Renderer = New TSRendererD(SetContextDColor)
            ToolV.Renderer = New TSRendererD(SetContextDColor)
            ' Trees and lists get near-black 10,10,10, darker than the 38,38,38 form background,
            ' with white text.
            TreeView1.BackColor = Color.FromArgb(10, 10, 10)
            TreeView1.ForeColor = Color.White
            ' Filter and sort indicators use orange tones in dark mode and dark red in light mode,
            ' so they differ from the normal text color in either scheme.
            ToolV_BezOnFilter.ForeColor = Color.DarkOrange
            GrpBezSort.ForeColor = Color.Orange
            DMenu.BackColor = Color.FromArgb(51, 51, 51)
            DMenu.ForeColor = Color.FromArgb(192, 192, 192)
            ' f7_Color3 was assigned above, so the view toolbar and its buttons get 51,51,51.
            ' Moving these lines above the palette block would pick up the previously stored value
            ' instead.
            ToolV.BackColor = ASet.f7_Color3
            ToolV.ForeColor = Color.FromArgb(192, 192, 192)
            ToolV_FotoSize.BackColor = ASet.f7_Color3
            ToolV_FotoSize.ForeColor = Color.FromArgb(192, 192, 192)
            ToolV_View_LargeIcon.BackColor = ASet.f7_Color3
            ToolV_View_LargeIcon.ForeColor = Color.FromArgb(192, 192, 192)
            ToolV_View_Liste.BackColor = ASet.f7_Color3
            ToolV_View_Liste.ForeColor = Color.FromArgb(192, 192, 192)
            ToolV_View_Details.BackColor = ASet.f7_Color3
            ToolV_View_Details.ForeColor = Color.FromArgb(192, 192, 192)
            Mark.BackColor = Color.WhiteSmoke
            MarkBem.BackColor = Color.WhiteSmoke
            PanelTaste.BackColor = Color.FromArgb(38, 38, 38)
            PanelTaste.ForeColor = Color.White
            PanelKurz.BackColor = Color.FromArgb(38, 38, 38)
            ListKurz.BackColor = Color.FromArgb(10, 10, 10)
            ListKurz.ForeColor = Color.White
            TreeLnk.BackColor = Color.FromArgb(10, 10, 10)
            TreeLnk.ForeColor = Color.White
            ' The printer and page combo boxes read palette entries 0 and 1, which here are
            ' background 38,38,38 with white text.
            ToolPrintCO_Printer.BackColor = ASet.f7_Color0
            ToolPrintCO_Printer.ForeColor = ASet.f7_Color1
            ToolPrintCO_Page.BackColor = ASet.f7_Color0
            ToolPrintCO_Page.ForeColor = ASet.f7_Color1
            PrintCon.BackColor = Color.FromArgb(38, 38, 38)
            PanelPrint.BackColor = Color.FromArgb(38, 38, 38)
            ListCal.BackColor = Color.FromArgb(38, 38, 38)
            PanelCal.BackColor = Color.Black
            PanelLab.BackColor = Color.FromArgb(51, 51, 51)
            PanelLab.ForeColor = Color.Gainsboro
            ' Icons are chosen per mode, and each image assigned below has a counterpart resource
            ' assigned in the light branch.
            Menu_History.Image = My.Resources.history
            SymbolCal_T.ForeColor = Color.LightGray
            SymbolCal_F.ForeColor = Color.LightGray
            SymbolCal_G.ForeColor = Color.LightGray
            SymbolGrpPrint.Image = My.Resources.print_16
            Menu_Print.Image = My.Resources.print_16
            Menu_GRP_Print.Image = My.Resources.print_16
            ContextG_GRP_Print.Image = My.Resources.print_16
            XMenu_Print.Image = My.Resources.print_16
            BMenu_Print.Image = My.Resources.print_16
            SymbolBlatt_Print.Image = My.Resources.print_16
            XMenu_Delete_Trash.Image = My.Resources.trash_del_dark

            PicL.BackColor = Color.FromArgb(70, 70, 70)
            PanelLogo_Pic.Image = My.Resources.logod
            PanelLogo_Pic.BackColor = Color.FromArgb(102, 102, 102)
            PanelLogo.BackColor = Color.Black
            PanelColor.BackgroundImage = My.Resources.pColor_10d
            PanelA.BackColor = Color.FromArgb(70, 70, 70)
            PanelB.BackColor = Color.FromArgb(70, 70, 70)
            ' SymbolBlatt and Symbol copy their panel's background, so PanelA and PanelB must be
            ' colored first. In this branch both come out 70,70,70.
            SymbolBlatt.BackColor = PanelB.BackColor
            SymbolBlatt.ForeColor = Color.White
            Symbol.BackColor = PanelA.BackColor
            Symbol.ForeColor = Color.White
            Kurz.BackColor = ASet.f7_Color3
            Kurz.ForeColor = ASet.f7_Color2
            PanelLab.BackColor = Color.FromArgb(51, 51, 51)
            PanelLab.ForeColor = Color.Gainsboro
            SymbolCal.BackColor = Color.FromArgb(51, 51, 51)
            SymbolCal.ForeColor = Color.Gainsboro
            LabCalNameTop.ForeColor = Color.Gainsboro
            LabCalNameTopSize.ForeColor = Color.Gainsboro
        Else
            ' The light branch mirrors the dark one: white form, black text, 229,229,229 for
            ' palette entry 3 and pure blue 0,0,255 for entry 7.
            BackColor = Color.White
            'gemerke
            ASet.f7_Color0 = Color.White
            ASet.f7_Color1 = Color.Black
            ASet.f7_Color2 = Color.Black
            ASet.f7_Color3 = Color.FromArgb(229, 229, 229)
            ASet.f7_Color4 = Color.FromArgb(128, 128, 128)
            ASet.f7_Color5 = Color.Black
            ASet.f7_Color6 = Color.FromArgb(128, 128, 128)
            ASet.f7_Color7 = Color.FromArgb(0, 0, 255)
            ' Same pattern as the dark branch, using the light color table with TSRendererB. All
            ' listed strips and menus share the one table instance.
            SetContextBColor = New ContextBColorTable With {.UseSystemColors = False}
            DMenu.Renderer = New TSRendererB(SetContextBColor)
            BMenu.Renderer = New TSRendererB(SetContextBColor)
            XMenu.Renderer = New TSRendererB(SetContextBColor)
            ContextG.Renderer = New TSRendererB(SetContextBColor)
            ContextZ.Renderer = New TSRendererB(SetContextBColor)
            ContextS.Renderer = New TSRendererB(SetContextBColor)
            ContextP.Renderer = New TSRendererB(SetContextBColor)
            ContextL.Renderer = New TSRendererB(SetContextBColor)
            Cont_Fav.Renderer = New TSRendererB(SetContextBColor)
            SymbolBlatt.Renderer = New TSRendererB(SetContextBColor)
            Symbol.Renderer = New TSRendererB(SetContextBColor)
            SymbolCal.Renderer = New TSRendererB(SetContextBColor)
            ContextCCal.Renderer = New TSRendererB(SetContextBColor)
            Kurz.Renderer = New TSRendererB(SetContextBColor)
            ContextC.Renderer = New TSRendererB(SetContextBColor)
            ToolPrint.Renderer = New TSRendererB(SetContextBColor)
            ToolV.Renderer = New TSRendererB(SetContextBColor)

            ContextFSize.Renderer = New TSRendererB(SetContextBColor)
            ' Here TreeView1, DMenu and the view toolbar take palette entries 0 and 1 directly,
            ' giving a white background with black text.
            TreeView1.BackColor = ASet.f7_Color0
            TreeView1.ForeColor = ASet.f7_Color1
            ToolV_BezOnFilter.ForeColor = Color.DarkRed
            GrpBezSort.ForeColor = Color.DarkRed
            DMenu.BackColor = ASet.f7_Color0
            DMenu.ForeColor = ASet.f7_Color1
            ToolV.BackColor = ASet.f7_Color0
            ToolV.ForeColor = ASet.f7_Color1
            ToolV_FotoSize.BackColor = ASet.f7_Color0
            ToolV_FotoSize.ForeColor = ASet.f7_Color1
            ToolV_View_LargeIcon.BackColor = ASet.f7_Color0
            ToolV_View_LargeIcon.ForeColor = ASet.f7_Color1
            ToolV_View_Liste.BackColor = ASet.f7_Color0
            ToolV_View_Liste.ForeColor = ASet.f7_Color1
            ToolV_View_Details.BackColor = ASet.f7_Color0
            ToolV_View_Details.ForeColor = ASet.f7_Color1
            Menu_Save.Image = My.Resources.save_white
            SymbolSave.Image = My.Resources.save_white
            XMenu_Save.Image = My.Resources.save_white
            Mark.BackColor = Color.Gray
            MarkBem.BackColor = Color.Gray
            PanelTaste.BackColor = Color.Silver
            PanelTaste.ForeColor = Color.Black
            PanelKurz.BackColor = Color.DarkGray
            ListKurz.BackColor = Color.WhiteSmoke
            ListKurz.ForeColor = Color.Black
            TreeLnk.BackColor = Color.WhiteSmoke
            TreeLnk.ForeColor = Color.Black
            ToolPrintCO_Printer.BackColor = Color.White
            ToolPrintCO_Printer.ForeColor = ASet.f7_Color1
            ToolPrintCO_Page.BackColor = Color.White
            ToolPrintCO_Page.ForeColor = ASet.f7_Color1
            PrintCon.BackColor = Color.WhiteSmoke
            PanelPrint.BackColor = Color.WhiteSmoke
            ListCal.BackColor = Color.White
            PanelCal.BackColor = Color.White
            Menu_History.Image = My.Resources.history2
            SymbolCal_T.ForeColor = Color.DimGray
            SymbolCal_F.ForeColor = Color.DimGray
            SymbolCal_G.ForeColor = Color.DimGray
            SymbolGrpPrint.Image = My.Resources.print_16_white
            Menu_Print.Image = My.Resources.print_16_white
            Menu_GRP_Print.Image = My.Resources.print_16_white
            ContextG_GRP_Print.Image = My.Resources.print_16_white
            XMenu_Print.Image = My.Resources.print_16_white
            BMenu_Print.Image = My.Resources.print_16_white
            SymbolBlatt_Print.Image = My.Resources.print_16_white
            XMenu_Delete_Trash.Image = My.Resources.trash_del_white

            ' Logo, color-swatch background and side panels switch to the light resources and
            ' WhiteSmoke. The symbol strips below again copy PanelA and PanelB, so those two must
            ' stay assigned first.
            PicL.BackColor = Color.WhiteSmoke
            PanelLogo_Pic.Image = My.Resources.logo
            PanelLogo_Pic.BackColor = Color.FromArgb(209, 209, 209)
            PanelLogo.BackColor = Color.White
            PanelColor.BackgroundImage = My.Resources.pColor_10w
            PanelA.BackColor = Color.WhiteSmoke
            PanelB.BackColor = Color.WhiteSmoke
            SymbolBlatt.BackColor = PanelB.BackColor
            SymbolBlatt.ForeColor = Color.Black
            Symbol.BackColor = PanelA.BackColor
            Symbol.ForeColor = Color.Black
            Kurz.BackColor = ASet.f7_Color3
            Kurz.ForeColor = ASet.f7_Color2
            PanelLab.BackColor = Color.WhiteSmoke
            PanelLab.ForeColor = Color.Gray
            SymbolCal.BackColor = Color.WhiteSmoke
            SymbolCal.ForeColor = Color.Black
            ' The calendar title labels get white text in light mode, while dark mode uses
            ' Gainsboro.
            LabCalNameTop.ForeColor = Color.White
            LabCalNameTopSize.ForeColor = Color.White
        End If

        ' From here on the code is shared by both modes and paints from the palette, so the result
        ' follows whichever branch ran above. ContextFSize and its four size items get background
        ' f7_Color0 and text f7_Color1.
        ContextFSize.BackColor = ASet.f7_Color0
        ContextFSize_Min.BackColor = ASet.f7_Color0
        ContextFSize_Min.ForeColor = ASet.f7_Color1
        ContextFSize_Def.BackColor = ASet.f7_Color0
        ContextFSize_Def.ForeColor = ASet.f7_Color1
        ContextFSize_Big.BackColor = ASet.f7_Color0
        ContextFSize_Big.ForeColor = ASet.f7_Color1
        ContextFSize_Max.BackColor = ASet.f7_Color0
        ContextFSize_Max.ForeColor = ASet.f7_Color1

        ' ToolPrint is set to pure black in dark mode instead of palette entry 0. The settings
        ' icons are also picked per mode here.
        If ASet.f1_DarkMode = True Then
            ToolPrint.BackColor = Color.Black
            ToolPrint.ForeColor = ASet.f7_Color1
            LabFilter.ForeColor = Color.DarkOrange
            SymbolSettings.Image = My.Resources.editopt_16d
            XMenu_Setting.Image = My.Resources.editopt_16d
            ContextC_CalSet.Image = My.Resources.editopt_16d
        Else
            ToolPrint.BackColor = ASet.f7_Color0
            ToolPrint.ForeColor = ASet.f7_Color1
            LabFilter.ForeColor = Color.DarkRed
            SymbolSettings.Image = My.Resources.editopt_16w
            XMenu_Setting.Image = My.Resources.editopt_16w
            ContextC_CalSet.Image = My.Resources.editopt_16w
        End If

        ' An empty ASet.f16_Color is replaced by 58,136,255 in string form through ColorToString
        ' and kept in ASet. The next line therefore always converts a non-empty string back with
        ' StringToColor for PanelColor.
        If ASet.f16_Color = "" Then
            ASet.f16_Color = ColorToString(Color.FromArgb(58, 136, 255))
        End If
        PanelColor.BackColor = StringToColor(ASet.f16_Color)
        ' FotoBox is set transparent, so it shows its parent's background in either mode.
        FotoBox.BackColor = Color.Transparent

        ' The grid, the two main menus and the context menus below are colored the same way in
        ' both modes, from entries 0 and 1.
        GSP.BackColor = ASet.f7_Color0

        BMenu.BackColor = ASet.f7_Color0
        BMenu.ForeColor = ASet.f7_Color1
        XMenu.BackColor = ASet.f7_Color0
        XMenu.ForeColor = ASet.f7_Color1
        ContextL.BackColor = ASet.f7_Color0
        ContextL.ForeColor = ASet.f7_Color1
        ContextG.BackColor = ASet.f7_Color0
        ContextG.ForeColor = ASet.f7_Color1
        ContextS.BackColor = ASet.f7_Color0
        ContextS.ForeColor = ASet.f7_Color1
        ContextZ.BackColor = ASet.f7_Color0
        ContextZ.ForeColor = ASet.f7_Color1
        ContextP.BackColor = ASet.f7_Color0
        ContextP.ForeColor = ASet.f7_Color1
        Cont_Fav.BackColor = ASet.f7_Color0
        Cont_Fav.ForeColor = ASet.f7_Color1

        'menu export
        Menu_ExportAd3.Image = My.Resources.f04_alrx24
        ' Set_IcoExportMenu is called with a sample file name and size 32 for the CSV and VCF
        ' entries. Each returned image is assigned by reference to the ContextC, XMenu and BMenu
        ' export items and also kept in Image_ExportCsv and Image_ExportVcf, so one image object
        ' serves them all.
        Menu_ExportCsv.Image = Set_IcoExportMenu("Test.csv", 32)
        ContextC_ExportCSV.Image = Menu_ExportCsv.Image
        Menu_ExportVcf.Image = Set_IcoExportMenu("Test.vcf", 32)
        XMenu_ExportCsv.Image = Menu_ExportCsv.Image
        XMenu_ExportVcf.Image = Menu_ExportVcf.Image
        ' BMenu_ADRX reuses the resource image just assigned to Menu_ExportAd3.
        BMenu_ADRX.Image = Menu_ExportAd3.Image
        BMenu_CSV.Image = Menu_ExportCsv.Image
        BMenu_VCard.Image = Menu_ExportVcf.Image
        Image_ExportCsv = Menu_ExportCsv.Image
        Image_ExportVcf = Menu_ExportVcf.Image

        ToolV_BezFilter.ForeColor = ASet.f7_Color1
        PanelALL.BackColor = ASet.f7_Color0
        PanelGRP.BackColor = ASet.f7_Color0
        PanelToolV.BackColor = ASet.f7_Color0
        GrpText.BackColor = ASet.f7_Color0
        GRPBez01.BackColor = ASet.f7_Color0
        GrpText.ForeColor = ASet.f7_Color1
        GRPBez01.ForeColor = ASet.f7_Color1
        ListFile.BackColor = ASet.f7_Color0
        TextAdress.ForeColor = ASet.f7_Color1
        TextAdress.BackColor = ASet.f7_Color0
        Status1.ForeColor = ASet.f7_Color1
        ' The status bar uses entry 3 as background: 51,51,51 in dark mode, 229,229,229 in light.
        Status1.BackColor = ASet.f7_Color3
        ' FotoYear does not follow the palette. It is grey with white text in dark mode and
        ' Gainsboro with black text in light mode.
        If ASet.f1_DarkMode = True Then
            FotoYear.BackColor = Color.Gray
            FotoYear.ForeColor = Color.White
        Else
            FotoYear.BackColor = Color.Gainsboro
            FotoYear.ForeColor = Color.Black
        End If
        InfoBox.ForeColor = ASet.f7_Color1
        InfoBox.BackColor = ASet.f7_Color0
        GrpText.ForeColor = ASet.f7_Color1
        ToolV_CoFilter.BackColor = ASet.f7_Color0
        ToolV_CoFilter.ForeColor = ASet.f7_Color1
        GrpBezSort.BackColor = ASet.f7_Color0
        GrpBezSort.ForeColor = ASet.f7_Color1
        ' KurzFind gets entry 0 (38,38,38) in dark mode and WhiteSmoke in light mode. Its grey
        ' text is the same in both modes.
        If ASet.f1_DarkMode = True Then
            KurzFind.BackColor = ASet.f7_Color0
        Else
            KurzFind.BackColor = Color.WhiteSmoke
        End If
        KurzFind.ForeColor = Color.Gray

        ' The XMenu export items are painted from the palette even though their images were set
        ' above.
        XMenu_ExportAd3.BackColor = ASet.f7_Color0
        XMenu_ExportCsv.BackColor = ASet.f7_Color0
        XMenu_ExportVcf.BackColor = ASet.f7_Color0
        XMenu_ExportAd3.ForeColor = ASet.f7_Color1
        XMenu_ExportCsv.ForeColor = ASet.f7_Color1
        XMenu_ExportVcf.ForeColor = ASet.f7_Color1

        ' Each ContextG item is given palette entries 0 and 1 explicitly, one at a time. This
        ' covers the color, status, default, sort, photo-size and view entries, and any new item
        ' added to ContextG needs the same two assignments to match.
        ContextG_STA_Color.BackColor = ASet.f7_Color0
        ContextG_STA_Color.ForeColor = ASet.f7_Color1

        ContextG_GRP_Neutral.BackColor = ASet.f7_Color0
        ContextG_GRP_Neutral.ForeColor = ASet.f7_Color1
        ContextG_GRP_Violett.BackColor = ASet.f7_Color0
        ContextG_GRP_Violett.ForeColor = ASet.f7_Color1
        ContextG_GRP_Orange.BackColor = ASet.f7_Color0
        ContextG_GRP_Orange.ForeColor = ASet.f7_Color1
        ContextG_GRP_Red.BackColor = ASet.f7_Color0
        ContextG_GRP_Red.ForeColor = ASet.f7_Color1
        ContextG_GRP_Yellow.BackColor = ASet.f7_Color0
        ContextG_GRP_Yellow.ForeColor = ASet.f7_Color1
        ContextG_GRP_Green.BackColor = ASet.f7_Color0
        ContextG_GRP_Green.ForeColor = ASet.f7_Color1
        ContextG_GRP_Blau.BackColor = ASet.f7_Color0
        ContextG_GRP_Blau.ForeColor = ASet.f7_Color1
        ContextG_GRP_Eisblau.BackColor = ASet.f7_Color0
        ContextG_GRP_Eisblau.ForeColor = ASet.f7_Color1
        ContextG_GRP_Beige.BackColor = ASet.f7_Color0
        ContextG_GRP_Beige.ForeColor = ASet.f7_Color1

        ContextG_STA_Neutral.BackColor = ASet.f7_Color0
        ContextG_STA_Neutral.ForeColor = ASet.f7_Color1
        ContextG_STA_Red.BackColor = ASet.f7_Color0
        ContextG_STA_Red.ForeColor = ASet.f7_Color1
        ContextG_STA_Yellow.BackColor = ASet.f7_Color0
        ContextG_STA_Yellow.ForeColor = ASet.f7_Color1
        ContextG_STA_Green.BackColor = ASet.f7_Color0
        ContextG_STA_Green.ForeColor = ASet.f7_Color1
        ContextG_STA_Orange.BackColor = ASet.f7_Color0
        ContextG_STA_Orange.ForeColor = ASet.f7_Color1
        ContextG_STA_Violett.BackColor = ASet.f7_Color0
        ContextG_STA_Violett.ForeColor = ASet.f7_Color1
        ContextG_STA_Blau.BackColor = ASet.f7_Color0
        ContextG_STA_Blau.ForeColor = ASet.f7_Color1
        ContextG_STA_Eisblau.BackColor = ASet.f7_Color0
        ContextG_STA_Eisblau.ForeColor = ASet.f7_Color1
        ContextG_STA_Beige.BackColor = ASet.f7_Color0
        ContextG_STA_Beige.ForeColor = ASet.f7_Color1

        ContextG_Default.BackColor = ASet.f7_Color0
        ContextG_Default.ForeColor = ASet.f7_Color1

        ' Covers the thirteen numbered sort entries, Sort00 through Sort12, followed by the two
        ' SortT entries.
        ContextG_Sort00.BackColor = ASet.f7_Color0
        ContextG_Sort00.ForeColor = ASet.f7_Color1
        ContextG_Sort01.BackColor = ASet.f7_Color0
        ContextG_Sort01.ForeColor = ASet.f7_Color1
        ContextG_Sort02.BackColor = ASet.f7_Color0
        ContextG_Sort02.ForeColor = ASet.f7_Color1
        ContextG_Sort03.BackColor = ASet.f7_Color0
        ContextG_Sort03.ForeColor = ASet.f7_Color1
        ContextG_Sort04.BackColor = ASet.f7_Color0
        ContextG_Sort04.ForeColor = ASet.f7_Color1
        ContextG_Sort05.BackColor = ASet.f7_Color0
        ContextG_Sort05.ForeColor = ASet.f7_Color1
        ContextG_Sort06.BackColor = ASet.f7_Color0
        ContextG_Sort06.ForeColor = ASet.f7_Color1
        ContextG_Sort07.BackColor = ASet.f7_Color0
        ContextG_Sort07.ForeColor = ASet.f7_Color1
        ContextG_Sort08.BackColor = ASet.f7_Color0
        ContextG_Sort08.ForeColor = ASet.f7_Color1
        ContextG_Sort09.BackColor = ASet.f7_Color0
        ContextG_Sort09.ForeColor = ASet.f7_Color1
        ContextG_Sort10.BackColor = ASet.f7_Color0
        ContextG_Sort10.ForeColor = ASet.f7_Color1
        ContextG_Sort11.BackColor = ASet.f7_Color0
        ContextG_Sort11.ForeColor = ASet.f7_Color1
        ContextG_Sort12.BackColor = ASet.f7_Color0
        ContextG_Sort12.ForeColor = ASet.f7_Color1

        ContextG_SortT1.BackColor = ASet.f7_Color0
        ContextG_SortT1.ForeColor = ASet.f7_Color1
        ContextG_SortT2.BackColor = ASet.f7_Color0
        ContextG_SortT2.ForeColor = ASet.f7_Color1

        ' Covers the photo-size entries, followed by the three view-mode entries.
        ContextG_Foto_096.BackColor = ASet.f7_Color0
        ContextG_Foto_096.ForeColor = ASet.f7_Color1
        ContextG_Foto_128.BackColor = ASet.f7_Color0
        ContextG_Foto_128.ForeColor = ASet.f7_Color1
        ContextG_Foto_192.BackColor = ASet.f7_Color0
        ContextG_Foto_192.ForeColor = ASet.f7_Color1
        ContextG_Foto_256.BackColor = ASet.f7_Color0
        ContextG_Foto_256.ForeColor = ASet.f7_Color1

        ContextG_View_Icon.BackColor = ASet.f7_Color0
        ContextG_View_Icon.ForeColor = ASet.f7_Color1
        ContextG_View_Details.BackColor = ASet.f7_Color0
        ContextG_View_Details.ForeColor = ASet.f7_Color1
        ContextG_View_List.BackColor = ASet.f7_Color0
        ContextG_View_List.ForeColor = ASet.f7_Color1

        ' Both calendar-related context menus take entries 0 and 1 like the rest.
        ContextC.BackColor = ASet.f7_Color0
        ContextC.ForeColor = ASet.f7_Color1
        ContextCCal.BackColor = ASet.f7_Color0
        ContextCCal.ForeColor = ASet.f7_Color1

        'ListGrpAll
        PanelKurz.BackColor = Kurz.BackColor
        ' When f1_GrpAllView is 1, ListGrpAll stays white with black text even in dark mode. Any
        ' other value makes it follow the palette.
        If ASet.f1_GrpAllView = 1 Then
            ListGrpAll.BackColor = Color.White
            ListGrpAll.ForeColor = Color.Black
        Else
            ListGrpAll.BackColor = ASet.f7_Color0
            ListGrpAll.ForeColor = ASet.f7_Color1
        End If
        ' These three calls run last, after the palette and every color above are in place. The
        ' splitter call is passed 0.
        ContextG_ViewSet()
        Set_SplitterColor_WhiteOrDark(0)
        CoFilter_Color()
    End Sub
End Class
