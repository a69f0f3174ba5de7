' Checks the selected file row's page size against a nominal sheet size for one of seven groups
' and, after an optional warning, records that row into group-specific grid state. The nominal
' sizes come from one of two size tables, chosen by GridLabelModule.LabelPrefix. The on/off switch
' and the tolerance come from Form_Opcje. If the check passes, is switched off, or the user
' accepts the warning, the row's column 0 value is written into a three-index array at (si, sk,
' so). The shared Step1 fields of GridLabelModule are then set from that group's members, so later
' code reading Step1 works on the group just filled.
Imports LabelGridLayout
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm
    ''' <summary>
    ''' Group numbers matched against the grupa argument; each one selects a row of the size tables
    ''' and a set of GridLabelModule members.
    ''' </summary>
    Private Const grp1 As Integer = 1, grp2 As Integer = 2, grp3 As Integer = 3, grp4 As Integer = 4, grp5 As Integer = 5, grp6 As Integer = 6, grp7 As Integer = 7


  ''' <summary>
  ''' grupa picks the group, and si, sk and so index the cell written in that group's array; they
  ''' are passed straight through without range checks, so they must fit the array bounds.
  ''' </summary>
  Private Sub ValidateSheetSizeDifference(ByVal grupa As Integer, ByVal si As Integer, ByVal sk As Integer, ByVal so As Integer)
    ' With an empty list the method does nothing, neither checking nor recording.
    If DGW_ListaPlikowI.RowCount > 0 Then
      Dim bok_krotszy As Single
      Dim bok_dluzszy As Single
      Dim wiersz As Integer
      ' Columns 3 and 4 of this row are compared as the page's two sides in mm, and column 0 holds
      ' the value that gets recorded.
      wiersz = DGW_ListaPlikowI.CurrentRow.Index
      ' When this option is off, the size check and dialog are skipped and the row is recorded at
      ' once.
      If Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = True Then
        Dim rozny_krotszy As Boolean = False
        Dim rozny_dluzszy As Boolean = False
        ' bok_krotszy is the nominal short side and bok_dluzszy the long side, in mm. For groups 1
        ' to 6, each group's long side equals the previous group's short side; group 7 breaks that pattern.
        ' With any other prefix, or a group outside 1 to 7, both stay 0, so each page side is
        ' compared against zero.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(47044) Then
          If grupa = grp1 Then bok_krotszy = 594
          If grupa = grp1 Then bok_dluzszy = 841
          If grupa = grp2 Then bok_krotszy = 420
          If grupa = grp2 Then bok_dluzszy = 594
          If grupa = grp3 Then bok_krotszy = 297
          If grupa = grp3 Then bok_dluzszy = 420
          If grupa = grp4 Then bok_krotszy = 210
          If grupa = grp4 Then bok_dluzszy = 297
          If grupa = grp5 Then bok_krotszy = 148
          If grupa = grp5 Then bok_dluzszy = 210
          If grupa = grp6 Then bok_krotszy = 105
          If grupa = grp6 Then bok_dluzszy = 148
          If grupa = grp7 Then bok_krotszy = 99
          If grupa = grp7 Then bok_dluzszy = 210
        End If
        ' The two prefix checks are independent Ifs, so a prefix matching neither string leaves
        ' both sizes unset.
        If GridLabelModule.LabelPrefix = Resources2.StringTable.LookupText(17220) Then
          If grupa = grp1 Then bok_krotszy = 707
          If grupa = grp1 Then bok_dluzszy = 1000
          If grupa = grp2 Then bok_krotszy = 500
          If grupa = grp2 Then bok_dluzszy = 707
          If grupa = grp3 Then bok_krotszy = 353
          If grupa = grp3 Then bok_dluzszy = 500
          If grupa = grp4 Then bok_krotszy = 250
          If grupa = grp4 Then bok_dluzszy = 353
          If grupa = grp5 Then bok_krotszy = 176
          If grupa = grp5 Then bok_dluzszy = 250
          If grupa = grp6 Then bok_krotszy = 125
          If grupa = grp6 Then bok_dluzszy = 176
          If grupa = grp7 Then bok_krotszy = 117
          If grupa = grp7 Then bok_dluzszy = 250
        End If
        ' Orientation is taken from the page: when column 3 is not larger than column 4, it is
        ' compared with the short side and column 4 with the long side; otherwise the pairing is
        ' swapped, so a rotated page is not flagged for its rotation alone.
        If DGW_ListaPlikowI.Item(3, wiersz).Value <= DGW_ListaPlikowI.Item(4, wiersz).Value Then
          ' A difference equal to the tolerance already counts as different. For example, group 4
          ' under the first prefix gives 210 x 297, and a 212 x 300 page with tolerance 3 differs
          ' by 2 on the short side, which is within tolerance, and by 3 on the long side, which is
          ' flagged.
          If Math.Abs(DGW_ListaPlikowI.Item(3, wiersz).Value - bok_krotszy) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
            rozny_krotszy = True
          Else
            rozny_krotszy = False
          End If
          If Math.Abs(DGW_ListaPlikowI.Item(4, wiersz).Value - bok_dluzszy) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
            rozny_dluzszy = True
          Else
            rozny_dluzszy = False
          End If
        Else
          ' Landscape case: for a 300 x 212 page in group 4 under the first prefix, 300 is
          ' compared with 297 and 212 with 210.
          If Math.Abs(DGW_ListaPlikowI.Item(3, wiersz).Value - bok_dluzszy) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
            rozny_dluzszy = True
          Else
            rozny_dluzszy = False
          End If
          If Math.Abs(DGW_ListaPlikowI.Item(4, wiersz).Value - bok_krotszy) >= Form_Opcje.NUD_RoznicaRozmiarow.Value Then
            rozny_krotszy = True
          Else
            rozny_krotszy = False
          End If
        End If
        ' One side out of tolerance is enough to ask the user.
        If rozny_krotszy = True Or rozny_dluzszy = True Then
          Dim strPytanie As String = Messages.txt_Przynajmniej_jeden_rozmiar_rozny
          Dim strWym As String = ""
          ' The nominal size is printed in the page's own orientation, short by long here and long
          ' by short below, followed by the page sides; for the 212 x 300 example the text is the
          ' prefix, ImpositionHelper.CountC, then 210 x 297 mm / 212 x 300 mm.
          If DGW_ListaPlikowI.Item(3, wiersz).Value <= DGW_ListaPlikowI.Item(4, wiersz).Value Then
            strWym = GridLabelModule.LabelPrefix + CStr(ImpositionHelper.CountC) + " " + CStr(bok_krotszy) + " x " + CStr(bok_dluzszy) + " mm / " & DGW_ListaPlikowI.Item(3, wiersz).Value & " x " & DGW_ListaPlikowI.Item(4, wiersz).Value & " mm" & " "
          End If
          ' This condition is the exact complement of the one above, so exactly one of them fills
          ' strWym.
          If DGW_ListaPlikowI.Item(3, wiersz).Value > DGW_ListaPlikowI.Item(4, wiersz).Value Then
            strWym = GridLabelModule.LabelPrefix + CStr(ImpositionHelper.CountC) + " " + CStr(bok_dluzszy) + " x " + CStr(bok_krotszy) + " mm / " & DGW_ListaPlikowI.Item(3, wiersz).Value & " x " & DGW_ListaPlikowI.Item(4, wiersz).Value & " mm" & " "
          End If
          strPytanie = strPytanie + " " + strWym + " " + Messages.txtMimo_to_umiescic
          ' A result of 2 leaves the method before anything is recorded; any other result falls
          ' through to the recording below.
          If SettingsFileWriter.ShowMessageDialog(strPytanie, Messages.txtOstrzezenie, Messages.txtTak, Messages.txtNie, "", "!"c) = 2 Then
            Exit Sub
          End If
        End If
      End If
      ' Recording is keyed on grp1 to grp7, as the size table is.
      If grupa = grp1 Then
        ' Only the cell at (si, sk, so) changes, and the rest of the array keeps its earlier
        ' values; the Step1 assignments that follow select this group's members as the current
        ' working set.
        GridLabelModule.Group7Counts(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.RootLabels
        GridLabelModule.Step1Visible = GridLabelModule.GridOneActive
        GridLabelModule.Step1Order = GridLabelModule.Group7Counts
        GridLabelModule.Step1Offset = GridLabelModule.GridOneAngleA
        GridLabelModule.Step1Weight = GridLabelModule.GridOneShiftA
        GridLabelModule.Step1Flags = GridLabelModule.Step2Gap
        GridLabelModule.Step1Span = GridLabelModule.GridOneAngleB
        GridLabelModule.Step1Index = GridLabelModule.GridOneShiftB
        GridLabelModule.Step1Captions = GridLabelModule.GridOneLabel
      End If
      If grupa = grp2 Then
        ' Array names do not follow group numbers: group 1 writes Group7Counts, group 2
        ' Group6Counts, group 5 Group3Counts and group 7 Group2Counts, so follow the code, not the
        ' names, when changing a group.
        GridLabelModule.Group6Counts(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.Level1Labels
        GridLabelModule.Step1Visible = GridLabelModule.CellPendingFlags
        GridLabelModule.Step1Order = GridLabelModule.Group6Counts
        GridLabelModule.Step1Offset = GridLabelModule.GridTwoAngleA
        GridLabelModule.Step1Weight = GridLabelModule.GridTwoShiftA
        GridLabelModule.Step1Flags = GridLabelModule.Level1Value6
        GridLabelModule.Step1Span = GridLabelModule.GridTwoAngleB
        GridLabelModule.Step1Index = GridLabelModule.GridTwoShiftB
        GridLabelModule.Step1Captions = GridLabelModule.GridTwoLabel
      End If
      If grupa = grp3 Then
        ' For groups 3, 4 and 6, Step1Offset takes the SavedB member, Step1Weight SavedA,
        ' Step1Span DefaultB and Step1Index DefaultA.
        GridLabelModule.FifthLevel(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.FifthOwner
        GridLabelModule.Step1Visible = GridLabelModule.FifthAlive
        GridLabelModule.Step1Order = GridLabelModule.FifthLevel
        GridLabelModule.Step1Offset = GridLabelModule.FifthSavedB
        GridLabelModule.Step1Weight = GridLabelModule.FifthSavedA
        GridLabelModule.Step1Flags = GridLabelModule.Level2Value6
        GridLabelModule.Step1Span = GridLabelModule.FifthDefaultB
        GridLabelModule.Step1Index = GridLabelModule.FifthDefaultA
        GridLabelModule.Step1Captions = GridLabelModule.GridThreeLabel
      End If
      If grupa = grp4 Then
        GridLabelModule.FourthLevel(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.FourthOwner
        GridLabelModule.Step1Visible = GridLabelModule.CellOccupied2
        GridLabelModule.Step1Order = GridLabelModule.FourthLevel
        GridLabelModule.Step1Offset = GridLabelModule.FourthSavedB
        GridLabelModule.Step1Weight = GridLabelModule.FourthSavedA
        GridLabelModule.Step1Flags = GridLabelModule.Level3Value6
        GridLabelModule.Step1Span = GridLabelModule.FourthDefaultB
        GridLabelModule.Step1Index = GridLabelModule.FourthDefaultA
        GridLabelModule.Step1Captions = GridLabelModule.GridFourLabel
      End If
      If grupa = grp5 Then
        GridLabelModule.Group3Counts(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.Level4Labels
        GridLabelModule.Step1Visible = GridLabelModule.GridFiveActive
        GridLabelModule.Step1Order = GridLabelModule.Group3Counts
        GridLabelModule.Step1Offset = GridLabelModule.GridFiveAngleA
        GridLabelModule.Step1Weight = GridLabelModule.GridFiveShiftA
        GridLabelModule.Step1Flags = GridLabelModule.Level4Value6
        GridLabelModule.Step1Span = GridLabelModule.GridFiveAngleB
        GridLabelModule.Step1Index = GridLabelModule.GridFiveShiftB
        GridLabelModule.Step1Captions = GridLabelModule.GridFiveLabel
      End If
      If grupa = grp6 Then
        GridLabelModule.FirstLevel(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.CellLabels
        GridLabelModule.Step1Visible = GridLabelModule.CellOccupied
        GridLabelModule.Step1Order = GridLabelModule.FirstLevel
        GridLabelModule.Step1Offset = GridLabelModule.FirstSavedB
        GridLabelModule.Step1Weight = GridLabelModule.FirstSavedA
        GridLabelModule.Step1Flags = GridLabelModule.Level6Value6
        GridLabelModule.Step1Span = GridLabelModule.FirstDefaultB
        GridLabelModule.Step1Index = GridLabelModule.FirstDefaultA
        ' Group 6 takes its caption from GridSevenLabel, and group 7 below takes GridSixLabel.
        GridLabelModule.Step1Captions = GridLabelModule.GridSevenLabel
      End If
      If grupa = grp7 Then
        ' If grupa is outside 1 to 7, no branch runs, nothing is recorded and no Step1 field
        ' changes.
        GridLabelModule.Group2Counts(si, sk, so) = DGW_ListaPlikowI.Item(0, wiersz).Value
        GridLabelModule.Step1Labels = GridLabelModule.Labels
        GridLabelModule.Step1Visible = GridLabelModule.GridSixActive
        GridLabelModule.Step1Order = GridLabelModule.Group2Counts
        GridLabelModule.Step1Offset = GridLabelModule.GridSixAngleA
        GridLabelModule.Step1Weight = GridLabelModule.GridSixShiftA
        GridLabelModule.Step1Flags = GridLabelModule.Level5Value6
        GridLabelModule.Step1Span = GridLabelModule.GridSixAngleB
        GridLabelModule.Step1Index = GridLabelModule.GridSixShiftB
        GridLabelModule.Step1Captions = GridLabelModule.GridSixLabel
      End If
    End If
  End Sub

End Class
End Namespace
