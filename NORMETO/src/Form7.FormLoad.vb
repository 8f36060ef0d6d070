' Prepares the options form when it loads and saves its state when it closes. Loading centres the
' form over Form1 and picks an icon for dark or light mode. It resets the shared flags, fills the
' image lists, applies colours, fills the controls through the Read_ routines and opens a tab.
' Escape closes the form only after loading has finished. Closing clears the flags and stores the
' selected tab's name, so the next load opens that tab again.
Imports System.Reflection

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Private Form7_select_Label As Boolean
    Private Form7_select_Label_mem As Label
    Private Form7_select_Label_color As Color
    ''' <summary>
    ''' ErrColor is the starting value for the remembered colour of the selected label.
    ''' </summary>
    Private ReadOnly ErrColor As Color = Color.Red

    Private Sub Form7_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Debug.Print("           ")
        Debug.Print(" |" & MethodBase.GetCurrentMethod().Name)
        On Error Resume Next

        With Me
            .Text = "Optionen - Einstellungen ..."

            If ASet.f1_DarkMode Then
                Me.Icon = My.Resources.ico_datenbank_settings_d
            Else
                Me.Icon = My.Resources.ico_datenbank_settings_w
            End If

            ' Example: Form1 Width 800 and Left 100, this form Width 400, gives Left = 400 - 200 +
            ' 100 = 300.
            .Left = (Form1.Width / 2) - (.Width / 2) + Form1.Left
            .Top = (Form1.Height / 2) - (.Height / 2) + Form1.Top

        End With

        Form7OK = False
        InWork = True
        Form7SaveSettings = False

        Form6_Shutdown()

        ToolTippN.Active = ASet.f7_chkQuickInfo

        ButDeleteTopOrg = But_Delete.Top

        ' == TabControl7 ==

        TabControl7.Top = -16

        PanelR_White.Left = TabControl7.Width + TabControl7.Left - PanelR_White.Width
        PanelB_White.Top = TabControl7.Height + TabControl7.Top - PanelB_White.Height

        PanelT_White.Top = -20

        ButZA.FlatAppearance.MouseOverBackColor = RegColor_ZA     ' Hover-Farbe ZA
        ButZB.FlatAppearance.MouseOverBackColor = RegColor_ZB     ' Hover-Farbe ZB
        ButZC.FlatAppearance.MouseOverBackColor = RegColor_ZC     ' Hover-Farbe ZC

        Form7_ImageLoad()

        Set_Color()


        ' == Werte setzen ==

        Read_Default()
        Read_View()
        Read_Reihenfolge()
        Read_Passwort()
        Read_Backup()
        Read_Listen()
        Read_Zusatz()

        GET_Auswahl_But(ASet.f7_ABC_Mark, False)

        Read_GrpIndex()
        Read_Extern()
        Read_Cal()


        If ASet.f7_chkWav = True Then My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)
        If ASet.f7_CalView = False And ASet.f7_TabShow = "TabCal" Then
            ASet.f7_TabShow = "TabView"
        End If

        Tab_Set()

        Tab_Load(ASet.f7_TabShow)

        But_Leg_Start()

        But_OK.Visible = False
        But_OK_Settings.Visible = False

        ' But_Start becomes True only here, near the end of loading, so Form7_KeyDown ignores
        ' Escape until then.
        But_Start = True

        Form7_select_Label = False
        Form7_select_Label_mem = Nothing
        Form7_select_Label_color = ErrColor
        AntList = False

        Me.Visible = True

        If Form7SetTab = 1 Then
            TreeText.Focus()
        End If

        LineMenu.Left = MadPoint20.Left - 10

        Form1.Cursor = Cursors.Default



        NoCheckbox = False
        On Error GoTo 0

    End Sub

    Private Sub Form7_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape And But_Start Then
            Me.Close()
        End If
    End Sub

    Private Sub Form7_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        InWork = False

        AniStop = True

        Form7SetTab = 0

        ' This name becomes ASet.f7_TabShow, which the next Form7_Load passes to Tab_Load.
        If TabControl7.SelectedTab IsNot Nothing Then ASet.f7_TabShow = TabControl7.SelectedTab.Name

    End Sub

    Private Sub Form7_ImageLoad()

        ' RegisterImages is cleared first, so reloading does not add ImgRegA entries 1 to 10 a
        ' second time.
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


        ' ImgOrd16 entry 0 is added twice, so positions 0 and 1 hold the same image and entry 9 is
        ' at position 2.
        GruppenImages.Images.Add(ImgOrd16(0))
        GruppenImages.Images.Add(ImgOrd16(0))
        GruppenImages.Images.Add(ImgOrd16(9))

    End Sub

#Region " Dim's / Const's"

#End Region

End Class
