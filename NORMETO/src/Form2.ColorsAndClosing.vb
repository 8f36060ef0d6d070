' Sets the colors, images and start-up and closing behavior of Form2. Form2_SetColor paints the
' controls from the colors in ASet and its dark-mode flag. Form2_ImageLoad fills the image lists,
' and Form2_SetSTA colors PictureSTA from the STA text of a DATA record. TimerStart runs once to
' hide the PanNull cover and call ListFoto_Folder. While isStartFull is False the form refuses to
' close. Otherwise closing may ask before unsaved input is dropped, then stores the window size in
' ASet and clears shared module state. The ToolDataView items set Form2ListView and reload
' ListFeld through ListFeld_SetView.
Imports NORMETO.Grund

Partial Public Class Form2
    Inherits Form

    ''' <summary>
    ''' Applies the color scheme in three stages: base colors from ASet, then one of two branches
    ''' chosen by ASet.f1_DarkMode, then settings that apply in both modes. The light branch does
    ''' not touch buttons or input fields, so they keep whatever colors they already had.
    ''' </summary>
    Private Sub Form2_SetColor()
        ' _colort is the near-black background and _color1 the light text color for input fields
        ' and lists. Only the dark branch reads them.
        Dim _colort As Color = Color.FromArgb(10, 10, 10)
        Dim _color1 As Color = Color.Gainsboro

        ' The form and the PanNull cover take the base colors from ASet, so the cover blends in
        ' until TimerStart hides it.
        Me.BackColor = ASet.f7_Color0
        PanNull.BackColor = ASet.f7_Color0
        PanNull.ForeColor = ASet.f7_Color1

        ' PictureSTA starts on the form background and keeps it until Form2_SetSTA gives it a
        ' status color.
        PictureSTA.BackColor = Me.BackColor

        ' In dark mode each flat button gets a gray border (120,120,120), a darker gray face
        ' (70,70,70) and white text. A button added to the form must be added to all three lists
        ' to match.
        If ASet.f1_DarkMode Then
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Direkt.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Taf.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PLZ.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_TFolder.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Oben.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Unten.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_LnkAdd.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_LnkRen.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_LnkDel.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_TFolder.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButDel_Folder.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButSet_Folder.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PMobil.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PWeb.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PTelefon.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PMail.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_GMobil.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_GWeb.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_GTelefon.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_GMail.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_BankDel.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_IBAN.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_GTelefon.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Del1.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Del4.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButZ.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButU.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            ButF.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Uhr1.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Uhr2.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Pic_Edit.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Pic_Add.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Pic_Save.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Pic_No.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PlusCodeView.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ClipBoard.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            ' Second pass over the same buttons: fill color, kept darker than the border so the
            ' edge still shows.
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Direkt.BackColor = Color.FromArgb(70, 70, 70)
            But_Taf.BackColor = Color.FromArgb(70, 70, 70)
            But_PLZ.BackColor = Color.FromArgb(70, 70, 70)
            But_TFolder.BackColor = Color.FromArgb(70, 70, 70)
            But_Oben.BackColor = Color.FromArgb(70, 70, 70)
            But_Unten.BackColor = Color.FromArgb(70, 70, 70)
            But_LnkAdd.BackColor = Color.FromArgb(70, 70, 70)
            But_LnkRen.BackColor = Color.FromArgb(70, 70, 70)
            But_LnkDel.BackColor = Color.FromArgb(70, 70, 70)
            But_TFolder.BackColor = Color.FromArgb(70, 70, 70)
            ButDel_Folder.BackColor = Color.FromArgb(70, 70, 70)
            ButSet_Folder.BackColor = Color.FromArgb(70, 70, 70)
            But_PMobil.BackColor = Color.FromArgb(70, 70, 70)
            But_PWeb.BackColor = Color.FromArgb(70, 70, 70)
            But_PTelefon.BackColor = Color.FromArgb(70, 70, 70)
            But_PMail.BackColor = Color.FromArgb(70, 70, 70)
            But_GMobil.BackColor = Color.FromArgb(70, 70, 70)
            But_GWeb.BackColor = Color.FromArgb(70, 70, 70)
            But_GTelefon.BackColor = Color.FromArgb(70, 70, 70)
            But_GMail.BackColor = Color.FromArgb(70, 70, 70)
            But_BankDel.BackColor = Color.FromArgb(70, 70, 70)
            But_IBAN.BackColor = Color.FromArgb(70, 70, 70)
            But_GTelefon.BackColor = Color.FromArgb(70, 70, 70)
            But_Del1.BackColor = Color.FromArgb(70, 70, 70)
            But_Del4.BackColor = Color.FromArgb(70, 70, 70)
            ButZ.BackColor = Color.FromArgb(70, 70, 70)
            ButC.BackColor = Color.FromArgb(70, 70, 70)
            ButU.BackColor = Color.FromArgb(70, 70, 70)
            ButK.BackColor = Color.FromArgb(70, 70, 70)
            ButF.BackColor = Color.FromArgb(70, 70, 70)
            But_Uhr1.BackColor = Color.FromArgb(70, 70, 70)
            But_Uhr2.BackColor = Color.FromArgb(70, 70, 70)
            But_Pic_Edit.BackColor = Color.FromArgb(70, 70, 70)
            But_Pic_Add.BackColor = Color.FromArgb(70, 70, 70)
            But_Pic_Save.BackColor = Color.FromArgb(70, 70, 70)
            But_Pic_No.BackColor = Color.FromArgb(70, 70, 70)
            But_PlusCodeView.BackColor = Color.FromArgb(70, 70, 70)
            But_ClipBoard.BackColor = Color.FromArgb(70, 70, 70)

            ' Third pass: white text so labels stay readable on the gray fill.
            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_Direkt.ForeColor = Color.White
            But_Taf.ForeColor = Color.White
            But_PLZ.ForeColor = Color.White
            But_TFolder.ForeColor = Color.White
            But_Oben.ForeColor = Color.White
            But_Unten.ForeColor = Color.White
            But_LnkAdd.ForeColor = Color.White
            But_LnkRen.ForeColor = Color.White
            But_LnkDel.ForeColor = Color.White
            But_TFolder.ForeColor = Color.White
            ButDel_Folder.ForeColor = Color.White
            ButSet_Folder.ForeColor = Color.White
            But_PMobil.ForeColor = Color.White
            But_PWeb.ForeColor = Color.White
            But_PTelefon.ForeColor = Color.White
            But_PMail.ForeColor = Color.White
            But_GMobil.ForeColor = Color.White
            But_GWeb.ForeColor = Color.White
            But_GTelefon.ForeColor = Color.White
            But_GMail.ForeColor = Color.White
            But_BankDel.ForeColor = Color.White
            But_IBAN.ForeColor = Color.White
            But_GTelefon.ForeColor = Color.White
            But_Del1.ForeColor = Color.White
            But_Del4.ForeColor = Color.White
            ButZ.ForeColor = Color.White
            ButC.ForeColor = Color.White
            ButU.ForeColor = Color.White
            ButK.ForeColor = Color.White
            ButF.ForeColor = Color.White
            But_Uhr1.ForeColor = Color.White
            But_Uhr2.ForeColor = Color.White
            But_Pic_Edit.ForeColor = Color.White
            But_Pic_Add.ForeColor = Color.White
            But_Pic_Save.ForeColor = Color.White
            But_Pic_No.ForeColor = Color.White
            But_PlusCodeView.ForeColor = Color.White
            But_ClipBoard.ForeColor = Color.White
        End If

        ' Dark mode gives the context menus and ToolDataView a renderer built on a
        ' ContextDColorTable. UseSystemColors is switched off so the table's own colors are used.
        If ASet.f1_DarkMode Then
            SetContextDColor = New ContextDColorTable()
            SetContextDColor.UseSystemColors = False

            ' Each strip gets its own renderer object, but all of them share the single color
            ' table held in SetContextDColor.
            ContextC.Renderer = New TSRendererD(SetContextDColor)
            ContextFO.Renderer = New TSRendererD(SetContextDColor)
            ContextS.Renderer = New TSRendererD(SetContextDColor)
            ToolDataView.Renderer = New TSRendererD(SetContextDColor)

            FileTextLab.BackColor = ASet.f7_Color0
            FileTextLab.ForeColor = Color.FromArgb(102, 102, 102)
            LabelInfo.ForeColor = Color.Orange
            Bez090.ForeColor = Color.Orange
            Bez092.ForeColor = Color.Orange
            Bez094.ForeColor = Color.Orange

            ' The tab pages use one dark gray (38,38,38), and panels and bars use a lighter one
            ' (77,77,77), so the areas stay apart.
            PanelReg3b.BackColor = Color.FromArgb(77, 77, 77)

            TabPost.BackColor = Color.FromArgb(38, 38, 38)
            TabLnk.BackColor = Color.FromArgb(38, 38, 38)
            TabPrivat.BackColor = Color.FromArgb(38, 38, 38)
            TabOffice.BackColor = Color.FromArgb(38, 38, 38)
            TabBank.BackColor = Color.FromArgb(38, 38, 38)
            TabOther.BackColor = Color.FromArgb(38, 38, 38)
            TabZA.BackColor = Color.FromArgb(38, 38, 38)
            TabZB.BackColor = Color.FromArgb(38, 38, 38)
            TabZC.BackColor = Color.FromArgb(38, 38, 38)
            TabFoto.BackColor = Color.FromArgb(38, 38, 38)

            FotoDrop.BackColor = Color.FromArgb(38, 38, 38)
            FotoDrop.ForeColor = Color.Gainsboro

            ListFeld.BackColor = Color.Black
            ListFeld.ForeColor = Color.Gainsboro
            ToolDataView.BackColor = Color.FromArgb(77, 77, 77)
            ToolDataView.ForeColor = Color.White

            ' Input fields get the near-black background and Gainsboro text. Text46 to Text48 are
            ' set again further down with the same values, so the result is the same.
            ComboBox1.BackColor = _colort
            ComboBox4.BackColor = _colort
            ComboBox5.BackColor = _colort
            Text01.BackColor = _colort
            Text02.BackColor = _colort
            Text03.BackColor = _colort
            Text04.BackColor = _colort
            Text06.BackColor = _colort
            Text07.BackColor = _colort
            Text08.BackColor = _colort
            Text46.BackColor = _colort
            Text47.BackColor = _colort
            Text48.BackColor = _colort

            ComboBox1.ForeColor = _color1
            ComboBox4.ForeColor = _color1
            ComboBox5.ForeColor = _color1
            Text01.ForeColor = _color1
            Text02.ForeColor = _color1
            Text03.ForeColor = _color1
            Text04.ForeColor = _color1
            Text06.ForeColor = _color1
            Text07.ForeColor = _color1
            Text08.ForeColor = _color1

            ComboPTelefon.BackColor = _colort
            ComboPTelefon.ForeColor = _color1
            ComboPMobil.BackColor = _colort
            ComboPMobil.ForeColor = _color1
            ComboPMail.BackColor = _colort
            ComboPMail.ForeColor = _color1
            ComboPWeb.BackColor = _colort
            ComboPWeb.ForeColor = _color1

            Text21.BackColor = _colort
            Text21.ForeColor = _color1

            Text40.BackColor = _colort
            Text41.BackColor = _colort
            Text43.BackColor = _colort
            Text45.BackColor = _colort
            Text46.BackColor = _colort
            Text47.BackColor = _colort
            Text48.BackColor = _colort
            Text40.ForeColor = _color1
            Text41.ForeColor = _color1
            Text43.ForeColor = _color1
            Text45.ForeColor = _color1
            Text46.ForeColor = _color1
            Text47.ForeColor = _color1
            Text48.ForeColor = _color1
            ComboGTelefon.BackColor = _colort
            ComboGMobil.BackColor = _colort
            ComboGMail.BackColor = _colort
            ComboGWeb.BackColor = _colort
            ComboGTelefon.ForeColor = _color1
            ComboGMobil.ForeColor = _color1
            ComboGMail.ForeColor = _color1
            ComboGWeb.ForeColor = _color1
            Text63.BackColor = _colort
            Text66.BackColor = _colort
            Text63.ForeColor = _color1
            Text66.ForeColor = _color1
            LNK01.ForeColor = _color1

            ListData.BackColor = _colort
            ListLnk.BackColor = _colort
            ListData.ForeColor = _color1
            ListLnk.ForeColor = _color1

            ComboBox8.BackColor = _colort
            ComboBox8.ForeColor = _color1
            ComboBoxTags.BackColor = _colort
            ComboBoxTags.ForeColor = _color1
            ' Pic_IBAN_Go gets only the field background so it blends in beside the text fields
            ' next to it.
            Pic_IBAN_Go.BackColor = _colort

            Text70.BackColor = _colort
            Text71.BackColor = _colort
            Text72.BackColor = _colort
            Text73.BackColor = _colort
            Text74.BackColor = _colort
            Text75.BackColor = _colort
            Text70.ForeColor = _color1
            Text71.ForeColor = _color1
            Text72.ForeColor = _color1
            Text73.ForeColor = _color1
            Text74.ForeColor = _color1
            Text75.ForeColor = _color1

            EditText1.BackColor = _colort
            EditText2.BackColor = _colort
            EditText3.BackColor = _colort
            EditText4.BackColor = _colort
            EditText5.BackColor = _colort
            EditText6.BackColor = _colort
            EditText1.ForeColor = _color1
            EditText2.ForeColor = _color1
            EditText3.ForeColor = _color1
            EditText4.ForeColor = _color1
            EditText5.ForeColor = _color1
            EditText6.ForeColor = _color1

            Text80.BackColor = _colort
            Text81.BackColor = _colort
            Text82.BackColor = _colort
            Text83.BackColor = _colort
            Text84.BackColor = _colort
            Text85.BackColor = _colort
            Text80.ForeColor = _color1
            Text81.ForeColor = _color1
            Text82.ForeColor = _color1
            Text83.ForeColor = _color1
            Text84.ForeColor = _color1
            Text85.ForeColor = _color1
            Text90.BackColor = _colort
            Text91.BackColor = _colort
            Text92.BackColor = _colort
            Text93.BackColor = _colort
            Text94.BackColor = _colort
            Text95.BackColor = _colort
            Text90.ForeColor = _color1
            Text91.ForeColor = _color1
            Text92.ForeColor = _color1
            Text93.ForeColor = _color1
            Text94.ForeColor = _color1
            Text95.ForeColor = _color1

            Text62.BackColor = _colort
            Text65.BackColor = _colort
            Text62.ForeColor = _color1
            Text65.ForeColor = _color1

            Text61.BackColor = _colort
            Text64.BackColor = _colort
            Text61.ForeColor = _color1
            Text64.ForeColor = _color1

            CheckGebOFF.BackColor = _colort
            CheckGebOFF.ForeColor = _color1

            LabProRtf.BackColor = _colort
            LabProRtf.ForeColor = _color1
            RtfBox.BackColor = _colort
            RtfBox.ForeColor = _color1

            ComboBox9.BackColor = _colort
            ComboBox9.ForeColor = _color1

            ' LabBez60 follows the ASet text color rather than _color1, so it changes with the
            ' stored scheme.
            LabBez60.ForeColor = ASet.f7_Color1

            FotoBox.BackColor = Color.FromArgb(30, 30, 30)
            IconShow.BackColor = Color.FromArgb(50, 50, 50)
            LabProY.BackColor = Color.FromArgb(77, 77, 77)
            BezPX.BackColor = Color.FromArgb(50, 50, 50)
            BezPX.ForeColor = Color.Gainsboro
            LabPro.BackColor = Color.FromArgb(50, 50, 50)
            LabPro.ForeColor = Color.Gainsboro
            ListPro.BackColor = Color.FromArgb(10, 10, 10)
            ListPro.ForeColor = Color.Gainsboro
            LabInfoLoad.BackColor = Color.FromArgb(50, 50, 50)
            LabInfoLoad.ForeColor = Color.Gainsboro

            ' The info panel and its contents share one gray (50,50,50), so TextB and LabelI blend
            ' into Panel_Info.
            Panel_Info.BackColor = Color.FromArgb(50, 50, 50)
            TextB.BackColor = Color.FromArgb(50, 50, 50)
            TextB.ForeColor = _color1
            LabelI.BackColor = Color.FromArgb(50, 50, 50)
            LabelI.ForeColor = _color1
        Else
            ' In light mode the same strips use a renderer with a ContextBColorTable, stored in
            ' SetContextBColor and also free of system colors.
            SetContextBColor = New ContextBColorTable()
            SetContextBColor.UseSystemColors = False

            ContextC.Renderer = New TSRendererB(SetContextBColor)
            ContextFO.Renderer = New TSRendererB(SetContextBColor)
            ContextS.Renderer = New TSRendererB(SetContextBColor)
            ToolDataView.Renderer = New TSRendererD(SetContextBColor)

            ' In light mode FotoDrop and FileTextLab are set to white with dark or light-gray
            ' text, and the accent labels use RoyalBlue instead of Orange.
            FotoDrop.BackColor = Color.White
            FotoDrop.ForeColor = Color.Black
            FileTextLab.BackColor = Color.White
            FileTextLab.ForeColor = Color.FromArgb(192, 192, 192)
            LabelInfo.ForeColor = Color.RoyalBlue
            Bez090.ForeColor = Color.RoyalBlue
            Bez092.ForeColor = Color.RoyalBlue
            Bez094.ForeColor = Color.RoyalBlue
            CheckUpper.ForeColor = ASet.f7_Color1

            PanelReg3b.BackColor = Color.WhiteSmoke
        End If

        ' These settings run in both modes. FileText and the context menus take their base colors
        ' straight from ASet.
        FileText.BackColor = ASet.f7_Color0
        FileText.ForeColor = ASet.f7_Color1
        ContextC.BackColor = ASet.f7_Color0
        ContextC.ForeColor = ASet.f7_Color1
        ContextS.BackColor = ASet.f7_Color0
        ContextS.ForeColor = ASet.f7_Color1
        ContextFO.BackColor = ASet.f7_Color0
        ContextFO.ForeColor = ASet.f7_Color1

        ' The ZA, ZB and ZC swatches show the values in RegColor_ZA, RegColor_ZB and RegColor_ZC.
        ' These are set apart from the color scheme.
        PicZA.BackColor = RegColor_ZA
        PicZB.BackColor = RegColor_ZB
        PicZC.BackColor = RegColor_ZC

        ' Header label accent: the light-blue value (114,161,253) by default, replaced by Orange
        ' when ASet.f1_DarkMode is set, so all nine Lab_ labels share one color.
        Dim _colortF1 As Color = Color.FromArgb(114, 161, 253)
        If ASet.f1_DarkMode Then
            _colortF1 = Color.Orange
        End If

        Lab_Post.BackColor = _colortF1
        Lab_Lnk.BackColor = _colortF1
        Lab_Privat.BackColor = _colortF1
        Lab_Office.BackColor = _colortF1
        Lab_Bank.BackColor = _colortF1
        Lab_Other.BackColor = _colortF1
        Lab_ZA.BackColor = _colortF1
        Lab_ZB.BackColor = _colortF1
        Lab_ZC.BackColor = _colortF1
        ' CheckUpper is given the ASet text color here in both modes. This also covers dark mode,
        ' where the branch above does not set it.
        CheckUpper.ForeColor = ASet.f7_Color1

    End Sub

    ''' <summary>
    ''' Rebuilds both image lists from ImgOrd24, ImgRegA, ImgRegB and two resource images. An item
    ''' refers to an image by its index, so the order of the Add calls is part of the contract.
    ''' </summary>
    Private Sub Form2_ImageLoad()
        ' Clearing first means a second call rebuilds the list rather than appending to it, so the
        ' indexes stay fixed.
        DataImages24.Images.Clear()
        ' Indexes 0 to 4 all hold ImgOrd24(0) and index 5 holds ImgOrd24(9). Any image index from
        ' 0 to 4 therefore shows the same picture.
        DataImages24.Images.Add(ImgOrd24(0))
        DataImages24.Images.Add(ImgOrd24(0))
        DataImages24.Images.Add(ImgOrd24(0))
        DataImages24.Images.Add(ImgOrd24(0))
        DataImages24.Images.Add(ImgOrd24(0))
        DataImages24.Images.Add(ImgOrd24(9))

        ' Resulting map: 0 to 9 are ImgRegA(1) to ImgRegA(10), and both 10 and 11 are ImgRegB(1).
        ' Then 12 to 20 are ImgRegB(2) to ImgRegB(10), 21 is edit_mark1 and 22 is edit_mark2,
        ' giving 23 entries. Removing the repeated ImgRegB(1) would shift every later index down
        ' by one.
        RegisterImages.Images.Clear()
        RegisterImages.Images.Add(ImgRegA(1))
        RegisterImages.Images.Add(ImgRegA(2))
        RegisterImages.Images.Add(ImgRegA(3))
        RegisterImages.Images.Add(ImgRegA(4))
        RegisterImages.Images.Add(ImgRegA(5))
        RegisterImages.Images.Add(ImgRegA(6))
        RegisterImages.Images.Add(ImgRegA(7))
        RegisterImages.Images.Add(ImgRegA(8))
        RegisterImages.Images.Add(ImgRegA(9))
        RegisterImages.Images.Add(ImgRegA(10))
        RegisterImages.Images.Add(ImgRegB(1))
        RegisterImages.Images.Add(ImgRegB(1))
        RegisterImages.Images.Add(ImgRegB(2))
        RegisterImages.Images.Add(ImgRegB(3))
        RegisterImages.Images.Add(ImgRegB(4))
        RegisterImages.Images.Add(ImgRegB(5))
        RegisterImages.Images.Add(ImgRegB(6))
        RegisterImages.Images.Add(ImgRegB(7))
        RegisterImages.Images.Add(ImgRegB(8))
        RegisterImages.Images.Add(ImgRegB(9))
        RegisterImages.Images.Add(ImgRegB(10))
        RegisterImages.Images.Add(My.Resources.edit_mark1)
        RegisterImages.Images.Add(My.Resources.edit_mark2)
    End Sub

    ''' <summary>
    ''' Sets the PictureSTA color from the STA text of record DATA(ID). ID must be a valid index
    ''' into DATA. The match is on the exact German color word, so "Gelb" gives STA_Yellow.
    ''' </summary>
    Private Sub Form2_SetSTA(ID As Integer)
        Select Case DATA(ID).STA
            Case "Rot" : PictureSTA.BackColor = STA_Red
            Case "Gelb" : PictureSTA.BackColor = STA_Yellow
            Case "Grün" : PictureSTA.BackColor = STA_Green
            Case "Violett" : PictureSTA.BackColor = STA_Violett
            Case "Orange" : PictureSTA.BackColor = STA_Orange
            Case "Blau" : PictureSTA.BackColor = STA_Blau
            Case "Eisblau" : PictureSTA.BackColor = STA_Eisblau
            Case "Beige" : PictureSTA.BackColor = STA_Beige
            ' Any other value, including an empty STA, falls back to STA_Neutral, so the picture
            ' always gets a color.
            Case Else : PictureSTA.BackColor = STA_Neutral
        End Select
    End Sub


    ''' <summary>
    ''' Decides whether Form2 may close. Start-up must be finished, and unsaved input needs the
    ''' user's confirmation. Only after both checks does it save the size and clear shared state.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' editadd is always True and serves as the Case value for the edit branch below.
        Dim editadd As Boolean = True

        ' From here on a failing statement is skipped and execution goes on with the next one.
        ' Close-time errors therefore do not stop the reset steps.
        On Error Resume Next

        ' Closing is cancelled outright while isStartFull is False. No question is asked and
        ' nothing is stored.
        If Not isStartFull Then e.Cancel = True : Exit Sub

        ' The question is asked only while But_SET is visible. It is also skipped when
        ' But_NoQuestion_Closing or ASet.f7_chkNoInfo is set.
        If But_SET.Visible = True Then
            If But_NoQuestion_Closing = False Then
                If ASet.f7_chkNoInfo = False Then
                    Dim a As Integer = 0

                    ' Form2View False uses the text for a new entry. True matches editadd and uses
                    ' the text for changed data.
                    Select Case Form2View
                        Case False ' Neueintrag
                            a = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie Ihre Eingaben wirklich verwerfen und nicht speichern?", "")
                        Case editadd ' Bearbeitung
                            a = MSG_SHOW(Me, 3, 2, 4, "Möchten Sie Ihre Änderungen wirklich verwerfen und nicht speichern?", "")
                    End Select

                    ' Answering NEIN cancels the close and leaves the form and its state as they
                    ' were. Any other answer goes on to close.
                    If a = NEIN Then e.Cancel = True : Exit Sub
                End If
            End If
        End If

        ' The size is stored only on paths that really close, because the cancel paths exit above
        ' this point.
        ASet.f2_Width = Me.Width
        ASet.f2_Height = Me.Height

        ' Resets the shared edit state (InWork, buffered texts, selection position) so the next
        ' opening of Form2 starts empty. It also sets FotoListFolderESC to True.
        InWork = False
        ANT2ListBU = ""
        Form2Text = ""
        Form2TextSel = ""
        Form2TextPos = 0
        Form2DblRtf = ""
        FotoListFolderESC = True
        Me.Cursor = Cursors.Default
        ' Turns off the Resume Next handling before the method returns.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' One-shot start-up step. It shows the field list, hides the PanNull cover, shows CheckUpper
    ''' and then calls ListFoto_Folder, with a wait cursor shown the whole time.
    ''' </summary>
    Private Sub TimerStart_Tick(sender As Object, e As EventArgs) Handles TimerStart.Tick
        Cursor = Cursors.WaitCursor

        ' The timer is disabled first so this handler runs only once, even though the work below
        ' takes time.
        TimerStart.Enabled = False
        ListFeld.Scrollable = True
        ListFeld.Visible = True
        TabsFocusInhalt(False)
        ' Blocks the UI thread for 100 ms before validation and before the cover is hidden.
        System.Threading.Thread.Sleep(100)

        ' Validate makes the control that has focus finish validating before the cover is removed.
        Me.Validate()

        ' PanNull is hidden only now, so the user sees the form only after ListFeld has been set
        ' up.
        PanNull.Visible = False
        CheckUpper.Visible = True

        ListFoto_Folder()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the CheckUpper state straight into ASet.f7_chkUpper on every change. Nothing else
    ''' needs to save it.
    ''' </summary>
    Private Sub CheckUpper_CheckedChanged(sender As Object, e As EventArgs) Handles CheckUpper.CheckedChanged
        ASet.f7_chkUpper = CheckUpper.Checked
    End Sub

    ''' <summary>
    ''' The three view buttons differ only in the value they store: 0 for all fields, 1 for filled
    ''' fields, 2 for empty fields. Each then reloads through ListFeld_SetView.
    ''' </summary>
    Private Sub ToolDataView1_Click(sender As Object, e As EventArgs) Handles ToolDataView1.Click
        Form2ListView = 0
        ListFeld_SetView()
    End Sub

    Private Sub ToolDataView2_Click(sender As Object, e As EventArgs) Handles ToolDataView2.Click
        Form2ListView = 1
        ListFeld_SetView()
    End Sub

    Private Sub ToolDataView3_Click(sender As Object, e As EventArgs) Handles ToolDataView3.Click
        Form2ListView = 2
        ListFeld_SetView()
    End Sub

    ''' <summary>
    ''' Applies the view chosen in Form2ListView. It sets AniBreakESC, sets the label text in
    ''' ToolDataViewI and reloads the field list.
    ''' </summary>
    Private Sub ListFeld_SetView()
        ' AniBreakESC is set to True before the list is reloaded.
        AniBreakESC = True
        ' Only the values 0, 1 and 2 have a label. Any other value leaves the previous
        ' ToolDataViewI text in place but still reloads the list.
        Select Case Form2ListView
            Case 0
                ToolDataViewI.Text = " " & "Alle Felder:"
            Case 1
                ToolDataViewI.Text = " " & "Ausgefüllte Felder:"
            Case 2
                ToolDataViewI.Text = " " & "Leere Felder"
        End Select

        ' ListFeld_Load is called with False each time the view changes.
        ListFeld_Load(False)
    End Sub


End Class
