' Sets up the form on load in one of two modes, chosen by Form21View: a database-details view that
' reads bank settings, or a record-details view that reads file settings and calls Navigation.
' Load stores DataIndex in DataindexOld, and closing compares the two to tell whether the record
' index changed. IsStart is set only at the end of Load, so the Escape close and the splitter
' limit act only after setup. The size saved to ASet on closing is the size Load applies the next
' time.
Partial Public Class Form21
    Inherits System.Windows.Forms.Form

	Private Sub Form21_Load(sender As Object, e As EventArgs) Handles MyBase.Load

		Debug.Print(" |" & Reflection.MethodBase.GetCurrentMethod.Name)
		InWork = True		'als InWork markieren
		ANT21 = False		'form21 nicth offen - oder durch Click auf Mnu_Data_Bank gesetzt
		ANT21I = False
		DataTXX = 0
		DataindexOld = DataIndex
		With Me
			.Width = ASet.f21_Width
			.Height = ASet.f21_Height
			' Centres the form over Form1, e.g. Form1 with Left 100 and Width 1200 and this form
			' 800 wide gives Left 100 + 600 - 400 = 300.
			.Left = Form1.Width / 2 - .Width / 2 + Form1.Left
			.Top = Form1.Height / 2 - .Height / 2 + Form1.Top

		End With
		Form_Images_Load()
		Set_Color()
		FotoBox.Image = Nothing
		If Form21View Then
			'######################################################################################
			'### Form wird zum lesen der Daten aus der SQLite Datenbank benötigt, nicht zum öffnen
			'######################################################################################

			ListSet.Tag = True
			ToolS.Visible = False
			MenuS.Visible = False
			Lab_STA.Visible = False
			LabInfo.Visible = False
			LabAdress.Visible = False
			MenuS_GrpData.Visible = False
			PanelBLab.BackColor = Color.FromArgb(41, 61, 120)
			PanelBLab.Text = "Details Datenbank"
			PanelBPic.Image = My.Resources.panel_dark
			Read_Settings_Bank()

		Else
			'########################################################
			'### Form wird zum öffnen von Datensätzen benötigt (Mode: Detail)
			'########################################################

			ListSet.Tag = False		'für listSet_SelectedIndexChanged
			ToolS.Visible = True
			MenuS.Visible = False
			MenuS_GrpData.Visible = True
			LabAdress.Text = ""
			LabAdress.Visible = True
			PanelBLab.BackColor = Color.DarkKhaki
			PanelBLab.Text = "Details Datensatz"
			PanelBPic.Image = My.Resources.panel_kaki
			Read_Settings_File(True)
			Navigation()
		End If
		If ListSet.Items.Count > 0 Then
			ListSet.Focus()	'zuerst Fokus auf Listbox setzen, sonst geht die Activierung nicht
			ListSet.Items(0).Selected = True
			ListSet.Items(0).Focused = True
			ListSet.EnsureVisible(0)
			ListSet.Select()
		End If
		Menu_Set()
		IsStart = True  'form 21 wurde gestartet
		Form1.Cursor = Cursors.Default
	End Sub
	Private Sub Form21_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

		InWork = False
		GetFiles = Nothing
		DelFiles = Nothing
		GetFilesAnz = 0

		' Only a changed index is handed on; if it is unchanged, DataTXX stays 0 and ANT21I stays
		' False as Load left them.
		If DataindexOld = DataIndex Then
		Else
			DataTXX = DataIndex		'übergibt den veränderten Index an den Nachfolgedurchlauf - siehe ListDirector(......)
			ANT21I = True			'Changed
		End If

		ASet.f21_Width = Me.Width
		ASet.f21_Height = Me.Height

	End Sub
	Private Sub Form21_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
		' Records the size at the start of a resize in ResizeW and ResizeH; the handlers here do
		' not read them back.
		ResizeW = Me.Width
		ResizeH = Me.Height
	End Sub
	Private Sub Form21_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
		' If either side is too small, both are reset; the Form1 check runs second, so it wins
		' when Form1 is smaller than 800x600.
		If Me.Width < 800 Or Me.Height < 600 Then
			Me.Width = 800
			Me.Height = 600
		End If
		If Me.Width > Form1.Width Or Me.Height > Form1.Height Then
			Me.Width = Form1.Width
			Me.Height = Form1.Height
		End If
		If ListSet.Items.Count > 0 Then
			' Width -1 fits column 0 to its longest item and -2 fits column 1 to its header.
			ListSet.Columns(0).Width = -1
			ListSet.Columns(1).Width = -2
		End If
	End Sub
	Private Sub Form21_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape And IsStart Then Me.Close()
	End Sub
	Private Sub SplitC_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitC.SplitterMoved
		' Caps the left panel at 256 pixels once Load has finished.
		If IsStart And SplitC.SplitterDistance > 256 Then SplitC.SplitterDistance = 256
	End Sub
End Class
