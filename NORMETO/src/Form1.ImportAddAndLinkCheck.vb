' Merges the entries marked in an import list into the in-memory record array, moves staged field
' settings into the active ones, and removes record links that do not point both ways.
' ImportAlrx_AddImpo appends or overwrites marked IMPO entries in DATA and then sorts.
' ImportAlrx_SetNull hands the staged Feld* labels, indices and positions over to the Data* set
' and clears the staged values. Database_CheckLnk walks every record and keeps a link only when
' Database_CheckLnkExists finds the target record with a link pointing back. DATA, IMPO and ILINK
' are used 1-based, sized by DataSumme, IMPOAnz and iLNK.
Imports System.IO.Compression
Imports NORMETO.Grund
Imports System.Threading
Imports System.Guid

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Import"

#Region "Variablen (klein)"


#End Region

#Region "Verlaufsdata / Alarx-Import"

    ''' <summary>
    ''' Stores each marked IMPO entry in DATA: IsNEW = 0 appends a record, any other value
    ''' overwrites DATA(IsNEW). On Error Resume Next keeps errors inside the method; the loop checks
    ''' Err.Number and stops storing at the first error it sees, keeping entries already stored.
    ''' </summary>
    Private Sub ImportAlrx_AddImpo()

        'Neue Imported-Eintraege dem aktuellen Bestand HINZUFUEGEN

        On Error Resume Next

        Call Status_SetInfo("Datensätze werden importiert ...", "")

        Dim ii As Integer 'Index Database()
        Dim iii As Integer 'Index Database() Freier speicher!
        Dim iIND As Integer 'Index Import()
        Dim i As Integer 'Data Loop
        Dim ErrNumb As Boolean 'Fehler aufgetreten = Loop abbruch
        Dim n As Integer

        ImportZZ = 0 'Anzahl der importierten Eintraege
        ErrNumb = False

        ' With Ant4All set, the database name comes from uName when one is given, and the import's
        ' slider settings replace RKarte.
        If Ant4All Then
            If Not (uName = "") Then
                ASet.f1_NameBezDB = uName
                '--- 02.02.2022

                If ASet.f1_NameBezDB = "" Then
                    ASet.f1_NameBezDB = "Meine Datenbank"
                    ROOTDB = ASet.f1_NameBezDB
                    ROOTBEZ = AddBackS(ROOTDB)

                Else
                    '--- Name checken ob ungültiges Format
                    ROOTDB = FileExactName(ASet.f1_NameBezDB)
                    ROOTBEZ = AddBackS(ROOTDB)

                    If ROOTDB = "" Then
                        'Kein Name > Standardname!
                        ASet.f1_NameBezDB = "Meine Datenbank"
                        ROOTDB = ASet.f1_NameBezDB
                        ROOTBEZ = AddBackS(ROOTDB)
                    End If

                End If
                '--- Ende Checken

            End If

            '--- Regler von Import nehmen! 02.02.2022
            iREG = imREG
            ReDim RKarte(iREG)
            For n = 1 To iREG
                RKarte(n) = imKarte(n)
            Next

        Else
            ii = 0
            iii = 0
            For n = 1 To IMPOAnz
                ' iii is still 0 when tested, so this holds only while DataSumme is 0: the
                ' import's sliders are taken over only into an empty database that receives at
                ' least one marked entry.
                If IMPO(n).MARK = True And DataSumme = iii Then iii = n : Exit For
            Next

            If iii > 0 Then
                '--- Regler von Import nehmen! 02.02.2022
                iREG = imREG
                ReDim RKarte(iREG)
                For n = 1 To iREG
                    RKarte(n) = imKarte(n)
                Next
            End If

        End If

        iIND = 6000 'Timer, Ladesymbols
        For i = 1 To IMPOAnz
            iIND += 5

            If IMPO(i).MARK = True Then 'auf Import checken und in Objekt integrieren.

                ' Only entries under '#Importiert\' get a fresh 14-digit yyyyMMddHHmmss stamp in
                ' DAT and are counted in ImportZZ; other marked entries are stored but not
                ' counted.
                If IMPO(i).GRA.StartsWith("#Importiert\") Then
                    IMPO(i).DAT = Format(Now(), "yyyyMMddHHmmss")
                    ImportZZ += 1 'Anzahl der importierten Eintraege
                End If

                If IMPO(i).GRA.Contains("Papierkorb\") Then
                    '--- Papierkorb nicht wieder rausholen ... 
                    ASet.f7_chkTrashNO = False
                End If

                ' Err is never cleared here, so an error from any earlier statement, including the
                ' name handling above, fails this test and ends the loop.
                If Err.Number = 0 And Not ErrNumb Then 'Frei

                    If IMPO(i).IsNEW = 0 Then 'Neue Einträge
                        DataSumme += 1
                        ReDim Preserve DATA(DataSumme)
                        DATA(DataSumme) = IMPO(i)

                        ' ImportFirstItem takes the GRA\BEZ\ path of the first stored entry; a
                        ' value already set, even before this call, is kept.
                        If ImportFirstItem = "" Then ImportFirstItem = AddBackS(DATA(DataSumme).GRA) & AddBackS(DATA(DataSumme).BEZ)

                    Else 'Vorhandene Importieren!

                        ' Overwriting by IsNEW assumes it is a valid index into DATA.
                        ii = IMPO(i).IsNEW
                        DATA(ii) = IMPO(i)

                        If ImportFirstItem = "" Then ImportFirstItem = AddBackS(DATA(IMPO(i).IsNEW).GRA) & AddBackS(DATA(IMPO(i).IsNEW).BEZ)

                    End If

                Else
                    ErrNumb = True
                    Exit For
                End If

            End If

            ' Progress advances for every entry, marked or not.
            Call Database_Progress(IMPOAnz, i, "importiert ... ")
        Next

        ' Appended records sit at the end of DATA until Data_Sort runs.
        Call Data_Sort()
        Call Database_Progress(-1, 0, "importiert ... ")
        Call System.Threading.Thread.Sleep(100)
        Call Status_SetInfo("Datensätze übernehmen ... Dies kann einen Moment dauern ...", "")

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Moves the 18 staged field labels, indices and positions into their Data* counterparts, then
    ''' empties the staged set for the next import.
    ''' </summary>
    Private Sub ImportAlrx_SetNull()

        'Alle Felder auf Zurück auf NULL etc.

        DataRegNameA = FeldRegNameA
        DataRegNameB = FeldRegNameB
        DataRegNameC = FeldRegNameC

        'Bezeichnung Text
        DataFeldBez1 = FeldBez1
        DataFeldBez2 = FeldBez2
        DataFeldBez3 = FeldBez3
        DataFeldBez4 = FeldBez4
        DataFeldBez5 = FeldBez5
        DataFeldBez6 = FeldBez6
        DataFeldBez7 = FeldBez7
        DataFeldBez8 = FeldBez8
        DataFeldBez9 = FeldBez9
        DataFeldBez10 = FeldBez10
        DataFeldBez11 = FeldBez11
        DataFeldBez12 = FeldBez12
        DataFeldBez13 = FeldBez13
        DataFeldBez14 = FeldBez14
        DataFeldBez15 = FeldBez15
        DataFeldBez16 = FeldBez16
        DataFeldBez17 = FeldBez17
        DataFeldBez18 = FeldBez18

        ' An empty label gets a numbered default, so every Data* label holds text after this call.
        If DataFeldBez1 = "" Then DataFeldBez1 = "Datenfeld Nr.1:"
        If DataFeldBez2 = "" Then DataFeldBez2 = "Datenfeld Nr.2:"
        If DataFeldBez3 = "" Then DataFeldBez3 = "Datenfeld Nr.3:"
        If DataFeldBez4 = "" Then DataFeldBez4 = "Datenfeld Nr.4:"
        If DataFeldBez5 = "" Then DataFeldBez5 = "Datenfeld Nr.5:"
        If DataFeldBez6 = "" Then DataFeldBez6 = "Datenfeld Nr.6:"
        If DataFeldBez7 = "" Then DataFeldBez7 = "Datenfeld Nr.7:"
        If DataFeldBez8 = "" Then DataFeldBez8 = "Datenfeld Nr.8:"
        If DataFeldBez9 = "" Then DataFeldBez9 = "Datenfeld Nr.9:"
        If DataFeldBez10 = "" Then DataFeldBez10 = "Datenfeld Nr.10:"
        If DataFeldBez11 = "" Then DataFeldBez11 = "Datenfeld Nr.11:"
        If DataFeldBez12 = "" Then DataFeldBez12 = "Datenfeld Nr.12:"
        If DataFeldBez13 = "" Then DataFeldBez13 = "Datenfeld Nr.13:"
        If DataFeldBez14 = "" Then DataFeldBez14 = "Datenfeld Nr.14:"
        If DataFeldBez15 = "" Then DataFeldBez15 = "Datenfeld Nr.15:"
        If DataFeldBez16 = "" Then DataFeldBez16 = "Datenfeld Nr.16:"
        If DataFeldBez17 = "" Then DataFeldBez17 = "Datenfeld Nr.17:"
        If DataFeldBez18 = "" Then DataFeldBez18 = "Datenfeld Nr.18:"


        'Regler 1-18
        DataFeldSet1 = FeldInd1
        DataFeldSet2 = FeldInd2
        DataFeldSet3 = FeldInd3
        DataFeldSet4 = FeldInd4
        DataFeldSet5 = FeldInd5
        DataFeldSet6 = FeldInd6
        DataFeldSet7 = FeldInd7
        DataFeldSet8 = FeldInd8
        DataFeldSet9 = FeldInd9
        DataFeldSet10 = FeldInd10
        DataFeldSet11 = FeldInd11
        DataFeldSet12 = FeldInd12
        DataFeldSet13 = FeldInd13
        DataFeldSet14 = FeldInd14
        DataFeldSet15 = FeldInd15
        DataFeldSet16 = FeldInd16
        DataFeldSet17 = FeldInd17
        DataFeldSet18 = FeldInd18

        'Check
        DataFeldPos1 = FeldPos1
        DataFeldPos2 = FeldPos2
        DataFeldPos3 = FeldPos3
        DataFeldPos4 = FeldPos4
        DataFeldPos5 = FeldPos5
        DataFeldPos6 = FeldPos6
        DataFeldPos7 = FeldPos7
        DataFeldPos8 = FeldPos8
        DataFeldPos9 = FeldPos9
        DataFeldPos10 = FeldPos10
        DataFeldPos11 = FeldPos11
        DataFeldPos12 = FeldPos12
        DataFeldPos13 = FeldPos13
        DataFeldPos14 = FeldPos14
        DataFeldPos15 = FeldPos15
        DataFeldPos16 = FeldPos16
        DataFeldPos17 = FeldPos17
        DataFeldPos18 = FeldPos18



        '##########################################################################################

        'Reset/Nullen
        FeldBez1 = "" : FeldBez2 = "" : FeldBez3 = "" : FeldBez4 = "" : FeldBez5 = ""
        ' The staged values are cleared only after all have been copied; doing it earlier would
        ' pass empty labels and zeros into the Data* fields.
        FeldBez6 = "" : FeldBez7 = "" : FeldBez8 = "" : FeldBez9 = "" : FeldBez10 = ""
        FeldBez11 = "" : FeldBez12 = "" : FeldBez13 = "" : FeldBez14 = "" : FeldBez15 = ""
        FeldBez16 = "" : FeldBez17 = "" : FeldBez18 = ""

        FeldInd1 = 0 : FeldInd2 = 0 : FeldInd3 = 0 : FeldInd4 = 0 : FeldInd5 = 0
        FeldInd6 = 0 : FeldInd7 = 0 : FeldInd8 = 0 : FeldInd9 = 0 : FeldInd10 = 0
        FeldInd11 = 0 : FeldInd12 = 0 : FeldInd13 = 0 : FeldInd14 = 0 : FeldInd15 = 0
        FeldInd16 = 0 : FeldInd17 = 0 : FeldInd18 = 0

        FeldPos1 = 0 : FeldPos2 = 0 : FeldPos3 = 0 : FeldPos4 = 0 : FeldPos5 = 0
        FeldPos6 = 0 : FeldPos7 = 0 : FeldPos8 = 0 : FeldPos9 = 0 : FeldPos10 = 0
        FeldPos11 = 0 : FeldPos12 = 0 : FeldPos13 = 0 : FeldPos14 = 0 : FeldPos15 = 0
        FeldPos16 = 0 : FeldPos17 = 0 : FeldPos18 = 0

    End Sub

    ''' <summary>
    ''' Keeps on each record only the links whose target exists and links back, and stamps DAT on
    ''' records whose link count changed.
    ''' </summary>
    Private Sub Database_CheckLnk()

        'Alle PARENTS auf CHILDs pruefen ob diese noch existieren ...
        Dim Z As Integer
        Dim i As Integer
        Dim AddZZ As Integer
        ' ADD is filled from index 1 with slot 0 unused, matching the layout of ILINK.
        Dim ADD() As Global.NORMETO.Grund.LLLLL = {}
        Dim EE As Integer

        For Z = 1 To DataSumme
            ' EE remembers the link count before pruning so a change can be detected.
            EE = DATA(Z).iLNK
            If DATA(Z).iLNK > 0 Then
                AddZZ = 0
                ReDim ADD(AddZZ)
                For i = 1 To DATA(Z).iLNK
                    'checken
                    If Database_CheckLnkExists(DATA(Z).BEZ, DATA(Z).ILINK(i).Name) = True Then
                        AddZZ += 1
                        ReDim Preserve ADD(AddZZ)
                        ADD(AddZZ) = DATA(Z).ILINK(i)
                    End If

                Next

                ' The pruned list replaces ILINK; with no link left, ILINK shrinks to the single
                ' unused slot 0.
                If AddZZ > 0 Then
                    DATA(Z).iLNK = AddZZ
                    ReDim DATA(Z).ILINK(DATA(Z).iLNK)
                    DATA(Z).ILINK = ADD
                Else
                    DATA(Z).iLNK = 0
                    ReDim DATA(Z).ILINK(DATA(Z).iLNK)

                End If


            End If

            ' Example: record A links to B and C, B exists and links back to A, C does not exist;
            ' iLNK drops from 2 to 1 and A gets a new timestamp.
            If EE <> DATA(Z).iLNK Then DATA(Z).DAT = Format(Now(), "yyyyMMddHHmmss")

        Next

    End Sub

    ''' <summary>
    ''' Returns True only if a record named LnkName exists and one of its links has the name
    ''' DataBez, so links must be mutual to survive Database_CheckLnk.
    ''' </summary>
    Private Function Database_CheckLnkExists(ByVal DataBez As String, ByVal LnkName As String) As Boolean

        Dim ii As Integer = 0
        Dim iii As Integer
        Dim i As Integer

        '1 Checken ob name vorhanden ist ...
        For i = 1 To DataSumme
            ' Only the first record with that name is checked; a later duplicate is ignored.
            If DATA(i).BEZ = LnkName Then ii = i : Exit For
        Next

        If ii > 0 Then
            iii = 0
            '2 Existiert und hat LINK?
            If DATA(ii).iLNK > 0 Then
                '3 und ist verknüpft zurück
                For i = 1 To DATA(ii).iLNK
                    If DATA(ii).ILINK(i).Name = DataBez Then iii = i : Exit For
                Next
            End If
        End If

        ' iii stays 0 when the target is missing or has no link back, giving False.
        If iii = 0 Then Return False Else Return True

    End Function


#End Region

#End Region


End Class
