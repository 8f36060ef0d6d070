' Applies the settings form's color scheme from shared settings in a single method, Set_Color. The
' form, three panels and the tab pages take the base color f7_Color0 in every mode, while all
' other recoloring happens only when Grund.ASet.f1_DarkMode is True. The method reads f7_Color0
' through f7_Color3 and the dark-mode flag at the moment it runs, so changed settings show only
' after it is called again. Editable boxes and most combos get f7_Color3 behind f7_Color2 text,
' labels and check boxes mostly get a near-black fill with white or f7_Color1 text, and buttons
' get a mid-gray fill. A later assignment to the same property overrides an earlier one, so the
' order of the blocks decides the final color of a control that appears twice.
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

#Region "Set-Color"

    ''' <summary>
    ''' Nothing in this method restores light colors. When f1_DarkMode is False, only the form, its
    ''' three panels and the tab pages are touched. Every other control keeps whatever colors it
    ''' already has, whether from the designer or from an earlier run of this method with the flag
    ''' set. Each page block below tests the flag again on its own, so a block can be moved or
    ''' removed without affecting the others. Color values are structures, so each control holds a
    ''' copy of the setting taken at call time.
    ''' </summary>
    Private Sub Set_Color()        '############################

        ' f7_Color0 is the base color. The tab pages below use it as well, so the form and its
        ' pages share one background in both modes.
        Me.BackColor = Grund.ASet.f7_Color0
        ' This copies Me.BackColor instead of reading the setting again, so this line and the next
        ' two must stay after the line above. If they ran first, the three panels would keep the
        ' form's previous color. For example, if f7_Color0 changed from one color to another since
        ' the last call, the panels would lag one call behind.
        PanelT_White.BackColor = Me.BackColor
        PanelB_White.BackColor = Me.BackColor
        PanelR_White.BackColor = Me.BackColor

        '#####################################################
        'Tab-Button
        '#####################################################
        TabDefault.BackColor = Grund.ASet.f7_Color0                        ' Allgemein'
        ' With the TabDefault line above, this block gives every listed tab page the base color
        ' regardless of the dark-mode flag, so the pages always match the form set at the top.
        ' Unlike every later block, it is not guarded by f1_DarkMode.
        TabView.BackColor = Grund.ASet.f7_Color0                           ' Ansicht'
        TabGrpI.BackColor = Grund.ASet.f7_Color0                           ' More Information'
        TabPass.BackColor = Grund.ASet.f7_Color0                           ' Kennwortgenerator'
        TabReg.BackColor = Grund.ASet.f7_Color0                            ' Eigene Register'
        TabList.BackColor = Grund.ASet.f7_Color0                           ' Symbole in Listen'
        TabZA.BackColor = Grund.ASet.f7_Color0                             ' ZeitAdresse'
        TabExt.BackColor = Grund.ASet.f7_Color0                            ' Extern'
        TabBkp.BackColor = Grund.ASet.f7_Color0                            ' Backup'
        TabCal.BackColor = Grund.ASet.f7_Color0                            ' Kalender'
        '#####################################################
        If Grund.ASet.f1_DarkMode = True Then
            ' FlatAppearance.BorderColor has a visible effect only on controls whose FlatStyle is
            ' Flat. The border shade 120,120,120 is lighter than the 70,70,70 fill set further
            ' down, so the edge stays visible against the fill. The three-argument Color.FromArgb
            ' produces a fully opaque color.
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Standard.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            ' Lab_ButUSB exposes FlatAppearance, so it is a button-derived control despite its
            ' prefix. The same set of buttons appears in three passes: border here, fill and text
            ' below. A button added to only one of the lists would show designer colors for the
            ' other two properties in dark mode.
            But_OK_Settings.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Oben.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Unten.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Lab_ButUSB.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_USBFile.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PassCopy.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PassGen.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_USBDEL.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Leg.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ShowBackup.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Dialog.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Save.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Delete.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Add.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Ext.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            '###############################################################################################
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            ' The button fill of 70,70,70 sits between the 120 border and the 10,10,10 used for
            ' page labels and check boxes. This keeps the buttons visibly raised from the page
            ' behind them.
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Standard.BackColor = Color.FromArgb(70, 70, 70)
            But_OK_Settings.BackColor = Color.FromArgb(70, 70, 70)
            But_Oben.BackColor = Color.FromArgb(70, 70, 70)
            But_Unten.BackColor = Color.FromArgb(70, 70, 70)
            Lab_ButUSB.BackColor = Color.FromArgb(70, 70, 70)
            But_USBFile.BackColor = Color.FromArgb(70, 70, 70)
            But_PassCopy.BackColor = Color.FromArgb(70, 70, 70)
            But_PassGen.BackColor = Color.FromArgb(70, 70, 70)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_USBDEL.BackColor = Color.FromArgb(70, 70, 70)
            But_Leg.BackColor = Color.FromArgb(70, 70, 70)
            But_ShowBackup.BackColor = Color.FromArgb(70, 70, 70)
            But_Dialog.BackColor = Color.FromArgb(70, 70, 70)
            But_Save.BackColor = Color.FromArgb(70, 70, 70)
            But_Delete.BackColor = Color.FromArgb(70, 70, 70)
            But_Add.BackColor = Color.FromArgb(70, 70, 70)
            But_Ext.BackColor = Color.FromArgb(70, 70, 70)
            '###############################################################################################
            But_OK.ForeColor = Color.White
            ' White text on the 70,70,70 fill. The list matches the border and fill lists above
            ' button for button, so every button styled here ends with all three properties set.
            But_ESC.ForeColor = Color.White
            But_Standard.ForeColor = Color.White

            But_OK_Settings.ForeColor = Color.White
            But_Oben.ForeColor = Color.White
            But_Unten.ForeColor = Color.White
            Lab_ButUSB.ForeColor = Color.White
            But_USBFile.ForeColor = Color.White
            But_PassCopy.ForeColor = Color.White
            But_PassGen.ForeColor = Color.White
            But_View.ForeColor = Color.White
            But_USBDEL.ForeColor = Color.White
            But_Leg.ForeColor = Color.White
            But_ShowBackup.ForeColor = Color.White
            But_Dialog.ForeColor = Color.White
            But_Save.ForeColor = Color.White
            But_Delete.ForeColor = Color.White
            But_Add.ForeColor = Color.White
            But_Ext.ForeColor = Color.White
        End If
        '#####################################################
        'Seiten-Labels
        '#####################################################
        If Grund.ASet.f1_DarkMode = True Then
            ' Only the foreground of LabF1 through LabF10 changes; their background stays as it
            ' was. The text takes the same 70,70,70 shade as the button fill, which is dark rather
            ' than light.
            LabF1.ForeColor = Color.FromArgb(70, 70, 70)
            LabF2.ForeColor = Color.FromArgb(70, 70, 70)
            LabF3.ForeColor = Color.FromArgb(70, 70, 70)
            LabF4.ForeColor = Color.FromArgb(70, 70, 70)
            LabF5.ForeColor = Color.FromArgb(70, 70, 70)
            LabF6.ForeColor = Color.FromArgb(70, 70, 70)
            LabF7.ForeColor = Color.FromArgb(70, 70, 70)
            LabF8.ForeColor = Color.FromArgb(70, 70, 70)
            LabF9.ForeColor = Color.FromArgb(70, 70, 70)
            LabF10.ForeColor = Color.FromArgb(70, 70, 70)
        End If
        '#####################################################
        'NORMETO-PAGES
        '#####################################################
        '**************** FEZA ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the general page. The headings ViewLab20, Bez10, Bez11, Bez12 and
            ' Bez15 receive only a near-black background; their text color is left unchanged here.
            ' The combo and check boxes after them get both background and white text.
            ViewLab20.BackColor = Color.FromArgb(10, 10, 10)                                             ' "EINSTELLUNGEN FÜR ALLE DATEIEN"
            Bez10.BackColor = Color.FromArgb(10, 10, 10)                                                 ' "Infofenster"
            Bez11.BackColor = Color.FromArgb(10, 10, 10)                                                 ' "Einstellungen für die Eingabe von Dateiinfos:"
            Bez12.BackColor = Color.FromArgb(10, 10, 10)                                                 ' "Infofenster"
            Bez15.BackColor = Color.FromArgb(10, 10, 10)                                                 ' "Konstante Infos"
            ' ComboGeb is styled like the check boxes around it, with the fixed 10,10,10 fill and
            ' white text. Most other combos in this method use the f7_Color3 setting instead.
            ComboGeb.BackColor = Color.FromArgb(10, 10, 10)
            CheckZufall.BackColor = Color.FromArgb(10, 10, 10)
            CheckGeburt.BackColor = Color.FromArgb(10, 10, 10)
            CheckMini.BackColor = Color.FromArgb(10, 10, 10)
            CheckTrash.BackColor = Color.FromArgb(10, 10, 10)
            CheckTask.BackColor = Color.FromArgb(10, 10, 10)
            CheckNoInfo.BackColor = Color.FromArgb(10, 10, 10)
            CheckInfo.BackColor = Color.FromArgb(10, 10, 10)
            CheckGebOut.BackColor = Color.FromArgb(10, 10, 10)
            CheckLastFile.BackColor = Color.FromArgb(10, 10, 10)
            CheckPaste.BackColor = Color.FromArgb(10, 10, 10)
            CheckUpper.BackColor = Color.FromArgb(10, 10, 10)
            CheckNetInfo.BackColor = Color.FromArgb(10, 10, 10)
            CheckTrashNO.BackColor = Color.FromArgb(10, 10, 10)
            CheckCalView.BackColor = Color.FromArgb(10, 10, 10)
            Check7DayStart.BackColor = Color.FromArgb(10, 10, 10)
            CheckUpdate.BackColor = Color.FromArgb(10, 10, 10)
            CheckStartAni.BackColor = Color.FromArgb(10, 10, 10)
            CheckMarkExplorer.BackColor = Color.FromArgb(10, 10, 10)
            CheckFotoAni.BackColor = Color.FromArgb(10, 10, 10)
            CheckSuperStart.BackColor = Color.FromArgb(10, 10, 10)
            CheckOffline.BackColor = Color.FromArgb(10, 10, 10)
            '**************************************************************************************************************
            ComboGeb.ForeColor = Color.White
            ' The white-text list runs over the same controls as the fill list above, from
            ' ComboGeb to CheckOffline, without the five heading labels.
            CheckZufall.ForeColor = Color.White
            CheckGeburt.ForeColor = Color.White
            CheckMini.ForeColor = Color.White
            CheckTrash.ForeColor = Color.White
            CheckTask.ForeColor = Color.White
            CheckNoInfo.ForeColor = Color.White
            CheckInfo.ForeColor = Color.White
            CheckGebOut.ForeColor = Color.White
            CheckLastFile.ForeColor = Color.White
            CheckPaste.ForeColor = Color.White
            CheckUpper.ForeColor = Color.White
            CheckNetInfo.ForeColor = Color.White
            CheckTrashNO.ForeColor = Color.White
            ' CheckCalView gets white text here. Its background, set to 10,10,10 above, is
            ' overwritten with Color.Black in the calendar block at the end of the method, because
            ' that block runs later. In dark mode it therefore ends with a pure black fill and
            ' white text.
            CheckCalView.ForeColor = Color.White
            Check7DayStart.ForeColor = Color.White
            CheckUpdate.ForeColor = Color.White
            CheckStartAni.ForeColor = Color.White
            CheckMarkExplorer.ForeColor = Color.White
            CheckFotoAni.ForeColor = Color.White
            CheckSuperStart.ForeColor = Color.White
            CheckOffline.ForeColor = Color.White
        End If
        '**************** AEFVFL1 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' TreeText follows the pattern used for editable text in this method: the background
            ' comes from f7_Color3 and the text from f7_Color2. Both are therefore
            ' user-adjustable, unlike the fixed near-black used for labels.
            TreeText.BackColor = Grund.ASet.f7_Color3                         ' TextBox "ZUSAMMENFASSUNG"
            TreeText.ForeColor = Grund.ASet.f7_Color2                         ' TextBox "ZUSAMMENFASSUNG"
            ' The display check boxes of this page get the fixed 10,10,10 fill. Their white text
            ' is set in the second list below, which covers the same check boxes from CheckMenu to
            ' CheckTextAdapt.
            CheckMenu.BackColor = Color.FromArgb(10, 10, 10)
            CheckSymbol.BackColor = Color.FromArgb(10, 10, 10)
            CheckBlatt.BackColor = Color.FromArgb(10, 10, 10)
            CheckDirekt.BackColor = Color.FromArgb(10, 10, 10)
            CheckDragDrop.BackColor = Color.FromArgb(10, 10, 10)
            CheckLines.BackColor = Color.FromArgb(10, 10, 10)
            CheckPlusMinus.BackColor = Color.FromArgb(10, 10, 10)
            CheckStatus.BackColor = Color.FromArgb(10, 10, 10)
            CheckStern.BackColor = Color.FromArgb(10, 10, 10)
            CheckAge.BackColor = Color.FromArgb(10, 10, 10)
            CheckUrlShort.BackColor = Color.FromArgb(10, 10, 10)
            CheckGS.BackColor = Color.FromArgb(10, 10, 10)
            CheckFastMouse.BackColor = Color.FromArgb(10, 10, 10)
            CheckClip.BackColor = Color.FromArgb(10, 10, 10)
            CheckBem.BackColor = Color.FromArgb(10, 10, 10)
            CheckFilter.BackColor = Color.FromArgb(10, 10, 10)
            CheckBank.BackColor = Color.FromArgb(10, 10, 10)
            CheckClient.BackColor = Color.FromArgb(10, 10, 10)
            CheckWav.BackColor = Color.FromArgb(10, 10, 10)
            CheckDeathYear.BackColor = Color.FromArgb(10, 10, 10)
            CheckRgbBar.BackColor = Color.FromArgb(10, 10, 10)
            CheckSetDetail.BackColor = Color.FromArgb(10, 10, 10)
            CheckFavView.BackColor = Color.FromArgb(10, 10, 10)
            CheckTitleDB.BackColor = Color.FromArgb(10, 10, 10)
            CheckTitleBkp.BackColor = Color.FromArgb(10, 10, 10)
            CheckTitleExe.BackColor = Color.FromArgb(10, 10, 10)
            CheckTextAdapt.BackColor = Color.FromArgb(10, 10, 10)
            CheckRenameNode.BackColor = Color.FromArgb(10, 10, 10)
            ' SkinView, LabFunk1, LabFunk2, LabTitle and ViewLab5 receive only a background. None
            ' of them appears in the text-color list, so they keep their existing foreground.
            SkinView.BackColor = Color.FromArgb(10, 10, 10)
            LabFunk1.BackColor = Color.FromArgb(10, 10, 10)
            LabFunk2.BackColor = Color.FromArgb(10, 10, 10)
            LabTitle.BackColor = Color.FromArgb(10, 10, 10)
            ViewLab5.BackColor = Color.FromArgb(10, 10, 10)
            ' ComboSkin and CoFont take their background from f7_Color3 like TreeText. Their text,
            ' however, is set to plain white further down rather than f7_Color2, so the two combos
            ' mix a setting-driven fill with a fixed text color.
            ComboSkin.BackColor = Grund.ASet.f7_Color3
            CoFont.BackColor = Grund.ASet.f7_Color3
            '********************************************************************************************
            CheckMenu.ForeColor = Color.White
            CheckSymbol.ForeColor = Color.White
            CheckBlatt.ForeColor = Color.White
            CheckDirekt.ForeColor = Color.White
            CheckDragDrop.ForeColor = Color.White
            CheckLines.ForeColor = Color.White
            CheckPlusMinus.ForeColor = Color.White
            CheckStatus.ForeColor = Color.White
            CheckStern.ForeColor = Color.White
            CheckAge.ForeColor = Color.White
            CheckUrlShort.ForeColor = Color.White
            CheckGS.ForeColor = Color.White
            CheckFastMouse.ForeColor = Color.White
            CheckClip.ForeColor = Color.White
            CheckBem.ForeColor = Color.White
            CheckFilter.ForeColor = Color.White
            CheckBank.ForeColor = Color.White
            CheckClient.ForeColor = Color.White
            CheckWav.ForeColor = Color.White
            CheckDeathYear.ForeColor = Color.White
            CheckRgbBar.ForeColor = Color.White
            CheckSetDetail.ForeColor = Color.White
            CheckFavView.ForeColor = Color.White
            CheckTitleDB.ForeColor = Color.White
            CheckTitleBkp.ForeColor = Color.White
            CheckTitleExe.ForeColor = Color.White
            CheckRenameNode.ForeColor = Color.White
            CheckTextAdapt.ForeColor = Color.White
            ComboSkin.ForeColor = Color.White
            CoFont.ForeColor = Color.White
            ' Lab_DB and LabSymbole receive only the near-black background, placed after the text
            ' list. Their foreground stays unchanged.
            Lab_DB.BackColor = Color.FromArgb(10, 10, 10)
            LabSymbole.BackColor = Color.FromArgb(10, 10, 10)
            '********************************************************************************************
        End If
        '**************** AEFVFL2 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the list settings page. ViewLab80 is the page heading and receives
            ' only a background.
            ViewLab80.BackColor = Color.FromArgb(10, 10, 10)                ' "LISTEN EINSTELLUNGEN"
            '********************************************************************************************
            CoFeld1.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld1
            CoFeld2.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld2
            CoFeld3.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld3
            CoFeld4.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld4
            CoFeld5.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld5
            CoFeld6.BackColor = Grund.ASet.f7_Color3                        ' Combobox Feld6
            CoArt1.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart1
            CoArt2.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart2
            CoArt3.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart3
            CoArt4.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart4
            CoArt5.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart5
            CoArt6.BackColor = Grund.ASet.f7_Color3                         ' Combobox Feldart6
            '********************************************************************************************
            CheckCol8.BackColor = Color.FromArgb(10, 10, 10)                        ' Letze Anmeldung
            CheckCol9.BackColor = Color.FromArgb(10, 10, 10)                        ' Wiederholung
            CheckCol11.BackColor = Color.FromArgb(10, 10, 10)                       ' Icons
            CheckCol12.BackColor = Color.FromArgb(10, 10, 10)                       ' Icons
            CheckHeader.BackColor = Color.FromArgb(10, 10, 10)                      ' Listenkopf
            CheckRowColor.BackColor = Color.FromArgb(10, 10, 10)                    ' Zeilenfärbung in der Liste
            CheckFolUnder.BackColor = Color.FromArgb(10, 10, 10)                    ' Follower und Tree unterstrich
            CheckGitter.BackColor = Color.FromArgb(10, 10, 10)                      ' Gitterlinien
            ' Bez198 to Bez201 here, and Bez211 and Bez212 below, receive only a background.
            ' Bez202 to Bez210 and Bez214 are also listed again further down for white text, so
            ' only that group changes both properties.
            Bez198.BackColor = Color.FromArgb(10, 10, 10)                           ' "Spaltenköpfe:"
            Bez199.BackColor = Color.FromArgb(10, 10, 10)                           ' "Spaltenbreite automatisch anpassen:"
            Bez200.BackColor = Color.FromArgb(10, 10, 10)                           ' "Listen-Darstellung"
            Bez201.BackColor = Color.FromArgb(10, 10, 10)                           ' "Gitterlinien"
            Bez202.BackColor = Color.FromArgb(10, 10, 10)                           ' "Vordergrund-TEXT-Farbe:"
            Bez203.BackColor = Color.FromArgb(10, 10, 10)                           ' "Einstellungen in Listen-Darstellung"
            Bez204.BackColor = Color.FromArgb(10, 10, 10)                           ' "Letze Anmeldung"
            Bez205.BackColor = Color.FromArgb(10, 10, 10)                           ' "Wiederholung"
            Bez206.BackColor = Color.FromArgb(10, 10, 10)                           ' "Rang-Icons"
            Bez207.BackColor = Color.FromArgb(10, 10, 10)                           ' "Icons"
            Bez208.BackColor = Color.FromArgb(10, 10, 10)                           ' "Listenkopf"
            Bez209.BackColor = Color.FromArgb(10, 10, 10)                           ' "Follower und Tree unterstreichen:"
            Bez210.BackColor = Color.FromArgb(10, 10, 10)                           ' "Gitterlinien"
            Bez211.BackColor = Color.FromArgb(10, 10, 10)                           ' "Symbol"
            Bez212.BackColor = Color.FromArgb(10, 10, 10)                           ' "Mark"
            Bez214.BackColor = Color.FromArgb(10, 10, 10)                           ' "Hintergrund-ZEILEN-Farbe"
            '********************************************************************************************
            CoFeld1.ForeColor = Color.White
            ' Together with the CoFeld1 line above, this starts the white-text list for the twelve
            ' combos. It mirrors the f7_Color3 fill list, so each of them gets both properties.
            CoFeld2.ForeColor = Color.White
            CoFeld3.ForeColor = Color.White
            CoFeld4.ForeColor = Color.White
            CoFeld5.ForeColor = Color.White
            CoFeld6.ForeColor = Color.White
            CoArt1.ForeColor = Color.White
            CoArt2.ForeColor = Color.White
            CoArt3.ForeColor = Color.White
            CoArt4.ForeColor = Color.White
            CoArt5.ForeColor = Color.White
            CoArt6.ForeColor = Color.White
            '********************************************************************************************
            CheckCol8.ForeColor = Color.White
            CheckCol9.ForeColor = Color.White
            CheckCol11.ForeColor = Color.White
            CheckCol12.ForeColor = Color.White
            CheckHeader.ForeColor = Color.White
            ' These Bez labels are the text-color group referred to above. Bez211 and Bez212 are
            ' missing from this list and keep their existing foreground.
            Bez202.ForeColor = Color.White                          ' "Vordergrund-TEXT-Farbe:"
            Bez203.ForeColor = Color.White                          ' "Einstellungen in Listen-Darstellung"
            Bez204.ForeColor = Color.White                          ' "Letze Anmeldung"
            Bez205.ForeColor = Color.White                          ' "Wiederholung"
            Bez206.ForeColor = Color.White                          ' "Rang-Icons"
            Bez207.ForeColor = Color.White                          ' "Icons"
            Bez208.ForeColor = Color.White                          ' "Listenkopf"
            Bez209.ForeColor = Color.White                          ' "Follower und Tree unterstreichen:"
            Bez210.ForeColor = Color.White                          ' "Gitterlinien"
            Bez214.ForeColor = Color.White                          ' "Hintergrund-ZEILEN-Farbe"
            '********************************************************************************************
            CheckRowColor.ForeColor = Color.White
            CheckFolUnder.ForeColor = Color.White
            ' CheckMark appears only at this point, with both fill and text set together, rather
            ' than in the earlier check box lists of this block.
            CheckMark.BackColor = Color.FromArgb(10, 10, 10)
            CheckMark.ForeColor = Color.White
            CheckGitter.ForeColor = Color.White
            ' LabPic1 to LabPic3 receive only a background. With no foreground assigned, any text
            ' or image they show keeps its designer colors.
            LabPic1.BackColor = Color.FromArgb(10, 10, 10)
            LabPic2.BackColor = Color.FromArgb(10, 10, 10)                          ' "Symbol"
            LabPic3.BackColor = Color.FromArgb(10, 10, 10)                          ' "Mark"
        End If
        '**************** AEFVFL3 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the custom register page. Its heading ViewLab50 uses f7_Color3
            ' instead of the 10,10,10 given to the other page headings, so this heading follows
            ' the setting.
            ViewLab50.BackColor = Grund.ASet.f7_Color3          ' "Konfiguration der EIGENEN REGISTER"
            '********************************************************************************************
            ListView2.BackColor = Color.FromArgb(10, 10, 10)                    ' Liste "Datenbankfelder"
            ListView2.ForeColor = Color.White
            ' RegBez01, CheckSymReg2 and CheckColorReg take the f7_Color3 fill. BezFont gets the
            ' fixed near-black fill instead. The text of the three controls below is white.
            RegBez01.BackColor = Grund.ASet.f7_Color3                           ' "Namen in der Registerleiste"
            BezFont.BackColor = Color.FromArgb(10, 10, 10)
            CheckSymReg2.BackColor = Grund.ASet.f7_Color3
            CheckColorReg.BackColor = Grund.ASet.f7_Color3
            '********************************************************************************************
            BezFont.ForeColor = Color.White
            CheckSymReg2.ForeColor = Color.White
            CheckColorReg.ForeColor = Color.White
        End If
        '**************** AEFVFL4 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' PanelA is lighter at 30,30,30, and the column captions Ab1 to Ab6 sit on it at
            ' 50,50,50. The captions stay distinguishable from the panel, and both stay distinct
            ' from the 10,10,10 page elements elsewhere.
            PanelA.BackColor = Color.FromArgb(30, 30, 30)
            '********************************************************************************************
            Ab1.BackColor = Color.FromArgb(50, 50, 50)                      ' "Registername"
            Ab2.BackColor = Color.FromArgb(50, 50, 50)                      ' "Feld 1"
            Ab3.BackColor = Color.FromArgb(50, 50, 50)                      ' "Feld 2"
            Ab4.BackColor = Color.FromArgb(50, 50, 50)                      ' "Feld 3"
            Ab5.BackColor = Color.FromArgb(50, 50, 50)                      ' "Feld 4"
            Ab6.BackColor = Color.FromArgb(50, 50, 50)                      ' "Feld 5"
            ' Only the text of Bez56 and CheckZusatz changes, and it takes the f7_Color1 setting;
            ' their backgrounds are untouched.
            Bez56.ForeColor = Grund.ASet.f7_Color1                          ' "Tabs für Zusatzinfos und Verlauf:"
            CheckZusatz.ForeColor = Grund.ASet.f7_Color1                    ' "Fenster als Schieber anzeigen
            '********************************************************************************************
            RegName1.BackColor = Grund.ASet.f7_Color3                       ' Registername eingabe
            Text50.BackColor = Grund.ASet.f7_Color3                         ' Eingabe1
            Text51.BackColor = Grund.ASet.f7_Color3                         ' Eingabe2
            Text52.BackColor = Grund.ASet.f7_Color3                         ' Eingabe3
            Text53.BackColor = Grund.ASet.f7_Color3                         ' Eingabe4
            Text54.BackColor = Grund.ASet.f7_Color3                         ' Eingabe5
            Text55.BackColor = Grund.ASet.f7_Color3                         ' Eingabe6
            '********************************************************************************************
            RegName1.ForeColor = Grund.ASet.f7_Color2                         ' Registername eingabe
            Text50.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe1
            Text51.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe2
            Text52.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe3
            Text53.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe4
            Text54.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe5
            Text55.ForeColor = Grund.ASet.f7_Color2                             ' Eingabe6
            '********************************************************************************************
            ComboFeld1.BackColor = Grund.ASet.f7_Color3                      ' Combo1
            ComboFeld2.BackColor = Grund.ASet.f7_Color3                      ' Combo2
            ComboFeld3.BackColor = Grund.ASet.f7_Color3                      ' Combo3
            ComboFeld4.BackColor = Grund.ASet.f7_Color3                      ' Combo4
            ComboFeld5.BackColor = Grund.ASet.f7_Color3                      ' Combo5
            ComboFeld6.BackColor = Grund.ASet.f7_Color3                      ' Combo6
            '********************************************************************************************
            ComboFeld1.ForeColor = Grund.ASet.f7_Color2                        ' Combo1
            ComboFeld2.ForeColor = Grund.ASet.f7_Color2                        ' Combo2
            ComboFeld3.ForeColor = Grund.ASet.f7_Color2                        ' Combo3
            ComboFeld4.ForeColor = Grund.ASet.f7_Color2                        ' Combo4
            ComboFeld5.ForeColor = Grund.ASet.f7_Color2                        ' Combo5
            ComboFeld6.ForeColor = Grund.ASet.f7_Color2                        ' Combo6
            '********************************************************************************************
            ComboPos1.BackColor = Grund.ASet.f7_Color3                       ' Combo1
            ComboPos2.BackColor = Grund.ASet.f7_Color3                       ' Combo2
            ComboPos3.BackColor = Grund.ASet.f7_Color3                       ' Combo3
            ComboPos4.BackColor = Grund.ASet.f7_Color3                       ' Combo4
            ComboPos5.BackColor = Grund.ASet.f7_Color3                       ' Combo5
            ComboPos6.BackColor = Grund.ASet.f7_Color3                       ' Combo6
            '********************************************************************************************
            ComboPos1.ForeColor = Grund.ASet.f7_Color2                         ' Combo1
            ComboPos2.ForeColor = Grund.ASet.f7_Color2                         ' Combo2
            ComboPos3.ForeColor = Grund.ASet.f7_Color2                         ' Combo3
            ComboPos4.ForeColor = Grund.ASet.f7_Color2                         ' Combo4
            ComboPos5.ForeColor = Grund.ASet.f7_Color2                         ' Combo5
            ComboPos6.ForeColor = Grund.ASet.f7_Color2                         ' Combo6
            '********************************************************************************************
            Lab1.ForeColor = Color.WhiteSmoke
            Lab2.ForeColor = Color.WhiteSmoke
            Lab3.ForeColor = Color.WhiteSmoke
            Lab4.ForeColor = Color.WhiteSmoke
            Lab5.ForeColor = Color.WhiteSmoke
            Lab6.ForeColor = Color.WhiteSmoke
            '********************************************************************************************
        End If
        '####################################################################################################
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the QuickView and USB controls. Panel71 gets the near-black fill,
            ' while the two path boxes use the editable-text pair of f7_Color3 fill and f7_Color2
            ' text.
            Panel71.BackColor = Color.FromArgb(10, 10, 10)          ' Panel im QuickView
            Text70.BackColor = Grund.ASet.f7_Color3                 ' "Pfad"
            Text71.BackColor = Grund.ASet.f7_Color3                 ' "Pfad"
            Text70.ForeColor = Grund.ASet.f7_Color2                 ' "Pfad"
            Text71.ForeColor = Grund.ASet.f7_Color2                 ' "Pfad"
            Bez70.BackColor = Color.FromArgb(10, 10, 10)            ' "2) VERKNÜPFUNG SPEICHERN:         "
            Bez71.BackColor = Color.FromArgb(10, 10, 10)            ' "ANSICHT im QuickView"     
            ' Bez71 is the only one of Bez70, Bez71, Bez73 and Bez78 that also gets a text color.
            ' The others keep their foreground.
            Bez71.ForeColor = Color.White
            Bez73.BackColor = Color.FromArgb(10, 10, 10)            ' "USB-Links entfernen"
            Bez78.BackColor = Color.FromArgb(10, 10, 10)            ' "USB-Links verifizieren:"
            '********************************************************************************************
            CheckWriteOff.BackColor = Color.FromArgb(10, 10, 10)    ' "Schreibvorgänge protokollieren:"
            CheckSafeAll.BackColor = Color.FromArgb(10, 10, 10)     ' "Alle USB-Links entfernen"
            CheckSuspend.BackColor = Color.FromArgb(10, 10, 10)     ' "Schnellstart beim Einschalten Ihres Computers aktivieren:"
            '********************************************************************************************
            CheckWriteOff.ForeColor = Grund.ASet.f7_Color1          ' "Schreibvorgänge protokollieren:"
            CheckSafeAll.ForeColor = Grund.ASet.f7_Color1           ' "Alle USB-Links entfernen"
            CheckSuspend.ForeColor = Grund.ASet.f7_Color1           ' "Schnellstart beim Einschalten Ihres Computers aktivieren:"
            '********************************************************************************************
        End If
        '**************** AEFVFL5 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the backup page. The heading and PicBkp receive only the
            ' near-black background.
            ViewLab400.BackColor = Color.FromArgb(10, 10, 10)             ' "EINSTELLUNGEN FÜR DIE BACKUP-SICHERUNG"
            PicBkp.BackColor = Color.FromArgb(10, 10, 10)               ' "Backup"
            '********************************************************************************************
            TextBackup.BackColor = Grund.ASet.f7_Color3                 ' TextBox "Backup-Pfad"
            TextBackup.ForeColor = Grund.ASet.f7_Color2                 ' TextBox "Backup-Pfad"
            '********************************************************************************************
            Bez501.BackColor = Color.FromArgb(10, 10, 10)               ' "1) Backupset aktivieren:"
            Bez502.BackColor = Color.FromArgb(10, 10, 10)               ' "2) Backupsatz benennen:"
            Bez503.BackColor = Color.FromArgb(10, 10, 10)               ' "3) Zielpfad auswählen:"
            Bez504.BackColor = Color.FromArgb(10, 10, 10)               ' "4) Backupverlauf einsehen:"
            '********************************************************************************************
            Bez502.ForeColor = Grund.ASet.f7_Color1
            Bez503.ForeColor = Grund.ASet.f7_Color1
            Bez504.ForeColor = Grund.ASet.f7_Color1
            '********************************************************************************************
            LabBkpInfo.BackColor = Color.FromArgb(10, 10, 10)           ' LABEL "Backup Info läuft "
            '********************************************************************************************
            LabNetBKPDrive.BackColor = Color.FromArgb(10, 10, 10)               ' Webseite
            ' LabBackNO, ComboAnz and CheckBackNO form the delete-after group. ComboAnz is given
            ' the fixed near-black fill and white text, not the f7_Color3 pair used by the other
            ' combos on this page's neighbors.
            LabBackNO.BackColor = Color.FromArgb(10, 10, 10)            ' "Löschen nach"
            ComboAnz.BackColor = Color.FromArgb(10, 10, 10)             ' "Löschen nach" Combo
            ComboAnz.ForeColor = Color.White
            CheckBackNO.BackColor = Color.FromArgb(10, 10, 10)          ' Checkbox "Löschen nach"
            CheckBackNO.ForeColor = Color.White
            '********************************************************************************************
            TextBackup.BackColor = Grund.ASet.f7_Color3                 ' TextBox "Backup-Pfad"
            TextBackup.ForeColor = Grund.ASet.f7_Color2                 ' TextBox "Backup-Pfad"
            '********************************************************************************************
        End If
        '**************** AEFVFL6 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the info page. The panel, heading and labels here get the
            ' near-black fill; only some of them get a text color below.
            PanelInfo.BackColor = Color.FromArgb(10, 10, 10)            ' FZS "Panel Info-Webseiten"
            ViewLab40.BackColor = Color.FromArgb(10, 10, 10)            ' FZS "INFO-TEXT"
            Bez40.BackColor = Color.FromArgb(10, 10, 10)                ' "1) Favorisierte Netzwerk-Computer/-Daten als      Favorit speichern:  "
            Bez41.BackColor = Color.FromArgb(10, 10, 10)                ' "2) Symbol hinzufügen oder entfernen:"
            LabMaxList.BackColor = Color.FromArgb(10, 10, 10)
            BezInfo.BackColor = Color.FromArgb(10, 10, 10)
            '********************************************************************************************
            Bez41.ForeColor = Grund.ASet.f7_Color1
            LabMaxList.ForeColor = Grund.ASet.f7_Color1
            BezInfo.ForeColor = Grund.ASet.f7_Color2
            '********************************************************************************************
            ComboB1.BackColor = Grund.ASet.f7_Color3                    ' FZS "ComboBox Symbole"
            ListBox1.BackColor = Grund.ASet.f7_Color3                   ' FZS "LISTBOX SYMBOLE"
            TextEdit.BackColor = Grund.ASet.f7_Color3                     ' FZS "EDIT-TEXT-Label"
            TextEdit.ForeColor = Grund.ASet.f7_Color2                   ' FZS "EDIT-TEXT-Label"
            ComboB1.ForeColor = Grund.ASet.f7_Color2                    ' FZS "ComboBox Symbole"
            ListBox1.ForeColor = Grund.ASet.f7_Color2                   ' FZS "LISTBOX SYMBOLE"
            '********************************************************************************************
            CheckMaske.BackColor = Grund.ASet.f7_Color0
            CheckMaske.ForeColor = Grund.ASet.f7_Color1
        End If
        '**************** AEFVFL7 ***************************************************************************
        If Grund.ASet.f1_DarkMode = True Then
            ' This block covers the external page. It has five parallel rows numbered 400 to 404,
            ' each with a text box, a picture and a label. The text boxes use the editable-text
            ' pair.
            PanelExt.BackColor = Color.FromArgb(10, 10, 10)             ' "Panel Extern CONTAINER"
            TextExt400.BackColor = Grund.ASet.f7_Color3                 ' "Textfelder"
            TextExt401.BackColor = Grund.ASet.f7_Color3                 ' "Textfelder"
            TextExt402.BackColor = Grund.ASet.f7_Color3                 ' "Textfelder"
            TextExt403.BackColor = Grund.ASet.f7_Color3                 ' "Textfelder"
            TextExt404.BackColor = Grund.ASet.f7_Color3                 ' "Textfelder"
            TextExt400.ForeColor = Grund.ASet.f7_Color2                 ' "Textfelder"
            TextExt401.ForeColor = Grund.ASet.f7_Color2                 ' "Textfelder"
            TextExt402.ForeColor = Grund.ASet.f7_Color2                 ' "Textfelder"
            TextExt403.ForeColor = Grund.ASet.f7_Color2                 ' "Textfelder"
            TextExt404.ForeColor = Grund.ASet.f7_Color2                 ' "Textfelder"
            '********************************************************************************************
            Picture400.BackColor = Color.FromArgb(10, 10, 10)           ' "Pictures"
            Picture401.BackColor = Color.FromArgb(10, 10, 10)           ' "Pictures"
            Picture402.BackColor = Color.FromArgb(10, 10, 10)           ' "Pictures"
            Picture403.BackColor = Color.FromArgb(10, 10, 10)           ' "Pictures"
            Picture404.BackColor = Color.FromArgb(10, 10, 10)           ' "Pictures"
            '********************************************************************************************
            Bez400.BackColor = Color.FromArgb(10, 10, 10)               ' "LABEL"
            Bez401.BackColor = Color.FromArgb(10, 10, 10)               ' "LABEL"
            Bez402.BackColor = Color.FromArgb(10, 10, 10)               ' "LABEL"
            Bez403.BackColor = Color.FromArgb(10, 10, 10)               ' "LABEL"
            Bez404.BackColor = Color.FromArgb(10, 10, 10)               ' "LABEL"
            '********************************************************************************************
        End If
        '############################
        If Grund.ASet.f1_DarkMode = True Then
            ' This final block uses pure Color.Black rather than 10,10,10 for the bottom strip and
            ' the calendar controls, so these are a shade darker than the page labels above.
            Lab_Unten.BackColor = Color.Black
            Bez01.BackColor = Color.Black                                       '             Panel 'PROGRAMMVERSION steht noch da'
            Bez02.BackColor = Color.Black
            Bez03.BackColor = Color.Black
            ' LabBottom takes f7_Color3, and LabCopyright then copies it on the next line. That
            ' copy only picks up the new value if it stays after this assignment.
            LabBottom.BackColor = Grund.ASet.f7_Color3             '             PANEL
            LabCopyright.BackColor = LabBottom.BackColor
            '************************************************************************************************
            CheckKW.BackColor = Color.Black
            CheckKW.ForeColor = Color.Gainsboro
            CheckHeute.BackColor = Color.Black
            CheckHeute.ForeColor = Color.Gainsboro
            CheckGeb.BackColor = Color.Black
            CheckGeb.ForeColor = Color.Gainsboro
            CheckFest.BackColor = Color.Black
            CheckFest.ForeColor = Color.Gainsboro
            CheckTermin.BackColor = Color.Black
            CheckTermin.ForeColor = Color.Gainsboro
            CheckErster.BackColor = Color.Black
            CheckErster.ForeColor = Color.Gainsboro
            CheckUserStartDate.BackColor = Color.Black
            CheckUserStartDate.ForeColor = Color.Gainsboro
            CheckSym.BackColor = Color.Black
            CheckSym.ForeColor = Color.Gainsboro
            CheckMonatTag.BackColor = Color.Black
            CheckMonatTag.ForeColor = Color.Gainsboro
            CheckMonatTagEnde.BackColor = Color.Black
            CheckMonatTagEnde.ForeColor = Color.Gainsboro
            CheckMoon.BackColor = Color.Black
            CheckMoon.ForeColor = Color.Gainsboro
            ' The three calendar combos use the editable-text pair, an f7_Color3 fill with
            ' f7_Color2 text, unlike the calendar check boxes and labels.
            ComboCalWidth.BackColor = Grund.ASet.f7_Color3
            ComboCalWidth.ForeColor = Grund.ASet.f7_Color2
            ComboAnzDays.BackColor = Grund.ASet.f7_Color3
            ComboAnzDays.ForeColor = Grund.ASet.f7_Color2
            ComboAnzHeute.BackColor = Grund.ASet.f7_Color3
            ComboAnzHeute.ForeColor = Grund.ASet.f7_Color2
            ' LabCalWidth and LabComboAnzDays match the calendar check boxes, with a black fill
            ' and Gainsboro text.
            LabCalWidth.BackColor = Color.Black
            LabCalWidth.ForeColor = Color.Gainsboro
            LabComboAnzDays.BackColor = Color.Black
            LabComboAnzDays.ForeColor = Color.Gainsboro
            ' This is the last write to CheckCalView.BackColor, so it replaces the 10,10,10 set in
            ' the general page block. The white text from that block remains, so this check box
            ' ends with white text, not the Gainsboro of the other calendar check boxes.
            CheckCalView.BackColor = Color.Black
        End If

    End Sub

#End Region

End Class
