' Turns one contact record, DataP(ID), into a flat table of print rows in the shared array
' ListTab, with LAnz as both the row count and the last used index. Each row has three text
' columns (Row1 for titles and blocks, Row2 for a label, Row3 for a value) and an Art code for the
' kind of row: 100 record title, 150 group, 200 address block, 1 section heading, 160 links
' heading, 2 labelled line, 3 continuation line, 4 free text. Sections appear in the order of the
' register cards RKarte(1..iREG), each gated by the card's iCheck and an ASet switch. The remark
' block is always appended last, after all cards.
Imports NORMETO.ADRLib
Imports NORMETO.Grund
Imports NORMETO.INIT
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Text.ASCIIEncoding
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Net.Mail

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' ID indexes DataP directly. ListTab is rebuilt from scratch on every call, so rows from an
	''' earlier record are discarded.
	''' </summary>
	Private Sub PrintGet_DataP(ByVal ID As Integer)

		' With this handler a failing statement is skipped and execution goes on with the next
		' one, so the method never throws; a bad value can leave a row with empty or default text
		' instead of aborting the table.
		On Error Resume Next
		Dim i, a, x As Integer
		Dim ZX, E1 As String
		Dim Dj, DOW As Integer
		Dim DT As String
		' ReDim to a single element clears all old rows; index 0 is never written because the
		' first row is stored after LAnz is raised to 1.
		LAnz = 0
		ReDim ListTab(LAnz)
		' Every row is added the same way: raise LAnz, then ReDim Preserve to grow the array by
		' one, so LAnz always equals the highest filled index.
		LAnz += 1
		ReDim Preserve ListTab(LAnz)
		ListTab(LAnz).Row1 = DataP(ID).BEZ
		ListTab(LAnz).Row2 = ""
		ListTab(LAnz).Row3 = ""
		ListTab(LAnz).Art = 100
		' The group row is only present when the f26_Grp option is set, so the title row is not
		' always followed by the same kind of row.
		If ASet.f26_Grp = True Then
			LAnz += 1
			ReDim Preserve ListTab(LAnz)
			ListTab(LAnz).Row1 = DataP(ID).GRP
			ListTab(LAnz).Row2 = ""
			ListTab(LAnz).Row3 = ""
			ListTab(LAnz).Art = 150
		End If

		' The card order decides the section order in the output; a card whose iName matches no
		' Case adds nothing.
		For x = 1 To iREG
			Select Case RKarte(x).iName

				' The address section checks no iCheck or ASet flag, so it is emitted whenever
				' this card is in the list. The whole address becomes one row whose Row1 holds
				' several lines.
				Case "Anschrift"
					If DataP(ID).Anrede <> "" Then
						' For combined salutations the word Frau or Herr goes on its own line and
						' the academic title stays in front of the name. Example: Anrede "Herr
						' Dr.", Vorname "X", Nachname "Y" gives "Herr", a line break, then "Dr. X
						' Y".
						Select Case DataP(ID).Anrede
							Case "Dr." : DT = "Dr. "
							Case "Frau Dr." : DT = "Frau" & vbNewLine & "Dr. "
							Case "Herr Dr." : DT = "Herr" & vbNewLine & "Dr. "
							Case "Frau Dr. med." : DT = "Frau" & vbNewLine & "Dr. med. "
							Case "Herr Dr. med." : DT = "Herr" & vbNewLine & "Dr. med. "

							Case "Prof." : DT = "Prof. "
							Case "Prof. Dr." : DT = "Prof. Dr. "
							Case "Herr Prof." : DT = "Herr" & vbNewLine & "Prof. "
							Case "Herr Prof. Dr." : DT = "Herr" & vbNewLine & "Prof. Dr. "
							Case "Frau Prof." : DT = "Frau" & vbNewLine & "Prof. "
							Case "Frau Prof. Dr." : DT = "Frau" & vbNewLine & "Prof. Dr. "

							' Any salutation not listed is put on its own line, followed by the
							' name.
							Case Else : DT = DataP(ID).Anrede & vbNewLine
						End Select
						If DataP(ID).Vorname <> "" Then
							DT &= DataP(ID).Vorname & " " & DataP(ID).Nachname
						Else
							DT &= DataP(ID).Nachname
						End If
					Else
						' Without a salutation only the name is used; an empty Vorname avoids a
						' leading space before Nachname.
						If DataP(ID).Vorname <> "" Then
							DT = DataP(ID).Vorname & " " & DataP(ID).Nachname
						Else
							DT = DataP(ID).Nachname
						End If
					End If

					' Each following part adds a line only when it is non-empty, so the block
					' never contains blank lines.
					If DataP(ID).Ortsteil <> "" Then
						DT &= vbNewLine & DataP(ID).Ortsteil
					End If

					If DataP(ID).StrasseNr <> "" Then
						DT &= vbNewLine & DataP(ID).StrasseNr
					End If

					' Postcode and town share one line when both exist; if only one is present it
					' gets its own line.
					If DataP(ID).PLZ_Wohnort <> "" And DataP(ID).Wohnort <> "" Then
						DT &= vbNewLine & DataP(ID).PLZ_Wohnort & " " & DataP(ID).Wohnort
					Else
						If DataP(ID).PLZ_Wohnort <> "" Then
							DT &= vbNewLine & DataP(ID).PLZ_Wohnort
						End If
						If DataP(ID).Wohnort <> "" Then
							DT &= vbNewLine & DataP(ID).Wohnort
						End If
					End If

					If DataP(ID).Region <> "" Then
						DT &= vbNewLine & DataP(ID).Region
					End If
					If DataP(ID).PlusCode <> "" Then
						DT &= vbNewLine & DataP(ID).PlusCode
					End If

					' The finished address is stored as a single Art 200 row with empty Row2 and
					' Row3.
					LAnz += 1
					ReDim Preserve ListTab(LAnz)
					ListTab(LAnz).Row1 = DT
					ListTab(LAnz).Row2 = ""
					ListTab(LAnz).Row3 = ""
					ListTab(LAnz).Art = 200

				Case "Links"
					' Needs both the card's check mark and the f26_Links option.
					If RKarte(x).iCheck And ASet.f26_Links Then
						' A Links heading (Art 160) is followed by one Art 2 row per link, indices
						' 1 to iLNK, with Whois in Row2 and Name in Row3.
						If DataP(ID).iLNK > 0 Then
							Dj = DataP(ID).iLNK
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = "Links"
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 160

							For i = 1 To Dj
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataP(ID).ILINK(i).Whois
								ListTab(LAnz).Row3 = DataP(ID).ILINK(i).Name
								ListTab(LAnz).Art = 2
							Next
						End If
						' The tags row is added even when there are no links, in which case it
						' appears without the Links heading.
						If DataP(ID).TAGS <> "" Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = ""
							ListTab(LAnz).Row2 = "Tags:"
							ListTab(LAnz).Row3 = DataP(ID).TAGS
							ListTab(LAnz).Art = 2
						End If
					End If

				Case "Privat"
					If RKarte(x).iCheck And ASet.f26_Privat Then
						' The heading is only written when at least one phone, mobile, e-mail or
						' web entry exists or the fax is non-empty.
						If DataP(ID).pTANZ + DataP(ID).pMANZ + DataP(ID).pEANZ + DataP(ID).pWANZ + DataP(ID).pFax.Length > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = "Privat"
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							' Labelling rule used by all multi-entry groups: the first entry is
							' Art 2 with the label, every further entry is Art 3 with an empty
							' label. Example: pTANZ = 3 gives one "Telefon:" row and two
							' unlabelled rows.
							If DataP(ID).pTANZ > 0 Then
								a = DataP(ID).pTANZ
								For i = 1 To a
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Telefon:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).pPTelefon(i).Whois
								Next
							End If
							If DataP(ID).pMANZ > 0 Then
								a = DataP(ID).pMANZ
								For i = 1 To a
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Mobil:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).pPMobil(i).Whois
								Next
							End If
							' Fax is a single value, so it always gets its label and Art 2. Within
							' the section the order is phone, mobile, fax, e-mail, web.
							If DataP(ID).pFax <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Fax:"
								ListTab(LAnz).Row3 = DataP(ID).pFax
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).pEANZ > 0 Then
								a = DataP(ID).pEANZ
								For i = 1 To a
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "E-Mail:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).pPEMail(i).Whois
								Next
							End If
							If DataP(ID).pWANZ > 0 Then
								a = DataP(ID).pWANZ
								For i = 1 To a
									' E1 starts as the full URL and is only replaced when
									' shortening applies.
									E1 = DataP(ID).pPWeb(i).Whois
									' Shortening applies only with f7_chkUrlShort on. A longer URL
									' keeps its first 46 characters plus " ...".
									If DataP(ID).pPWeb(i).Whois <> "" And ASet.f7_chkUrlShort = True Then
										' The shortened text is 46 + 4 = 50 characters, so a URL
										' of exactly 50 characters is left as it is, and a
										' 60-character one becomes 50.
										If DataP(ID).pPWeb(i).Whois.Length > 50 Then
											'Kuerzen der Karten-Anzeige
											E1 = DataP(ID).pPWeb(i).Whois.Substring(0, 46) & " ..."
										End If
									End If
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Webseite:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = E1
								Next
							End If
						End If
					End If

				Case "Geschäftlich"
					If RKarte(x).iCheck And ASet.f26_Office Then
						' Any non-empty business text field or any non-zero entry count is enough
						' to print the section heading.
						If DataP(ID).gFirma.Length + DataP(ID).gAbteilung.Length + DataP(ID).gStrasseNr.Length + DataP(ID).gFax.Length + DataP(ID).gPost.Length + DataP(ID).gPLZ.Length + DataP(ID).gORT.Length + DataP(ID).gTANZ + DataP(ID).gMANZ + DataP(ID).gEANZ + DataP(ID).gWANZ > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = "Geschäftlich"
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							' Unlike the private address, the business address is split into
							' separate labelled rows: company, department, street, PO box,
							' postcode, town.
							If DataP(ID).gFirma <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Firma:"
								ListTab(LAnz).Row3 = DataP(ID).gFirma
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gAbteilung <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Abteilung:"
								ListTab(LAnz).Row3 = DataP(ID).gAbteilung
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gStrasseNr <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Straße, Nr.:"
								ListTab(LAnz).Row3 = DataP(ID).gStrasseNr
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gPost <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Postfach:"
								ListTab(LAnz).Row3 = DataP(ID).gPost
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gPLZ <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "PLZ:"
								ListTab(LAnz).Row3 = DataP(ID).gPLZ
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gORT <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Ort:"
								ListTab(LAnz).Row3 = DataP(ID).gORT
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gTANZ > 0 Then
								' Each Z is declared inside its own If block, so the repeated
								' declarations are separate variables and do not clash.
								Dim Z As Integer = DataP(ID).gTANZ
								For i = 1 To Z
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Telefon:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).gGTelefon(i).Whois
								Next
							End If
							' Entries are printed in the order phone, mobile, fax, e-mail, web,
							' matching the private section.
							If DataP(ID).gMANZ > 0 Then
								Dim Z As Integer = DataP(ID).gMANZ
								For i = 1 To Z
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Mobil:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).gGMobil(i).Whois
								Next
							End If
							If DataP(ID).gFax <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Fax:"
								ListTab(LAnz).Row3 = DataP(ID).gFax
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).gEANZ > 0 Then
								Dim Z As Integer = DataP(ID).gEANZ
								For i = 1 To Z
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "E-Mail:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = DataP(ID).gGEmail(i).Whois
								Next
							End If
							If DataP(ID).gWANZ > 0 Then
								Dim Z As Integer = DataP(ID).gWANZ
								For i = 1 To Z
									E1 = DataP(ID).gGWEB(i).Whois
									' Same shortening rule as for private websites: only with
									' f7_chkUrlShort and only for URLs longer than 50 characters.
									If DataP(ID).gGWEB(i).Whois <> "" And ASet.f7_chkUrlShort = True Then
										If DataP(ID).gGWEB(i).Whois.Length > 50 Then
											'Kuerzen der Karten-Anzeige
											E1 = DataP(ID).gGWEB(i).Whois.Substring(0, 46) & " ..."
										End If
									End If
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									If i = 1 Then
										ListTab(LAnz).Art = 2 : ZX = "Webseite:"
									Else
										ListTab(LAnz).Art = 3 : ZX = ""
									End If
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = ZX
									ListTab(LAnz).Row3 = E1
								Next
							End If
						End If
					End If

				Case "Bank"
					If RKarte(x).iCheck And ASet.f26_Bank Then
						' BIC and IBAN can be Nothing and are checked before their Length is read;
						' Bank and Mandat are read directly.
						Dim Z As Integer = DataP(ID).Bank.Length
						Z += DataP(ID).Mandat.Length
						If DataP(ID).BIC IsNot Nothing Then Z += DataP(ID).BIC.Length
						If DataP(ID).IBAN IsNot Nothing Then Z += DataP(ID).IBAN.Length
						If Z > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = "Bank"
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							If DataP(ID).Bank <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Geldinstitut:"
								ListTab(LAnz).Row3 = DataP(ID).Bank
								ListTab(LAnz).Art = 2
							End If
							' The IBAN row is added whenever IBAN is not Nothing, even when its
							' length is 0; the stored value is turned into text by SecureToString.
							If DataP(ID).IBAN IsNot Nothing Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "IBAN:"
								ListTab(LAnz).Row3 = SecureToString(DataP(ID).IBAN, 0)
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).BIC IsNot Nothing Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "BIC:"
								ListTab(LAnz).Row3 = SecureToString(DataP(ID).BIC, 0)
								ListTab(LAnz).Art = 2
							End If

							' Rows in this section come out in the order bank name, IBAN, BIC,
							' mandate.
							If DataP(ID).Mandat <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Mandat:"
								ListTab(LAnz).Row3 = DataP(ID).Mandat
								ListTab(LAnz).Art = 2
							End If
						End If
					End If

				Case "Sonstiges"
					If RKarte(x).iCheck And ASet.f26_Other Then
						' The heading appears if any of birthday, birth name, death date,
						' birthplace or gender is non-empty.
						If DataP(ID).Geburtstag.Length + DataP(ID).Geburtsname.Length + DataP(ID).TodesTag.Length + DataP(ID).Geburtsort.Length + DataP(ID).Geschlecht.Length > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = "Sonstiges"
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1

							' Age and zodiac sign are computed before the birthday check but are
							' only used inside the birthday branch below. The death date is passed
							' along with the birth date.
							Dim age As Integer = Get_ExactAge(DataP(ID).Geburtstag, DataP(ID).TodesTag)
							Dim sa As String = age.ToString()
							Dim Sternzeichen As String = GetSternZ(DataP(ID).Geburtstag)
							If DataP(ID).Geburtsname <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Geburtsname:"
								ListTab(LAnz).Row3 = DataP(ID).Geburtsname
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Geburtsort <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Geburtsort:"
								ListTab(LAnz).Row3 = DataP(ID).Geburtsort
								ListTab(LAnz).Art = 2
							End If
							' Weekday, age and zodiac rows exist only for a non-empty birthday and
							' always follow the birthday row.
							If DataP(ID).Geburtstag <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Geburtstag:"
								ListTab(LAnz).Row3 = DataP(ID).Geburtstag
								ListTab(LAnz).Art = 2
								' Weekday with FirstDayOfWeek.Sunday returns 1 for Sunday up to 7
								' for Saturday; for example a birthday on a Sunday gives 1, shown
								' as "Sonntag". If the text cannot be read as a date the call
								' fails, DOW stays 0 and the weekday row is written with an empty
								' value.
								DOW = Weekday(DataP(ID).Geburtstag, FirstDayOfWeek.Sunday)
								Dim sWeekTag As String = ""
								Select Case DOW
									Case 1 : sWeekTag = "Sonntag"
									Case 2 : sWeekTag = "Montag"
									Case 3 : sWeekTag = "Dienstag"
									Case 4 : sWeekTag = "Mittwoch"
									Case 5 : sWeekTag = "Donnerstag"
									Case 6 : sWeekTag = "Freitag"
									Case 7 : sWeekTag = "Samstag"
								End Select

								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Wochentag:"
								ListTab(LAnz).Row3 = sWeekTag
								ListTab(LAnz).Art = 2

								' The age row needs the f7_chkAge option and is left out when the
								' computed age is 0.
								If ASet.f7_chkAge = True Then
									If sa <> "" And sa <> "0" Then
										LAnz += 1
										ReDim Preserve ListTab(LAnz)
										ListTab(LAnz).Row1 = ""
										ListTab(LAnz).Row2 = "Alter:"
										ListTab(LAnz).Row3 = sa & " Jahre"
										ListTab(LAnz).Art = 2
									End If
								End If
								' The zodiac row needs the f7_chkStern option and a non-empty
								' result.
								If ASet.f7_chkStern = True Then
									If Sternzeichen <> "" Then
										LAnz += 1
										ReDim Preserve ListTab(LAnz)
										ListTab(LAnz).Row1 = ""
										ListTab(LAnz).Row2 = "Sternzeichen:"
										ListTab(LAnz).Row3 = Sternzeichen
										ListTab(LAnz).Art = 2
									End If
								End If
							End If

							' Gender lies outside the birthday branch, so it can print without a
							' birthday; it depends only on f7_chkGS.
							If ASet.f7_chkGS = True Then
								If DataP(ID).Geschlecht <> "" Then
									LAnz += 1
									ReDim Preserve ListTab(LAnz)
									ListTab(LAnz).Row1 = ""
									ListTab(LAnz).Row2 = "Geschlecht:"
									ListTab(LAnz).Row3 = DataP(ID).Geschlecht
									ListTab(LAnz).Art = 2
								End If
							End If
							' The death date has no option switch and is always the last row of
							' this section when set.
							If DataP(ID).TodesTag <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = "Verstorben †:"
								ListTab(LAnz).Row3 = DataP(ID).TodesTag
								ListTab(LAnz).Art = 2
							End If
						End If
					End If

				' The card matches either the fixed name or the user-chosen DataRegNameA, so a
				' renamed card still selects this section. The heading always shows DataRegNameA,
				' and labels come from DataFeldBez1 to DataFeldBez6.
				Case "Zusatz-A", DataRegNameA

					If RKarte(x).iCheck And ASet.f26_ZA Then
						' Each field prints only when non-empty, paired with the label of the same
						' number.
						If DataP(ID).Feld1.Length + DataP(ID).Feld2.Length + DataP(ID).Feld3.Length + DataP(ID).Feld4.Length + DataP(ID).Feld5.Length + DataP(ID).Feld6.Length > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = DataRegNameA
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							If DataP(ID).Feld1 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez1
								ListTab(LAnz).Row3 = DataP(ID).Feld1
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld2 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez2
								ListTab(LAnz).Row3 = DataP(ID).Feld2
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld3 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez3
								ListTab(LAnz).Row3 = DataP(ID).Feld3
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld4 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez4
								ListTab(LAnz).Row3 = DataP(ID).Feld4
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld5 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez5
								ListTab(LAnz).Row3 = DataP(ID).Feld5
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld6 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez6
								ListTab(LAnz).Row3 = DataP(ID).Feld6
								ListTab(LAnz).Art = 2
							End If
						End If
					End If

				' Same scheme as the A block, for Feld7 to Feld12 with labels DataFeldBez7 to
				' DataFeldBez12.
				Case "Zusatz-B", DataRegNameB
					If RKarte(x).iCheck And ASet.f26_ZB Then
						If DataP(ID).Feld7.Length + DataP(ID).Feld8.Length + DataP(ID).Feld9.Length + DataP(ID).Feld10.Length + DataP(ID).Feld11.Length + DataP(ID).Feld12.Length > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = DataRegNameB
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							If DataP(ID).Feld7 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez7
								ListTab(LAnz).Row3 = DataP(ID).Feld7
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld8 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez8
								ListTab(LAnz).Row3 = DataP(ID).Feld8
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld9 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez9
								ListTab(LAnz).Row3 = DataP(ID).Feld9
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld10 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez10
								ListTab(LAnz).Row3 = DataP(ID).Feld10
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld11 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez11
								ListTab(LAnz).Row3 = DataP(ID).Feld11
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld12 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez12
								ListTab(LAnz).Row3 = DataP(ID).Feld12
								ListTab(LAnz).Art = 2
							End If
						End If
					End If

				' Same scheme again, for Feld13 to Feld18 with labels DataFeldBez13 to
				' DataFeldBez18.
				Case "Zusatz-C", DataRegNameC

					If RKarte(x).iCheck And ASet.f26_ZC Then
						If DataP(ID).Feld13.Length + DataP(ID).Feld14.Length + DataP(ID).Feld15.Length + DataP(ID).Feld16.Length + DataP(ID).Feld17.Length + DataP(ID).Feld18.Length > 0 Then
							LAnz += 1
							ReDim Preserve ListTab(LAnz)
							ListTab(LAnz).Row1 = DataRegNameC
							ListTab(LAnz).Row2 = ""
							ListTab(LAnz).Row3 = ""
							ListTab(LAnz).Art = 1
							If DataP(ID).Feld13 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez13
								ListTab(LAnz).Row3 = DataP(ID).Feld13
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld14 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez14
								ListTab(LAnz).Row3 = DataP(ID).Feld14
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld15 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez15
								ListTab(LAnz).Row3 = DataP(ID).Feld15
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld16 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez16
								ListTab(LAnz).Row3 = DataP(ID).Feld16
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld17 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez17
								ListTab(LAnz).Row3 = DataP(ID).Feld17
								ListTab(LAnz).Art = 2
							End If
							If DataP(ID).Feld18 <> "" Then
								LAnz += 1
								ReDim Preserve ListTab(LAnz)
								ListTab(LAnz).Row1 = ""
								ListTab(LAnz).Row2 = DataFeldBez18
								ListTab(LAnz).Row3 = DataP(ID).Feld18
								ListTab(LAnz).Art = 2
							End If
						End If
					End If
			End Select
		Next
		' The remark is appended after the card loop, so its position does not depend on the card
		' order; it needs the f26_Bem option.
		If DataP(ID).Bemerkung <> "" And ASet.f26_Bem = True Then
			LAnz += 1
			ReDim Preserve ListTab(LAnz)
			ListTab(LAnz).Row1 = "Bemerkung"
			ListTab(LAnz).Row2 = ""
			ListTab(LAnz).Row3 = ""
			ListTab(LAnz).Art = 1
			' Text starting with the RTF header is loaded through the Rtf property so that Text
			' returns plain text without formatting codes; other text is assigned as is. RtfCSV's
			' previous content is overwritten.
			If DataP(ID).Bemerkung.StartsWith("{\rtf1\") = True Then
				RtfCSV.Rtf = DataP(ID).Bemerkung
			Else
				RtfCSV.Text = DataP(ID).Bemerkung
			End If
			' The whole remark goes into one Art 4 row; Row1 may hold several lines.
			LAnz += 1 : ReDim Preserve ListTab(LAnz)
			ListTab(LAnz).Row1 = RtfCSV.Text
			ListTab(LAnz).Row2 = ""
			ListTab(LAnz).Row3 = ""
			ListTab(LAnz).Art = 4
		End If

		' Turns the error handler off before the method returns.
		On Error GoTo 0
	End Sub

End Class
