' Builds the calendar list view on this form. It first turns stored appointments into dated
' occurrences, then walks day by day from a configured start date, adding one row per day plus
' optional month header, holiday, appointment and birthday rows, each placed in its month's group.
' The TER appointment array is rewritten in place: copies generated by an earlier load (Temp) are
' dropped, new copies for recurring entries are appended, and the whole array is sorted by a
' date-time-name key, so repeated loads don't pile up copies. Every row's Tag begins with a marker
' ("~" month, "*" day, "?" holiday, "+"/"-" appointment, "#" birthday), and the final selection
' step searches these tags for Form81_KEY. Afterwards column widths are fitted and one row is
' selected: today, the row matching Form81_KEY, or the earlier ListCalIndex.
Partial Public Class Form1

	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Rebuilds ListCal from scratch. With Heute = True, the today row is selected at the end
	''' instead of the Form81_KEY match or the earlier selection. Nothing is built unless the
	''' calendar view setting is on and no open error is flagged, but PanelCal visibility still
	''' follows the setting in every case.
	''' </summary>
	Private Sub ListCal_Load(Optional Heute As Boolean = False)

		Dim i As Integer, m As Integer, SX As Integer, a As Integer, AnzTage As Integer, Z As Integer
		Dim BMonat As Integer
		Dim ColorBack As Color
		Dim Sp As Integer, Ende As Integer, Begin As Integer
		Dim ListIndex As Integer
		Dim Vgl, Vgl1 As String
		Dim DL As Boolean = True
		Dim B As Boolean
		' Start only feeds the timing line written to the debug output at the end.
		Dim Start As Date = Date.Now
		Dim R As Integer

		If ASet.f7_CalView And Not CalOpenERR Then

			HeuteAniESC = True
			' ListCalLoad stays True for the whole rebuild and is cleared only at the end of this
			' branch.
			ListCalLoad = True
			ListCal.Visible = False
			If isStart = False Then Status_PanelInfo("Kalender laden ...", 0)
			Menu_Cal.Enabled = True
			Menu_Cal.Text = "Kalender laden ..."
			Menu_Cal.ToolTipText = "Kalender ausblenden ..."
			Menu_Cal.Image = My.Resources.imagecalgif
			Menu_Cal.Visible = True
			' Only 365, 730 and 182 get their own caption. Any other day count, including 90 and
			' 1460, which the recurrence code below also handles, is labelled as three months.
			Select Case ASet.f8_CalAnzDays
				Case 365
					LabCalNameTopSize.Text = "1 Jahr"
					Me.ToolTippN.SetToolTip(LabCalNameTop, "1 Jahr wird angezeigt ...")
					Me.ToolTippN.SetToolTip(LabCalNameTopSize, "1 Jahr wird angezeigt ...")
				Case 730
					LabCalNameTopSize.Text = "2 Jahre"
					Me.ToolTippN.SetToolTip(LabCalNameTop, "2 Jahr werden angezeigt ...")
					Me.ToolTippN.SetToolTip(LabCalNameTopSize, "2 Jahr werden angezeigt ...")
				Case 182
					LabCalNameTopSize.Text = "6 Monate"
					Me.ToolTippN.SetToolTip(LabCalNameTop, "6 Monate werden angezeigt ...")
					Me.ToolTippN.SetToolTip(LabCalNameTopSize, "6 Monate werden angezeigt ...")
				Case Else
					LabCalNameTopSize.Text = "3 Monate"
					Me.ToolTippN.SetToolTip(LabCalNameTop, "3 Monate werden angezeigt ...")
					Me.ToolTippN.SetToolTip(LabCalNameTopSize, "3 Monate werden angezeigt ...")
			End Select

			' An empty start date setting means now. A non-empty one goes through CDate, so it
			' must be readable as a date in the current culture.
			If ASet.f8_CalStartDate <> "" Then
				CalStartDate = CDate(ASet.f8_CalStartDate)
			Else
				CalStartDate = Now
			End If
			CalDateValue = True

			SymbolCal_TGF_ForeColor()

			' Rows are built only when at least one contact record exists. Otherwise the list
			' keeps its items and only the menu and selection steps below run.
			If DataSumme > 0 Then

				'Liste mit Kalenderdaten aufbauen ...
				Dim StartDate As Date
				' Amy is today as dd.MM.yyyy. Throughout the routine it is compared with the first
				' ten characters of Date.ToString, so these matches rely on the culture's short
				' date having that form.
				Dim Amy As String = Format(Now, "dd.MM.yyyy")
				Dim CalCellHeight As Single
				Dim CalFontSizeNormal As Single
				Dim CalFontSizeSmall As Single
				Dim CalFontLabelSize As Single
				Dim CalFontSizeU As Single
				Dim CalFontNameText As String = "Calibri"
				Dim FontText As Font
				Dim FontTextContG As Font
				Dim FontTextCont As Font
				Dim FontTextContSmall As Font
				Dim FontText_U As Font
				Dim FontTextFestText As Font
				Dim FontTextTerminT As Font
				Dim FontTextGeb As Font
				Dim FontTextHeute As Font
				Dim dX As TERM()
				Dim CalStartING As String
				Dim Feiertag As String
				Dim FB As Boolean
				Dim B1, B2, V1 As Integer
				Dim AZ As Integer

				' The start date comes from one of three sources. If f8_CalHeute is set, it is now
				' minus f8_CalAnzHeute days, so 7 makes the list begin a week ago. If f8_CalErster
				' is set, it is the first of the current month. Otherwise it is CalStartDate.
				If ASet.f8_CalHeute Then
					StartDate = DateAdd(DateInterval.Day, -ASet.f8_CalAnzHeute, Now)
				Else
					If ASet.f8_CalErster Then
						' Substring(2, 8) of "17.03.2024" is ".03.2024", so this yields
						' "01.03.2024".
						CalStartING = "01" & Amy.Substring(2, 8) 'Datum auf 1. des Monats setzen
						StartDate = CDate(CalStartING)
					Else
						StartDate = CalStartDate
					End If
				End If

				If ASet.f8_MonatTag Then
					SymbolCalHeute.Visible = False
				Else
					SymbolCalHeute.Visible = True
				End If

				' Repainting is suspended while possibly hundreds of rows are added; EndUpdate
				' after the day loop releases it.
				ListCal.BeginUpdate()
				ListCal.Items.Clear()

				PanelCal.Refresh()

				' "Maximal" uses larger sizes throughout. In the narrow mode the day number font
				' is 11 unless f8_MonatTag puts the month abbreviation beside it, in which case it
				' drops to 8.
				If ASet.f8_CalWidth = "Maximal" Then
					CalCellHeight = 14
					CalFontSizeNormal = 10
					CalFontSizeSmall = 12
					CalFontLabelSize = 14
					CalFontSizeU = 12
				Else
					CalCellHeight = 12
					CalFontSizeNormal = 8
					If ASet.f8_MonatTag Then
						CalFontSizeSmall = 8
					Else
						CalFontSizeSmall = 11
					End If
					CalFontLabelSize = 12
					CalFontSizeU = 10
				End If

				FontText = New Font(CalFontNameText, CalFontSizeSmall, FontStyle.Regular)
				FontTextContG = New Font(CalFontNameText, CalCellHeight, FontStyle.Regular)
				FontTextCont = New Font(CalFontNameText, CalFontSizeNormal, FontStyle.Regular)
				FontTextContSmall = New Font(CalFontNameText, CalFontSizeNormal, FontStyle.Regular)
				FontText_U = New Font(CalFontNameText, CalFontSizeU, FontStyle.Regular)
				FontTextFestText = New Font(CalFontNameText, CalFontSizeNormal, FontStyle.Regular)
				FontTextTerminT = New Font(CalFontNameText, CalFontSizeNormal, FontStyle.Regular)
				FontTextGeb = New Font(CalFontNameText, CalFontLabelSize, FontStyle.Regular)
				FontTextHeute = New Font(CalFontNameText, CalFontLabelSize, FontStyle.Regular)

				ListCal.Font = FontTextContSmall
				PanelLab.Font = FontTextHeute

				If TPAnz > 0 Then

					'bereinigen
					Z = 0
					' TER and dX are used 1-based, and slot 0 stays unused. This first pass keeps
					' only entries not marked Temp, i.e. it drops the copies generated by a
					' previous load, and TER and TPAnz are then replaced by the compacted result.
					' Without it, every reload would duplicate the recurring copies again.
					ReDim dX(Z)
					For i = 1 To TPAnz
						If TER(i).Temp = True Then Continue For
						Z += 1
						ReDim Preserve dX(Z)
						dX(Z) = TER(i)
					Next
					TPAnz = Z
					ReDim TER(TPAnz)
					TER = dX

					'Termine datumsbezogen eintragen ...
					Z = 0
					' Generated occurrences are collected in a fresh dX and appended to TER only
					' after this loop. The loop bound therefore covers the stored entries alone,
					' and copies are never expanded again.
					ReDim dX(Z)
					For Sp = 1 To TPAnz
						If TER(Sp).Datum Is Nothing Then Continue For
						If TER(Sp).Datum = "" Then Continue For

						TER(TPAnz).Temp = False

						' ParseExact demands exactly dd.MM.yyyy; a stored date in any other form
						' throws here.
						Dim SD As Date = Date.ParseExact(TER(Sp).Datum, "dd.MM.yyyy", Nothing)  '<------ Ab Windows XP
						Select Case TER(Sp).Interval

							' A yearly entry gets six copies, one for each following year. For
							' example, 14.05.2020 yields 14.05.2021 through 14.05.2026.
							Case 1  'Jährlich

								Begin = SD.Year
								Ende = Begin + 1
								For m = Ende To Begin + 6 Step +1
									Vgl = Format(DateAdd(DateInterval.Year, m - Begin, SD), "dd.MM.yyyy")
									Z += 1
									ReDim Preserve dX(Z)
									dX(Z) = TER(Sp)                     'Termin kopieren
									dX(Z).Datum = Vgl                   'neues Datum eintragen
									Vgl1 = TER(Sp).Time
									If Vgl1 = "" Or TER(Sp).OneDay = True Then Vgl1 = "0000"
									' SortT is yyyyMMdd, then the time without colons, then the
									' name. Timeless or all-day entries use "0000", so they sort
									' before timed entries of the same day.
									dX(Z).SortT = Format(CDate(Vgl), "yyyyMMdd") & Vgl1.Replace(":", "") & TER(Sp).Name
									dX(Z).Temp = True

								Next

							' For these intervals, AZ is a horizon in days: the length of SD's
							' year times 2, 4 or 6, depending on the display length. Example:
							' interval 14, SD in a non-leap year, setting 90. AZ is 730, and
							' copies fall at +14, +28 … +728 days, 52 in all. B1 then reaches 742
							' and the loop exits.
							Case 7, 14, 21, 28

								B1 = 0
								V1 = SD.Year
								' For a day count not listed here, AZ is not reassigned and keeps
								' its value from an earlier entry; on first use that value is 0
								' and no copies are made.
								Select Case ASet.f8_CalAnzDays
									Case 90, 182, 365
										AZ = CInt(IIf(DateTime.IsLeapYear(V1), 366, 365)) * 2
									Case 730
										AZ = CInt(IIf(DateTime.IsLeapYear(V1), 366, 365)) * 4
									Case 1460
										AZ = CInt(IIf(DateTime.IsLeapYear(V1), 366, 365)) * 6
								End Select

								B2 = AZ
								For m = 1 To B2
									B1 += TER(Sp).Interval
									If B1 > 0 And B1 <= AZ Then
										Vgl = DateAdd(DateInterval.Day, B1, SD).ToString
										Z += 1
										ReDim Preserve dX(Z)
										dX(Z) = TER(Sp)
										' The first ten characters of ToString are kept as the
										' date text.
										dX(Z).Datum = Vgl.Substring(0, 10)
										Vgl1 = TER(Sp).Time
										If Vgl1 = "" Or TER(Sp).OneDay = True Then Vgl1 = "0000"
										dX(Z).SortT = Format(CDate(Vgl), "yyyyMMdd") & Vgl1.Replace(":", "") & TER(Sp).Name
										dX(Z).Temp = True
										dX(Z).KeyOne = ""
									Else
										Exit For
									End If
								Next

							' The number of monthly copies equals the day count of SD's month (28
							' to 31). Each copy is SD plus ZM months, computed from SD itself, so
							' a 31st falls back to shorter month ends without drifting: 31.01.2024
							' gives 29.02.2024, then 31.03.2024.
							Case 91  'monatlich, einfach

								Dim ZM As Integer = 0
								Dim ZY As Integer = SD.Year
								Dim AnzT As Integer = DateTime.DaysInMonth(SD.Year, SD.Month)
								For m = 1 To AnzT
									ZM += 1
									Dim NDate As Date = DateAdd(DateInterval.Month, ZM, SD)
									Vgl = NDate.ToString.Substring(0, 10)
									Z += 1
									ReDim Preserve dX(Z)
									dX(Z) = TER(Sp)
									dX(Z).Datum = Vgl.Substring(0, 10)
									Vgl1 = TER(Sp).Time
									If Vgl1 = "" Or TER(Sp).OneDay = True Then Vgl1 = "0000"
									dX(Z).SortT = Format(CDate(Vgl), "yyyyMMdd") & Vgl1.Replace(":", "") & TER(Sp).Name
									dX(Z).Temp = True
									dX(Z).KeyOne = ""
								Next

							' The copy count is the same as above, but the day is replaced by the
							' month's length. For SD 15.01.2024, the first NDate is 15.02.2024 and
							' MT is 29. Substring(2, 8) supplies ".02.2024", so Vgl is
							' "29.02.2024".
							Case 92  'monatlich, letzter Tag des Monats

								Dim ZM As Integer = 0
								Dim ZY As Integer = SD.Year
								Dim AnzT As Integer = DateTime.DaysInMonth(SD.Year, SD.Month)
								For m = 1 To AnzT
									ZM += 1
									Dim NDate As Date = DateAdd(DateInterval.Month, ZM, SD)
									Dim MT As Integer = DateTime.DaysInMonth(NDate.Year, NDate.Month)
									Vgl = Format(MT, "0#") & NDate.ToString.Substring(2, 8)
									Z += 1
									ReDim Preserve dX(Z)
									dX(Z) = TER(Sp)
									dX(Z).Datum = Vgl.Substring(0, 10)
									Vgl1 = TER(Sp).Time
									If Vgl1 = "" Or TER(Sp).OneDay = True Then Vgl1 = "0000"
									dX(Z).SortT = Format(CDate(Vgl), "yyyyMMdd") & Vgl1.Replace(":", "") & TER(Sp).Name
									dX(Z).Temp = True
									dX(Z).KeyOne = ""
								Next

							' AnzSchleife is the horizon divided by 30 and rounded; for AZM 730 it
							' is 24 months. B12 counts months from SD, and B11 resets each time it
							' reaches IntervalMonth. IntervalMonth 3 therefore yields +3, +6 … +24
							' months, 8 copies. An IntervalMonth of 0 or above AnzSchleife yields
							' none.
							Case 100 ' monatlich nach x Monaten

								Dim B11 As Integer = 0
								Dim B12 As Integer = 0
								Dim V11 As Integer = SD.Year
								Dim AZM As Integer
								Select Case ASet.f8_CalAnzDays
									Case 90, 182, 365
										AZM = CInt(IIf(DateTime.IsLeapYear(V11), 366, 365)) * 2
									Case 730
										AZM = CInt(IIf(DateTime.IsLeapYear(V11), 366, 365)) * 4
									Case 1460
										AZM = CInt(IIf(DateTime.IsLeapYear(V11), 366, 365)) * 6
								End Select

								Dim AnzSchleife As Integer = CInt(AZM / 30)
								For m = 1 To AnzSchleife
									B11 += 1  '>>>>>>>>>>>>>>>>>>>>>>>>> eins hoch
									B12 += 1
									If B11 = TER(Sp).IntervalMonth Then
										B11 = 0
										Vgl = DateAdd("m", B12, SD).ToString
										Z += 1
										ReDim Preserve dX(Z)
										dX(Z) = TER(Sp)
										dX(Z).Datum = Vgl.Substring(0, 10)
										Vgl1 = TER(Sp).Time
										If Vgl1 = "" Or TER(Sp).OneDay = True Then Vgl1 = "0000"
										dX(Z).SortT = Format(CDate(Vgl), "yyyyMMdd") & Vgl1.Replace(":", "") & TER(Sp).Name
										dX(Z).Temp = True
										dX(Z).KeyOne = ""
									End If
								Next

						End Select

					Next

					' Copies are appended after the stored entries, growing TPAnz.
					For Sp = 1 To Z
						TPAnz += 1
						ReDim Preserve TER(TPAnz)
						TER(TPAnz) = dX(Sp)
					Next

					'Sort nach Datum aufbauen ...
					Dim DST(TPAnz) As String
					' DST holds each entry's SortT at the same index. Array.Sort(keys, items)
					' reorders TER in step with the keys, so TER ends in date, time, name order,
					' and the appointment rows of each day come out in that order.
					For SX = 1 To TPAnz
						DST(SX) = TER(SX).SortT
					Next
					Array.Sort(DST, TER)

				End If

				' BMonat is only ever 0 here. The loop runs f8_CalAnzDays + 1 times, from
				' StartDate itself to StartDate plus the day count; a setting of 90 gives 91 days.
				If ASet.f8_CalGeb = False Then BMonat = 0
				For i = BMonat To ASet.f8_CalAnzDays
					AnzTage += 1
					If AnzTage = 60 Then AnzTage = 0
					' KD is the day's full ToString. KD2 ("dd.MM") is used for birthday matching,
					' and KD21 (the date part) is used for ages.
					Dim KD As String = DateAdd(DateInterval.Day, i, StartDate).ToString
					Dim KD2 As String = KD.Substring(0, 5)
					Dim KD21 As String = KD.Substring(0, 10)
					Dim KD3 As Date = CDate(KD)
					Dim SMonthString As String
					Dim sMonat As String
					Dim sG As String
					' The abbreviation serves both as the group key in ListCal.Groups and as the
					' optional label beside the day number. sG becomes the month name plus year
					' for the header row.
					Select Case KD3.Month
						Case 1 : SMonthString = "Jan" : sG = "Januar"
						Case 2 : SMonthString = "Feb" : sG = "Februar"
						Case 3 : SMonthString = "Mär" : sG = "März"
						Case 4 : SMonthString = "Apr" : sG = "April"
						Case 5 : SMonthString = "Mai" : sG = "Mai"
						Case 6 : SMonthString = "Jun" : sG = "Juni"
						Case 7 : SMonthString = "Jul" : sG = "Juli"
						Case 8 : SMonthString = "Aug" : sG = "August"
						Case 9 : SMonthString = "Sep" : sG = "September"
						Case 10 : SMonthString = "Okt" : sG = "Oktober"
						Case 11 : SMonthString = "Nov" : sG = "November"
						Case Else : SMonthString = "Dez" : sG = "Dezember"
					End Select

					Dim YearNr As Integer = Year(KD3)
					Dim lG As String = CStr(YearNr)
					sMonat = sG
					sG = sG & " " & lG

					Dim Tag As String
					Dim DayID As Integer
					Dim DayTyp As Integer
					Dim TagNr As Integer
					Dim KW As String
					Dim KWText As String
					Dim LI99 As ListViewItem

					' The month header row appears only when day rows don't show the month
					' themselves. It is added on the 1st and on the first row, so a list starting
					' mid-month still opens with a header; its last column holds the month's day
					' count.
					If ASet.f8_MonatTag = False Then
						Dim CT As Integer = CDate(KD3).Day
						If CT = 1 Or i = 0 Then
							Dim AT As Integer = DateTime.DaysInMonth(KD3.Year, KD3.Month)
							'Monat eintragen ...
							LI99 = New ListViewItem(New String() {"", "", sG, AT.ToString}, 0, ListCal.Groups.Item(SMonthString)) : LI99.Tag = "~" : LI99.UseItemStyleForSubItems = False
							With LI99
								.SubItems(0).Font = FontTextContG
								.SubItems(1).Font = FontTextContG
								.SubItems(2).Font = FontTextContG
								.SubItems(3).Font = FontTextCont
								If ASet.f1_DarkMode Then
									Dim My_Color As Drawing.Color = System.Drawing.Color.FromArgb(160, 160, 160)
									.SubItems(0).BackColor = My_Color
									.SubItems(1).BackColor = My_Color
									.SubItems(2).BackColor = My_Color
									.SubItems(3).BackColor = My_Color
									.SubItems(2).ForeColor = Color.Black
									.SubItems(3).ForeColor = Color.Black
								Else
									Dim Light_Color As Drawing.Color = System.Drawing.Color.FromArgb(255, 255, 181)
									.SubItems(0).BackColor = Light_Color
									.SubItems(1).BackColor = Light_Color
									.SubItems(2).BackColor = Light_Color
									.SubItems(3).BackColor = Light_Color
									.SubItems(2).ForeColor = Color.Blue
									.SubItems(3).ForeColor = Color.Blue
								End If
							End With
							ListCal.Items.AddRange(New ListViewItem() {LI99})
						End If

					End If

					' With vbSunday as the first day, Sunday is 1, Monday 2 and Saturday 7. TagNr
					' picks the row image: 0 normal, 1 Sunday, and later 3 for today.
					DayID = Weekday(KD3, vbSunday)
					DayTyp = DayID
					TagNr = 0
					Select Case DayID
						Case 2 : Tag = "Mo" : TagNr = 0
						Case 3 : Tag = "Di"
						Case 4 : Tag = "Mi"
						Case 5 : Tag = "Do"
						Case 6 : Tag = "Fr"
						Case 7 : Tag = "Sa"
						Case Else : Tag = "So" : TagNr = 1
					End Select
					KW = DatumToKWInt(KD3).ToString

					B = False
					' The first row is treated as a Monday so that it carries a calendar week
					' label even when the list starts midweek.
					If i = 0 Then DayID = 2
					If DayID = 2 And ASet.f8_CalKW = True Then
						B = True
						KWText = "KW " & KW
						If ASet.f1_DarkMode Then
							ColorBack = Color.FromArgb(38, 38, 38)
						Else
							ColorBack = Color.White
						End If
					Else
						KWText = ""
					End If

					Feiertag = ""
					FB = False
					' After this call, the code below reads back three values. A non-empty
					' Feiertag adds a holiday row, FB chooses gray or blue holiday text, and
					' DayTyp 20 selects the holiday colouring.
					If ASet.f8_CalFest Then Get_Feiertag(KD, Feiertag, FB, DayTyp)

					' A negative Diff marks a day before today, and Heu1 then grays column 0 of
					' every row for that day. Today itself gives 0 and is not grayed.
					Dim Diff As Long = DateDiff("d", Now, CDate(KD))
					Dim Heu1 As Boolean
					If Diff < 0 Then
						Heu1 = True
					Else
						Heu1 = False
					End If
					Dim ColorG As Color
					If ASet.f1_DarkMode Then
						ColorG = Drawing.Color.FromArgb(10, 10, 10)
					Else
						ColorG = Drawing.Color.Gainsboro
					End If
					Dim Heu As Boolean = False
					' HeuteCalID takes the current item count, which is the index this day row
					' receives when it is added next.
					If KD.Substring(0, 10) = Amy Then
						TagNr = 3
						HeuteCalID = ListCal.Items.Count
						Heu = True
					End If

					Dim Datum As Date = CDate(KD)
					Dim D1 As Integer = Datum.Year
					Dim D2 As Integer = Datum.Month
					Dim D3 As Integer = Datum.Day
					Dim D41 As String = "1.1." & D1
					Dim D4 As String
					' Column 3 shows either the days left in the month or the day of the year.
					' Days left: 17.03 gives 31 − 17 = 14. Day of year: 17.03.2024 is 76 days
					' after 1.1., plus 1 gives 77. Results outside 1..366 show as "-".
					If ASet.f8_MonatTagEnde = True Then
						Dim M4 As Integer = DateTime.DaysInMonth(D1, D2)
						D4 = (M4 - D3).ToString
						D4 = CInt(D4).ToString
					Else
						D4 = DateDiff("d", D41, Datum) + 1
						If D4 <> "" Then
							Dim D41N As Integer = CInt(D4)
							If D41N > 0 And D41N <= 366 Then
								D4 = D41N.ToString
							Else
								D4 = "-"
							End If
						Else
							D4 = "-"
						End If
					End If

					Dim SMonth As String
					If ASet.f8_MonatTag Then
						SMonth = SMonthString
					Else
						SMonth = ""
					End If

					' The day row's tag is "*" plus the date. Per-column colours and fonts take
					' effect only because UseItemStyleForSubItems is False.
					Dim LI As New ListViewItem(New String() {KD.Substring(0, 2) & ". " & SMonth, Tag, KWText, D4}, TagNr, ListCal.Groups.Item(SMonthString)) : LI.Tag = "*" & KD.Substring(0, 10) : LI.UseItemStyleForSubItems = False : LI.Font = FontTextContSmall
					With LI
						.SubItems(0).Font = FontText
						.SubItems(1).Font = FontTextContSmall
						' On today's row, "HEUTE" replaces the calendar week label.
						If Heu = True Then
							.SubItems(2).Text = "HEUTE"
							.SubItems(2).Font = FontTextContSmall
						End If
						' DayTyp starts as the weekday number 1..7, so 20 can only come from
						' Get_Feiertag. A holiday falling on Sunday keeps the Sunday colours; any
						' other holiday gets the normal ones.
						Select Case DayTyp
							Case vbSunday          'vbSunday  So
								If ASet.f1_DarkMode Then
									.SubItems(0).ForeColor = Color.RoyalBlue
									.SubItems(1).ForeColor = Color.RoyalBlue

									.SubItems(2).ForeColor = Color.Yellow

									.SubItems(3).ForeColor = Color.FromArgb(120, 120, 120)

								Else
									.SubItems(0).ForeColor = Color.RoyalBlue
									.SubItems(1).ForeColor = Color.RoyalBlue
									.SubItems(2).ForeColor = Color.Green

									.SubItems(3).ForeColor = Color.FromArgb(200, 200, 200)

								End If
							Case 20
								If DayID = vbSunday Then
									If ASet.f1_DarkMode Then
										.SubItems(0).ForeColor = Color.RoyalBlue
										.SubItems(1).ForeColor = Color.RoyalBlue
										.SubItems(2).ForeColor = Color.Yellow
										.SubItems(3).ForeColor = Color.FromArgb(120, 120, 120)
									Else
										.SubItems(0).ForeColor = Color.RoyalBlue
										.SubItems(1).ForeColor = Color.RoyalBlue
										.SubItems(2).ForeColor = Color.Green
										.SubItems(3).ForeColor = Color.FromArgb(200, 200, 200)
									End If
								Else
									If ASet.f1_DarkMode Then
										.SubItems(0).ForeColor = Color.White
										.SubItems(1).ForeColor = Color.White
										.SubItems(2).ForeColor = Color.Yellow
										.SubItems(3).ForeColor = Color.FromArgb(120, 120, 120)
									Else
										.SubItems(0).ForeColor = Color.Black
										.SubItems(1).ForeColor = Color.Black
										.SubItems(2).ForeColor = Color.Green
										.SubItems(3).ForeColor = Color.FromArgb(200, 200, 200)

									End If
								End If
							Case Else
								If ASet.f1_DarkMode Then
									.SubItems(0).ForeColor = Color.DarkGray
									.SubItems(1).ForeColor = Color.DarkGray
									.SubItems(2).ForeColor = Color.Yellow
									.SubItems(3).ForeColor = Color.FromArgb(120, 120, 120)
								Else
									.SubItems(0).ForeColor = Color.Black
									.SubItems(1).ForeColor = Color.Black
									.SubItems(2).ForeColor = Color.Green
									.SubItems(3).ForeColor = Color.FromArgb(200, 200, 200)
								End If
						End Select

						If ASet.f8_MonatTagEnde = True Then
							If ASet.f1_DarkMode Then
								.SubItems(3).ForeColor = Color.Gold
							Else
								.SubItems(3).ForeColor = Color.Teal
							End If
						End If

						' B is True only on a calendar-week row. It is cleared once used, so later
						' rows of the same day fall back to the default background.
						If B = True Then
							.SubItems(0).BackColor = ColorBack
							.SubItems(1).BackColor = ColorBack
							B = False
						Else
							If ASet.f1_DarkMode Then
								ColorBack = Color.FromArgb(38, 38, 38)
							Else
								ColorBack = Color.FromArgb(255, 255, 255)
							End If

							.SubItems(0).BackColor = ColorBack
							.SubItems(1).BackColor = ColorBack
						End If

						If DayID = 2 Then
							.SubItems(2).BackColor = ColorBack
						End If

						' A Sunday tints the whole row and overrides the backgrounds set above.
						If ASet.f1_DarkMode Then
							If DayID = vbSunday Then
								.SubItems(0).BackColor = Color.FromArgb(70, 70, 70)
								.SubItems(1).BackColor = Color.FromArgb(70, 70, 70)
								.SubItems(2).BackColor = Color.FromArgb(70, 70, 70)
								.SubItems(3).BackColor = Color.FromArgb(70, 70, 70)
							Else
								.SubItems(1).BackColor = Color.FromArgb(38, 38, 38)
							End If
						Else
							If DayID = vbSunday Then
								.SubItems(0).BackColor = Color.FromArgb(232, 239, 252)
								.SubItems(1).BackColor = Color.FromArgb(232, 239, 252)
								.SubItems(2).BackColor = Color.FromArgb(232, 239, 252)
								.SubItems(3).BackColor = Color.FromArgb(232, 239, 252)
							Else
								.SubItems(1).BackColor = Color.White
							End If
						End If

						' Column 0 is coloured last so that it wins: gray for past days, a tint
						' otherwise.
						If Heu1 = True Then
							.SubItems(0).BackColor = ColorG
						Else
							If ASet.f1_DarkMode Then
								.SubItems(0).BackColor = Color.FromArgb(70, 70, 70)
							Else
								.SubItems(0).BackColor = Color.FromArgb(232, 239, 252)
							End If
						End If

					End With

					ListCal.Items.AddRange(New ListViewItem() {LI})

					' The today highlight is applied after all other colours, so it overrides
					' them. Setting it after AddRange still works because LI is the same item
					' object.
					If Heu Then
						Dim ColX As Color
						If ASet.f1_DarkMode Then
							ColX = Drawing.Color.FromArgb(216, 169, 0)
						Else
							ColX = Drawing.Color.FromArgb(255, 200, 0)
						End If
						LI.SubItems(0).BackColor = ColX
						LI.SubItems(1).BackColor = ColX
						LI.SubItems(2).BackColor = ColX
						LI.SubItems(3).BackColor = ColX
						LI.SubItems(0).ForeColor = Color.Black
						LI.SubItems(1).ForeColor = Color.Black
						LI.SubItems(2).ForeColor = Color.Black
						LI.SubItems(3).ForeColor = Color.Black
					End If

					' A holiday row follows its day row. Its tag is "?" plus the year.
					If ASet.f8_CalFest = True AndAlso Feiertag <> "" Then
						LI99 = New ListViewItem(New String() {"", "", Feiertag, ""}, 0, ListCal.Groups.Item(SMonthString)) : LI99.Tag = "?" & lG : LI99.UseItemStyleForSubItems = False
						With LI99
							If FB = True Then
								.SubItems(2).ForeColor = Color.Gray
							Else
								.SubItems(2).ForeColor = Color.RoyalBlue
							End If
							.SubItems(3).ForeColor = Color.Gray

							If B = True Then
								.SubItems(0).BackColor = ColorBack
								.SubItems(1).BackColor = ColorBack
								B = False
							Else
								If ASet.f1_DarkMode Then
									ColorBack = Color.FromArgb(38, 38, 38)
								Else
									ColorBack = Color.FromArgb(255, 255, 255)
								End If

								.SubItems(0).BackColor = ColorBack
								.SubItems(1).BackColor = ColorBack
							End If

							If Heu1 = True Then
								.SubItems(0).BackColor = ColorG
							Else
								If ASet.f1_DarkMode Then
									.SubItems(0).BackColor = Color.FromArgb(70, 70, 70)
								Else
									.SubItems(0).BackColor = Color.FromArgb(232, 239, 252)
								End If
							End If

							.SubItems(0).Font = FontTextFestText
							.SubItems(1).Font = FontTextFestText
							.SubItems(2).Font = FontTextFestText
							.ToolTipText = Feiertag
						End With
						ListCal.Items.AddRange(New ListViewItem() {LI99})
						DayID = 1
					End If


					' For each day, all TPAnz entries are scanned, so the cost grows with days ×
					' entries. Outside start-up, any entry dated today sets ListCalAudio, which
					' triggers the sound after the loop.
					If ASet.f8_CalTermin = True And TPAnz > 0 Then
						For Sp = 1 To TPAnz
							Dim TDatum As String = TER(Sp).Datum
							Dim KDatum As String = KD.Substring(0, 10)
							If ListCalAudio = False And isStart = False Then
								If TDatum = Amy Then ListCalAudio = True
							End If

							If KDatum = TDatum Then
								Dim Zeit As String = ""
								If TER(Sp).OneDay = False Then Zeit = TER(Sp).Time
								Dim MY As String
								' DL is always True, so "+" marks a generated copy and "-" a
								' stored entry.
								Select Case TER(Sp).Temp
									Case DL
										MY = "+"
									Case Else
										MY = "-"
								End Select

								' The image index is Farbe offset by 4. The Tag holds the marker,
								' the entry's index in the sorted TER, and its GKEY; that index
								' stays valid only until the next load re-sorts TER.
								Dim LI4 As New ListViewItem(New String() {"", Zeit, TER(Sp).Name, ""}, TER(Sp).Farbe + 4, ListCal.Groups.Item(SMonthString)) : LI4.Tag = MY & CStr(Sp) & "|" & TER(Sp).GKEY : LI4.UseItemStyleForSubItems = False
								With LI4
									.UseItemStyleForSubItems = False
									If B = True Then
										.SubItems(0).BackColor = ColorBack
										.SubItems(1).BackColor = ColorBack
										B = False
									Else
										If ASet.f1_DarkMode Then
											ColorBack = Color.FromArgb(38, 38, 38)
										Else
											ColorBack = Color.FromArgb(255, 255, 255)
										End If

										.SubItems(0).BackColor = ColorBack
										.SubItems(1).BackColor = ColorBack
									End If

									If Heu1 = True Then
										.SubItems(0).BackColor = ColorG
									Else
										If ASet.f1_DarkMode Then
											.SubItems(0).BackColor = Color.FromArgb(70, 70, 70)
										Else
											.SubItems(0).BackColor = Color.FromArgb(232, 239, 252)
										End If
									End If

									.SubItems(1).ForeColor = Color.DarkOrange
									.SubItems(2).ForeColor = Color.DarkOrange
									.SubItems(3).ForeColor = Color.Gray
									.ToolTipText = TER(Sp).Name


									.SubItems(0).Font = FontTextFestText
									.SubItems(1).Font = FontTextFestText
									.SubItems(2).Font = FontTextFestText

								End With

								ListCal.Items.AddRange(New ListViewItem() {LI4})

							End If
						Next
					End If


					Dim IconF As Boolean = True
					' Birthday rows are added for contacts that have a birthday, have the check
					' not switched off, and are not filed under "Papierkorb\". They match on day
					' and month only, so they repeat every year.
					If ASet.f8_CalGeb = True Then
						Dim SXE As Integer = DataSumme
						For a = 1 To SXE
							If DATA(a).Geburtstag <> "" And DATA(a).GebChkOFF <> "Y" And Not DATA(a).GRA.StartsWith("Papierkorb\") Then

								' Geburtstag must start with at least five characters in dd.MM
								' form. The age is worked out for every qualifying contact on
								' every day, before the date match.
								Dim KD11 As String = DATA(a).Geburtstag.Substring(0, 5)  'Geburtstag TT.MM
								Dim KD12 As String = DATA(a).BEZ.Trim     'Name Geb.
								Dim KD13 As String
								If DATA(a).TodesTag <> "" Then
									' A death date fixes the age at death and appends † to the
									' name. Otherwise the age is taken at this row's date, not at
									' today.
									KD13 = Get_ExactAge(DATA(a).Geburtstag, DATA(a).TodesTag).ToString
									KD12 = KD12 & " †"
								Else
									KD13 = Get_ExactAge(DATA(a).Geburtstag, KD21).ToString  'ist aktuelles Alter
								End If

								If KD2 = KD11 Then   'Ist OK
									' Birthday rows use image 10 and a tag of "#" plus the index
									' into DATA.
									LI99 = New ListViewItem(New String() {"", "", KD12, KD13}, 10, ListCal.Groups.Item(SMonthString)) : LI99.Tag = "#" & CStr(a) : LI99.UseItemStyleForSubItems = False
									With LI99
										If B = True Then
											.SubItems(0).BackColor = ColorBack
											.SubItems(1).BackColor = ColorBack
										Else
											If ASet.f1_DarkMode Then
												ColorBack = Color.FromArgb(38, 38, 38)
											Else
												ColorBack = Color.FromArgb(255, 255, 255)
											End If

											.SubItems(0).BackColor = ColorBack
											.SubItems(1).BackColor = ColorBack
										End If

										.SubItems(1).ForeColor = Color.Gray
										If ASet.f1_DarkMode Then
											.SubItems(2).ForeColor = Color.White
										Else
											.SubItems(2).ForeColor = Color.Black
										End If

										If Heu1 = True Then
											.SubItems(0).BackColor = ColorG
										Else
											If ASet.f1_DarkMode Then
												.SubItems(0).BackColor = Color.FromArgb(70, 70, 70)
											Else
												.SubItems(0).BackColor = Color.FromArgb(232, 239, 252)
											End If
										End If

										.SubItems(3).ForeColor = Color.Gray
										.SubItems(0).Font = FontTextFestText
										.SubItems(1).Font = FontTextFestText
										.SubItems(2).Font = FontTextFestText
										.SubItems(3).Font = FontTextFestText
										.ToolTipText = KD12
									End With
									ListCal.Items.AddRange(New ListViewItem() {LI99})
								End If
							End If
						Next
					End If
				Next
				ListCal.EndUpdate()

				' Columns 0, 1 and 3 are fitted to their content and then padded by 10, 3 and 2;
				' column 2 takes the remaining width minus 24. R already includes the padding.
				' Example: fitted widths 60, 25 and 30 give R = 130, so in a 400-wide list column
				' 2 becomes 246.
				If ListCal.Items.Count > 0 Then
					ListCal.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
					ListCal.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
					ListCal.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
					R = ListCal.Columns(0).Width + 10 + ListCal.Columns(1).Width + 3 + ListCal.Columns(3).Width + 2
					ListCal.Columns(0).Width += 10
					ListCal.Columns(1).Width += 3
					ListCal.Columns(3).Width += 2
					ListCal.Columns(2).Width = ListCal.Width - R - 24
				End If

				ListCal.EndUpdate()
				ListCal.Focus()
				SymbolCal.Visible = ASet.f8_CalSymbol
				SymbolCal7.Visible = True

				' The sound plays only when an entry dated today was found, the sound setting is
				' on, and start-up is over. Background mode returns at once.
				If ListCalAudio = True And ASet.f7_chkWav = True And isStart = False Then
					My.Computer.Audio.Play(My.Resources.wav_calendar, AudioPlayMode.Background)
				End If
				HeuteAni_Start()
			End If

			WhatCopyToClipBoard = 1
			' The copy button's tooltip depends on whether text is selected in TextAdress.
			If TextAdress.SelectionLength = 0 Then
				BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
			Else
				BMenu_Copy.ToolTipText = "Markierten Text in die Zwischenablage kopieren ..."
			End If

			' Mark is placed 5 pixels left of TextAdress, with the same top and height.
			Mark.Left = TextAdress.Left - Mark.Width - 5
			Mark.Top = TextAdress.Top
			Mark.Height = TextAdress.Height
			Mark.Visible = True
			MarkBem.Visible = False
			Menu_Cal.Enabled = True
			Menu_Cal.Text = "Kalender"
			Menu_Cal.Image = My.Resources.imagecalout
			ListFile_Resize_DataSheet()
			' With Heute, today's row is selected. Otherwise, a non-empty Form81_KEY selects the
			' first row whose Tag contains it (case-sensitive comparison); ListIndex is 1-based,
			' so 0 means no match and the code falls back to today. Without a key, the earlier
			' ListCalIndex (also 1-based) is restored if it is still in range.
			If ListCal.Items.Count > 0 Then
				If Heute = True Then
					Intern_Mark_Heute()
				Else
					If Form81_KEY <> "" Then
						Dim SCV As Integer
						For SCV = 0 To ListCal.Items.Count - 1
							If InStr(ListCal.Items(SCV).Tag.ToString, Form81_KEY, CompareMethod.Binary) > 0 Then
								ListIndex = SCV + 1
								Exit For
							End If
						Next
						If ListIndex > 0 Then
							ListCal.Items(ListIndex - 1).Selected = True
							ListCal.Items(ListIndex - 1).Focused = True
							ListCal.EnsureVisible(ListIndex - 1)
							ListCal.Focus()
						Else
							Intern_Mark_Heute()
						End If
					Else
						If ListCalIndex > 0 And ListCalIndex <= ListCal.Items.Count Then
							ListCal.Items(ListCalIndex - 1).Selected = True
							ListCal.Items(ListCalIndex - 1).Focused = True
							ListCal.EnsureVisible(ListCalIndex - 1)
							ListCal.Focus()
						Else
							Intern_Mark_Heute()
						End If
					End If
				End If
			End If


			CalSplitter.Visible = True
			SymbolCal.Visible = ASet.f8_CalSymbol
			PanelLab.Visible = True
			ListCal.Visible = True
			ListCal.Visible = True
			ListCalLoad = False

		End If

		' This runs whether or not the list was built, so the panel always follows the view
		' setting.
		PanelCal.Visible = ASet.f7_CalView
		Debug.Print(" |Kalender gelistet".PadRight(30, " "c) & CStr(CInt(Date.Now.Subtract(Start).TotalMilliseconds)).PadLeft(4, " "c) & " ms")

		' When an open error is flagged, the list is emptied and a message with the current
		' Err.Number asks for a restart.
		If CalOpenERR = True Then ListCal.Items.Clear() : MSG_SHOW(Me, 1, 4, 1, "Beim Laden des Kalenders ist ein Fehler aufgetreten. Errorcode " & Err.Number.ToString & vbCrLf & "Bitte starten Sie Adress Little neu.", "")

		Exit Sub

	End Sub

End Class
