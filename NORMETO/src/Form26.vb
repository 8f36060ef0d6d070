''' <summary>
''' Load copies each stored print option from Grund.ASet into its control, and OK copies every
''' control back before setting Form26OK and closing. Escape, the cancel button or closing the
''' window leave ASet unchanged. InWork is raised on load and cleared in FormClosing, which runs on
''' every way the form closes. Set_Color applies the theme once the values are loaded.
''' </summary>
Public Class Form26

    ' Edits the ASet.f26_* values that PrintDoc_PrintPage and PrintGet_DataP read. Form26OK is
    ' set only through OK; Form26Multi is set by the caller and only read here.

    Private Sub Form26_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' InWork stays True while the dialog is open and is cleared only in Form26_FormClosing.
        Grund.InWork = True
        ' Reset on each load, so a cancelled dialog reports False even after an earlier one was
        ' confirmed.
        Grund.Form26OK = False

        ' Before a print of several entries OK leads on to the preview; from the preview it
        ' redraws it.
        If Grund.Form26Multi Then But_OK.Text = "&Vorschau" Else But_OK.Text = "&OK"

        ' The extra tabs carry the user's names, as in the card view.
        If Grund.DataRegNameA <> "" Then Chk_ZA.Text = Grund.DataRegNameA
        If Grund.DataRegNameB <> "" Then Chk_ZB.Text = Grund.DataRegNameB
        If Grund.DataRegNameC <> "" Then Chk_ZC.Text = Grund.DataRegNameC

        ' Each f26 value belongs to exactly one control. A new option needs a line here and in
        ' But_OK_Click, or it would not be saved back.
        With Grund.ASet
            TextHead.Text = .f26_Head
            TextWater.Text = .f26_Water
            Chk_Water45.Checked = .f26_Water45
            Chk_Date.Checked = .f26_Date
            Chk_Page.Checked = .f26_Page
            Chk_Sort.Checked = .f26_Sort
            Chk_Gray.Checked = .f26_Gray
            Chk_BigFont.Checked = .f26_BigFont
            Chk_Alias.Checked = .f26_Alias
            Chk_Data.Checked = .f26_Data
            Chk_Grp.Checked = .f26_Grp
            Chk_Sta.Checked = .f26_Sta
            Chk_Foto.Checked = .f26_Foto
            Chk_Links.Checked = .f26_Links
            Chk_Privat.Checked = .f26_Privat
            Chk_Office.Checked = .f26_Office
            Chk_Bank.Checked = .f26_Bank
            Chk_Other.Checked = .f26_Other
            Chk_ZA.Checked = .f26_ZA
            Chk_ZB.Checked = .f26_ZB
            Chk_ZC.Checked = .f26_ZC
            Chk_Bem.Checked = .f26_Bem
        End With

        Set_Color()
    End Sub

    Private Sub Set_Color()
        BackColor = Grund.ASet.f7_Color0
        Panel1.BackColor = Grund.ASet.f7_Color3
        ' Only the direct children of the two group boxes are recoloured. Controls nested inside
        ' those children keep their own colours.
        For Each g As GroupBox In New GroupBox() {GrpPage, GrpData}
            g.ForeColor = Grund.ASet.f7_Color1
            For Each c As Control In g.Controls
                c.ForeColor = Grund.ASet.f7_Color1
            Next
        Next
        For Each t As TextBox In New TextBox() {TextHead, TextWater}
            t.BackColor = Grund.ASet.f7_Color3
            t.ForeColor = Grund.ASet.f7_Color2
        Next
        ' In light mode the buttons keep their designer colours.
        If Grund.ASet.f1_DarkMode Then
            For Each b As Button In New Button() {But_OK, But_ESC}
                b.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
                b.BackColor = Color.FromArgb(70, 70, 70)
                b.ForeColor = Color.White
            Next
        End If
    End Sub

    Private Sub Form26_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without saving, just like the cancel button.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form26_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Grund.InWork = False
    End Sub

    ''' <summary>
    ''' All values are written before Form26OK is set, so the caller sees the new settings once it
    ''' finds the flag True.
    ''' </summary>
    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        With Grund.ASet
            .f26_Head = TextHead.Text
            .f26_Water = TextWater.Text
            .f26_Water45 = Chk_Water45.Checked
            .f26_Date = Chk_Date.Checked
            .f26_Page = Chk_Page.Checked
            .f26_Sort = Chk_Sort.Checked
            .f26_Gray = Chk_Gray.Checked
            .f26_BigFont = Chk_BigFont.Checked
            .f26_Alias = Chk_Alias.Checked
            .f26_Data = Chk_Data.Checked
            .f26_Grp = Chk_Grp.Checked
            .f26_Sta = Chk_Sta.Checked
            .f26_Foto = Chk_Foto.Checked
            .f26_Links = Chk_Links.Checked
            .f26_Privat = Chk_Privat.Checked
            .f26_Office = Chk_Office.Checked
            .f26_Bank = Chk_Bank.Checked
            .f26_Other = Chk_Other.Checked
            .f26_ZA = Chk_ZA.Checked
            .f26_ZB = Chk_ZB.Checked
            .f26_ZC = Chk_ZC.Checked
            .f26_Bem = Chk_Bem.Checked
        End With
        Grund.Form26OK = True
        Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

End Class
