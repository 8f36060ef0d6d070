' Runs timed effects on the main form with Async Subs that loop over Task.Delay, so each step runs
' on the UI thread between awaits without blocking it. The state lives in form-level fields: run
' flags such as AniKurzAn, Foto_AniRun, AniRun, FotoBig_Run and HeuteAniRun, and escape flags such
' as Foto_AniESC and HeuteAniESC that other handlers can set to end a loop early. Several loops
' also stop when their panel is hidden. The rename helpers delay a call by 100 ms, the photo
' routines fade an image or grow an enlarged view, and the calendar routine blinks today's entry
' icon.
Imports System.Threading.Thread
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.DirectoryServices
Imports System.ComponentModel.TypeConverter
' --------------------------------------------------------------
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Structure BkpFile
        Public tName As String
        Public tDate As DateTime
    End Structure

#Region "Panel-Kurz"
    ''' <summary>
    ''' Blinks the short panel's splitter: orange for 1200 ms, then the Split2 color for 400 ms.
    ''' AniKurzAn stops a second loop from starting and is cleared only after the loop ends. AniSet
    ''' keeps the phase between runs. The test comes after the body, so one toggle happens even if
    ''' PanelKurz is already hidden.
    ''' </summary>
    Private Async Sub Ani_Kurz()
        If AniKurzAn = False Then
            AniKurzAn = True
            Do
                If AniSet = False Then
                    AniSet = True
                    PanelSplitKurz.BackColor = Color.DarkOrange
                    Await Task.Delay(1200)
                Else
                    AniSet = False
                    PanelSplitKurz.BackColor = Split2.BackColor
                    Await Task.Delay(400)
                End If
            Loop While PanelKurz.Visible
            AniKurzAn = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The method returns to the caller at the Await, and the rename runs 100
    ''' milliseconds later.
    ''' </summary>
    Private Async Sub Rename_DB(LL As String)
        Await Task.Delay(100)
        Intern_DB_Rename(LL)
    End Sub


    ''' <summary>
    ''' Delays the group rename by 100 ms, the same way Rename_DB does.
    ''' </summary>
    Private Async Sub Rename_GRP(LL As String)
        Await Task.Delay(100)
        Intern_GRP_Rename(LL)
    End Sub

    ''' <summary>
    ''' Delays the call to Intern_Edit by 100 ms, the same way Rename_DB does.
    ''' </summary>
    Private Async Sub Rename_File(LL As String)
        Await Task.Delay(100)
        Intern_Edit(LL)
    End Sub

    ''' <summary>
    ''' Fades FotoB in steps of 40 alpha every 40 ms. Starting from 230, frames are drawn at 190,
    ''' 150, 110, 70 and 30, then -10 ends the loop, about 240 ms in all. After the loop the full
    ''' image and the view for ID are shown, and FotoB and its geometry fields are cleared.
    ''' </summary>
    Private Async Sub Foto_Ani_RGB(ID As Integer)
        Dim i As Integer
        i = 230
        If Foto_AniRun = False Then
            If isFullStart = True Then
                Foto_AniRun = True
                Foto_AniESC = False
                Do
                    ' Foto_AniESC is checked before and after each await because another handler
                    ' may set it during the delay. An early stop still runs the cleanup after the
                    ' loop.
                    If Foto_AniESC = True Then Exit Do
                    Await Task.Delay(40)
                    i = i - 40
                    If i <= 1 Then
                        Foto_AniESC = True
                        Exit Do
                    Else
                        If Foto_AniESC = False Then
                            FotoBox.Image = Foto_Alpha(FotoB, i)
                            FotoBox.Visible = True
                        End If
                    End If
                    If Foto_AniESC = True Then Exit Do
                Loop
                FotoBox.Image = FotoB
                Foto_SetView(ID)
                FotoB = Nothing
                FotoX = 0
                FotoY = 0
                FotoW = 0
                FotoH = 0
                Foto_AniRun = False
            Else
                Foto_AniRun = False
                Foto_AniESC = False
                FotoBox.Image = Foto_Alpha(FotoB, 0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Acts as a hover delay: FotoBig_ZZ counts 16 ms ticks, and the big photo opens after more
    ''' than 30 ticks (about half a second). If FotoBig_Run is set False first, the loop exits and
    ''' the panel is hidden.
    ''' </summary>
    Private Async Sub FotoBig_Ani()

        FotoBig_Run = True
        Do
            Await Task.Delay(16)
            FotoBig_ZZ += 1
            If FotoBig_ZZ > 30 Or FotoBig_Run = False Then Exit Do
        Loop
        If FotoBig_ZZ > 24 And FotoBig_Run = True Then
            Dim Flab As Integer
            ' When the status picture is shown, the right edge is pushed out to 4 px left of
            ' PictureSTA. Otherwise the offset is 1 px.
            If Grund.ASet.f7_chkStatus = True Then Flab = PictureSTA.Left - FotoBox.Left - FotoBox.Width - 4 Else Flab = 1
            If Grund.ASet.f1_DarkMode = True Then FotoBig.BackColor = Color.FromArgb(46, 46, 46) Else FotoBig.BackColor = Color.FromArgb(245, 245, 245)
            Dim pi As Integer = 64
            Foto_LoadBig(DataIndex)
            Dim FotoEnd As Integer = FotoBigMaxSize
            FotoBig_ZZ = 0
            FotoBig.Top = PanelB.Height + FotoBox.Top
            ' pi goes 56, 48 … 8, so there are seven frames, 10 ms apart, of size FotoEnd-56 up to
            ' FotoEnd-8. The right edge stays anchored to FotoBox's right edge plus Flab. At pi =
            ' 0 the loop exits before resizing.
            Do
                FotoBig_ZZ += 1
                pi -= 8
                If pi > 0 Then
                    FotoBig.Width = FotoEnd - pi
                    FotoBig.Height = FotoEnd - pi
                    FotoBig.Left = FotoBox.Left + FotoBox.Width - FotoBig.Width + Flab

                    ' Shows and focuses the panel only on the first frame, once it has a size and
                    ' position.
                    If FotoBig_ZZ = 1 Then
                        FotoBig.Visible = True
                        FotoBig.BringToFront()
                        FotoBig.Focus()
                    End If
                Else
                    Exit Do
                End If
                Await Task.Delay(10)
            Loop
        Else
            FotoBig.Visible = False
        End If

        FotoBig_ZZ = 0
        FotoBig_Run = False
    End Sub

    ''' <summary>
    ''' Toggles the legend: it slides up out of view if shown, or drops in from above if hidden.
    ''' AniRun blocks a second toggle while one is running. The legend's height depends on whether
    ''' the trash entry is shown.
    ''' </summary>
    Private Async Sub Ani_InfoText()
        Dim myinterval As Integer
        If AniRun = False Then
            AniRun = True
            If Grund.ASet.f1_DarkMode Then PanLeg_Pic12.Image = My.Resources.grp_logdark Else PanLeg_Pic12.Image = My.Resources.grp_log

            If Grund.ASet.f7_chkTrashNO = True Then
                PanLeg_Pic7.Visible = False
                PanelLeg_Lab7.Visible = False
                PanelLeg.Height = PanLeg_Pic7.Top + 10
            Else
                PanLeg_Pic7.Visible = True
                PanelLeg_Lab7.Visible = True
                PanelLeg.Height = PanLeg_Pic7.Top + PanLeg_Pic7.Height + 10
            End If


            ' AniLegBB means the legend is currently shown. That call slides it up in steps of
            ' 50.
            If AniLegBB = True Then
                myinterval = 50
                PanelLeg.Top = 0
                PanelLeg.Left = 0
                AniLegZZ = 0
                SymbolBlatt_GrpLeg.Image = My.Resources.dat_left_info16_full
            Else
                ' Slides in from Top = -Height by 20 px per 20 ms. Within 42 px of the top the
                ' step drops to 6. With Height 200: -200, -180 … -40, then -34 … -4, then 0.
                myinterval = 20
                PanelLeg.Top = -PanelLeg.Height
                PanelLeg.Left = 0
                SymbolBlatt_GrpLeg.Image = My.Resources.dat_top_16
                AniLegZZ = PanelLeg.Top
                PanelLeg.Visible = True
                PanelLeg.BringToFront()
                PanelLeg.Focus()
                If Grund.ASet.f7_chkWav = True Then My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)
            End If

            ' Or evaluates both sides here. Either a SecurePP value or debug mode shows entry 12.
            If Grund.SecurePP IsNot Nothing Or NormetoDebug = True Then
                PanLeg_Pic12.Visible = True
                PanelLeg_Lab12.Visible = True
            Else
                PanLeg_Pic12.Visible = False
                PanelLeg_Lab12.Visible = False
            End If

            Do
                If AniLegBB = True Then
                    ' Clamps to -Height so the slide-out ends exactly hidden and the exit test
                    ' below matches.
                    If AniLegZZ - myinterval < -PanelLeg.Height Then AniLegZZ = -PanelLeg.Height Else AniLegZZ -= myinterval
                    PanelLeg.Top = AniLegZZ
                    If PanelLeg.Top <= -PanelLeg.Height Then
                        PanelLeg.Visible = False
                        AniLegBB = False
                        Exit Do
                    End If
                Else
                    If AniLegZZ > -42 Then myinterval = 6
                    If AniLegZZ + myinterval > 0 Then AniLegZZ = 0 Else AniLegZZ += myinterval
                    PanelLeg.Top = AniLegZZ
                    If PanelLeg.Top >= 0 Then
                        PanelLeg.Visible = True
                        AniLegBB = True
                        Exit Do
                    End If
                End If
                Await Task.Delay(20)
                ' Validates the focused control after every frame.
                Me.Validate()
            Loop
            AniRun = False
        End If
    End Sub


    ''' <summary>
    ''' Blinks today's calendar item. ZZ counts 100 ms ticks. Image index 3 is set after 500 ms and
    ''' then shown for 1000 ms, and the last image is shown for 500 ms. The loop stops when
    ''' HeuteAniESC is set, PanelCal is hidden, either list is empty, or HeuteCalID is not above 0.
    ''' Index 0 is never blinked.
    ''' </summary>
    Private Async Sub HeuteAni_Start()

        Dim ZZ As Integer
        HeuteAniRun = True
        HeuteAniESC = False
        If HeuteCalID > 0 Then
            Do
                ZZ += 100
                Await Task.Delay(100)
                If HeuteAniESC = True Then Exit Do
                If HeuteAniSet = True Then
                    If ZZ = 500 Then
                        ZZ = 0
                        If ImageListCal.Images.Count > 0 And ListCal.Items.Count > 0 Then
                            If HeuteCalID > 0 Then
                                ListCal.Items(HeuteCalID).ImageIndex = 3
                            Else
                                HeuteAniESC = True
                                Exit Do
                            End If
                        Else
                            HeuteAniESC = True
                            Exit Do
                        End If
                        HeuteAniSet = False
                    End If
                Else
                    If ZZ = 1000 Then
                        ZZ = 0
                        If ImageListCal.Images.Count > 0 And ListCal.Items.Count > 0 Then
                            If HeuteCalID > 0 Then
                                ListCal.Items(HeuteCalID).ImageIndex = ImageListCal.Images.Count - 1
                            Else
                                HeuteAniESC = True
                                Exit Do
                            End If
                        Else
                            HeuteAniESC = True
                            Exit Do
                        End If
                        HeuteAniSet = True
                    End If
                End If
                If HeuteAniESC = True Then Exit Do
                If PanelCal.Visible = False Then Exit Do
            Loop
        End If

        ' HeuteAniRun is cleared on every exit path, including when the loop never starts.
        HeuteAniRun = False
    End Sub

End Class
