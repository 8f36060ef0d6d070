' Runs three timed UI animations driven by async loops that wake every 20 or 500–1000 milliseconds
' on the UI thread. Pass_AniPlay slides PicLengend within Panel71, and Ext_AniPlay slides RtfBox
' within PanelExt, in the same way: a Who value picks the direction, a shared position field is
' stepped toward a panel edge, and an AnzPlay flag is true while the loop runs. Ani_LabPassPic
' blinks LabPass according to its Tag until AniStop becomes true.
Imports System.ComponentModel.DataAnnotations
Imports System.Net.NetworkInformation
Imports Renci.SshNet
Imports TagLib.Ape
Imports TagLib.Matroska
Imports TagLib
Imports System.Windows.Forms.VisualStyles.VisualStyleElement


Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Private Async Sub Pass_AniPlay()
        PassESC = False
        PassAnzPlay = True
        ' The step shrinks from 80 to 22 to 6 near the left edge, e.g. with Panel71.Left 100:
        ' 300→220 (220−160 falls short, so 22), →198… until within 22, then 6, and finally clamped
        ' at 100.
        PassSet = 80
        Do
            Await Threading.Tasks.Task.Delay(20)
            Select Case PassWho
                Case 0
                    If PassAniZZ - (PassSet * 2) < Panel71.Left Then PassSet = 22
                    If PassAniZZ - PassSet < Panel71.Left Then PassSet = 6
                    If PassAniZZ - PassSet < Panel71.Left Then PassAniZZ = Panel71.Left Else PassAniZZ = PassAniZZ - PassSet
                    ' PassAniZZ is clamped to the edge, so the stop is reached on the tick after
                    ' the picture arrives there.
                    If PicLengend.Left > Panel71.Left Then
                        PicLengend.Left = PassAniZZ
                        PicLengend.Refresh()
                    Else But_Standard.Visible = False : Exit Do
                    End If
                Case 1
                    ' Moving right keeps the full step and clamps at the panel's right edge; one
                    ' tick later the picture is hidden and But_Standard is shown.
                    If PassAniZZ + PassSet < Panel71.Left + Panel71.Width Then PassAniZZ = PassAniZZ + PassSet Else PassAniZZ = Panel71.Left + Panel71.Width
                    If PicLengend.Left < Panel71.Left + Panel71.Width Then
                        PicLengend.Left = PassAniZZ
                        PicLengend.Refresh()
                    Else PicLengend.Visible = False : But_Standard.Visible = True : Exit Do
                    End If
            End Select
        Loop Until PassESC = True
        PassAnzPlay = False
    End Sub

    Private Async Sub Ani_LabPassPic()
        Do
            ' Tag 1 blinks the label, 1 s shown and 0.5 s hidden; any other Tag keeps it hidden
            ' while polling every 0.5 s.
            If CInt(LabPass.Tag) = 1 Then 'Anzeigen
                If LabPass.Visible = True Then 'Am ANzeigen
                    LabPass.Visible = False
                    Await Threading.Tasks.Task.Delay(500)
                Else 'Ausblenden
                    LabPass.Visible = True
                    Await Threading.Tasks.Task.Delay(1000)
                End If
            Else 'Ausblenden
                LabPass.Visible = False
                Await Threading.Tasks.Task.Delay(500)
            End If
        Loop While AniStop = False
        LabPass.Visible = False
    End Sub

    Private Structure ZZZZW
        Dim zID As Integer
        Dim RegN, Dat1, Dat2, Dat3, Dat4, Dat5, Dat6 As String
        Dim Set1, Set2, Set3, Set4, Set5, Set6, Pos1, Pos2, Pos3, Pos4, Pos5, Pos6 As Integer
        Dim Chk As Boolean
    End Structure


    Private Async Sub Ext_AniPlay()
        ExtAnzPlay = True
        ExtSet = 80
        Do
            Await Threading.Tasks.Task.Delay(20)
            Select Case ExtWho
                Case 0
                    ' Same decelerating steps as Pass_AniPlay, applied to RtfBox within PanelExt.
                    If ExtAniZZ - (ExtSet * 2) < PanelExt.Left Then ExtSet = 22
                    If ExtAniZZ - ExtSet < PanelExt.Left Then ExtSet = 6
                    If ExtAniZZ - ExtSet < PanelExt.Left Then ExtAniZZ = PanelExt.Left Else ExtAniZZ = ExtAniZZ - ExtSet
                    If RtfBox.Left > PanelExt.Left Then
                        RtfBox.Left = ExtAniZZ
                        RtfBox.Refresh()
                    Else
                        ' This loop has no exit condition of its own, so these Exit Do branches
                        ' are its only way to end.
                        Exit Do
                    End If
                Case 1
                    If ExtAniZZ + ExtSet < PanelExt.Left + PanelExt.Width Then ExtAniZZ = ExtAniZZ + ExtSet Else ExtAniZZ = PanelExt.Left + PanelExt.Width
                    If RtfBox.Left < PanelExt.Left + PanelExt.Width Then
                        RtfBox.Left = ExtAniZZ
                        RtfBox.Refresh()
                    Else RtfBox.Visible = False
                        Exit Do
                    End If
            End Select
            Me.Validate()
        Loop
        ExtAnzPlay = False
    End Sub

End Class
