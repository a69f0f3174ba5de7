' Draws calibration and control strips onto ImpositionHelper.CurrentPage by importing pages from
' PDF files under SettingsFileWriter.BasePath with DynamicPDF, and draws rows of colour patches.
' The two vertical-strip methods first set the shared ImpositionHelper.ScaleFactorA/B from the
' open mode and the rotation. They then work out the strip's height and X in points, and centre or
' clip the imported page to that height. RysujPasekPelneSekwencje repeats RysujSekwencje at
' positions spread symmetrically by PaperMarginLeft. RysujSekwencje takes each patch colour from
' SettingsFileWriter's strip tables. Lengths are multiplied by 2.83464 when passed to the PDF
' library.
Imports SettingsExport
Imports Imposition
Imports PrintLayout
Imports LabelGridLayout

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
  Inherits Form

  ''' <summary>
  ''' Places the vertical calibration strip using a uniform cell size for every cell. It does
  ''' nothing unless the strip switch is on and enabled and SettingsFileWriter.IsTrial is True.
  ''' Strona_p_n is not read here.
  ''' </summary>
  Public Sub RysujPasekPionowy_MultiKreator(ByVal Strona_p_n As Integer)
    Dim Poziomo As Integer = 0
    Dim Pionowo As Integer = 0

    If Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = True And Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Enabled = True And SettingsFileWriter.IsTrial = True Then

      ' If neither open mode matches, Poziomo and Pionowo stay 0 and ScaleFactorA/B keep whatever
      ' earlier code left in them.
      If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

        ' At 0 or 180 degrees the cell's G and H spacing map straight to A and B. At 90 or 270
        ' they swap. Any other angle leaves both factors unchanged.
        If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
          ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
          ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
        End If
        If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
          ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
          ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
        End If
        Poziomo = SheetLayout.RowCount
        Pionowo = SheetLayout.ColumnCount
      End If
      If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
        ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
        ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH


        Poziomo = ImpositionHelper.UsageRows
        Pionowo = ImpositionHelper.UsageColumns

        ' Single-cut mode treats the sheet as one 1x1 cell sized by the gross dimensions of the
        ' active layout. A LayoutMode outside 1 to 3 keeps SpacingG/H.
        If ImpositionHelper.SingleCutMode = True Then
          Poziomo = 1
          Pionowo = 1

          If GridLabelModule.LayoutMode = 1 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A1
          End If
          If GridLabelModule.LayoutMode = 2 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A2
          End If
          If GridLabelModule.LayoutMode = 3 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A3
          End If

          If GridLabelModule.LayoutMode = 1 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A1
          End If
          If GridLabelModule.LayoutMode = 2 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A2
          End If
          If GridLabelModule.LayoutMode = 3 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A3
          End If
        End If
      End If

      ' Target strip height in points: columns times cell height, plus DieCutGapHorizontal, plus the extra
      ' gap on both sides. The factor 2.83464 converts millimetres to points (72 / 25.4).
      Dim WZG As Single = (Pionowo * ImpositionHelper.ScaleFactorB + SettingsFileWriter.DieCutGapHorizontal + 2 * Znaczniki_Marginesy.nud_OdstepDodatkowy.Value) * 2.83464
      ' X centres the strip across the rows: left margin, grip offset, half the row width and half
      ' of DieCutGapVertical.
      Dim WZX As Single = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + Poziomo / 2 * ImpositionHelper.ScaleFactorA + SettingsFileWriter.DieCutGapVertical / 2) * 2.83464
      ' The imported page's own height decides between shifting and clipping below.
      Dim PdfOrgPage As New ceTe.DynamicPDF.Merger.ImportedPageContents(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118634), 1)

      ' A strip taller than the imported page moves the page down by half the surplus so it sits
      ' centred. For example, WZG 500 and page height 400 give a 50-point shift.
      Dim Przesuniecie_Y As Single
      If WZG > PdfOrgPage.Height Then
        Przesuniecie_Y = (WZG - PdfOrgPage.Height) / 2
      Else
        Przesuniecie_Y = 0
      End If
      Dim PdfOrgPageArea As New ceTe.DynamicPDF.Merger.ImportedPageArea(PdfOrgPage, WZX - ImpositionHelper.SheetLeftMm / 2, (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value) * 2.83464 + Przesuniecie_Y, 1)

      PdfOrgPageArea.Contents.ClipLeft = 0
      PdfOrgPageArea.Contents.ClipRight = 0
      ' A strip shorter than the page trims half the excess from top and bottom so the visible
      ' height equals WZG. For example, WZG 300 and height 400 clip 50 at each edge. At equal
      ' heights neither branch changes anything.
      If WZG < PdfOrgPage.Height Then
        PdfOrgPageArea.Contents.ClipTop = System.Math.Abs((WZG - PdfOrgPage.Height) / 2)
        PdfOrgPageArea.Contents.ClipBottom = System.Math.Abs((WZG - PdfOrgPage.Height) / 2)
      Else
        PdfOrgPageArea.Contents.ClipTop = 0
        PdfOrgPageArea.Contents.ClipBottom = 0
      End If

      ImpositionHelper.CurrentPage.Elements.Add(PdfOrgPageArea)
    End If
  End Sub
  ''' <summary>
  ''' Same flow as RysujPasekPionowy_MultiKreator, but height and X come from the per-cell tables
  ''' for page Strona_p_n - 1. Those tables let cells differ in size.
  ''' </summary>
  Public Sub RysujPasekPionowy_Normal(ByVal Strona_p_n As Integer)
    Dim Poziomo As Integer = 0
    Dim Pionowo As Integer = 0

    If Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Value = True And Znaczniki_Wycinka.sb_DodajPasekKalibracyjny.Enabled = True And SettingsFileWriter.IsTrial = True Then

      If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then

        If SheetLayout.AngleGrid(1, 1) = 0 Or SheetLayout.AngleGrid(1, 1) = 180 Then
          ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
          ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH
        End If
        If SheetLayout.AngleGrid(1, 1) = 90 Or SheetLayout.AngleGrid(1, 1) = 270 Then
          ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingH
          ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingG
        End If
        Poziomo = SheetLayout.RowCount
        Pionowo = SheetLayout.ColumnCount
      End If
      If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
        ImpositionHelper.ScaleFactorA = ImpositionHelper.SpacingG
        ImpositionHelper.ScaleFactorB = ImpositionHelper.SpacingH


        Poziomo = ImpositionHelper.UsageRows
        Pionowo = ImpositionHelper.UsageColumns

        If ImpositionHelper.SingleCutMode = True Then
          Poziomo = 1
          Pionowo = 1

          If GridLabelModule.LayoutMode = 1 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A1
          End If
          If GridLabelModule.LayoutMode = 2 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A2
          End If
          If GridLabelModule.LayoutMode = 3 Then
            ImpositionHelper.ScaleFactorA = BruttoH_A3
          End If

          If GridLabelModule.LayoutMode = 1 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A1
          End If
          If GridLabelModule.LayoutMode = 2 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A2
          End If
          If GridLabelModule.LayoutMode = 3 Then
            ImpositionHelper.ScaleFactorB = BruttoV_A3
          End If
        End If
      End If

      Dim Razem_W As Single = 0
      Dim Razem_Y As Single = 0
      Dim PrzesunieciePP_X As Single = 0

      ' The loop variable is the shared ImpositionHelper.PageIndexA, so after these loops it holds
      ' Pionowo (or Pionowo - 1 after the second), and other code reading it sees that value.
      For ImpositionHelper.PageIndexA = 1 To Pionowo
        ' Height is the sum of the column heights, plus the Pionowo - 1 gaps between them, plus
        ' DieCutGapHorizontal.
        Razem_Y = Razem_Y + SettingsFileWriter.RowStepY(ImpositionHelper.PageIndexA, Strona_p_n - 1)
      Next
      ' With Pionowo 0 or 1 this loop does not run, so no gaps are added.
      For ImpositionHelper.PageIndexA = 1 To Pionowo - 1
        Razem_Y = Razem_Y + ImpositionHelper.CellOffsetsY(ImpositionHelper.PageIndexA, Strona_p_n - 1)
      Next
      Razem_Y = Razem_Y + SettingsFileWriter.DieCutGapHorizontal

      Razem_W = (Razem_Y) * 2.83464
      ' X is taken at the middle column, CInt(Poziomo / 2), which rounds half to even. Poziomo 3
      ' gives index 2, 5 gives 2 and 1 gives 0. That column's start plus its step marks the
      ' strip's position.
      PrzesunieciePP_X = (My.Settings.MarginesLewy + ImpositionHelper.GripOffsetA + (SettingsFileWriter.ColumnStartX(CInt(Poziomo / 2), Strona_p_n - 1) + SettingsFileWriter.ColumnStepX(CInt(Poziomo / 2), Strona_p_n - 1))) * 2.83464
      ' Adds the cell offset at the middle sheet index and half of DieCutGapVertical, again
      ' rounded by CInt.
      PrzesunieciePP_X += CSng((ImpositionHelper.CellOffsetsX(CInt(ImpositionHelper.SheetCountB / 2), Strona_p_n - 1) + SettingsFileWriter.DieCutGapVertical / 2) * 2.83464)

      Dim PdfOrgPage As New ceTe.DynamicPDF.Merger.ImportedPageContents(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118634), 1)

      Dim Przesuniecie_Y As Single
      If Razem_W > PdfOrgPage.Height Then
        Przesuniecie_Y = (Razem_W - PdfOrgPage.Height) / 2
      Else
        Przesuniecie_Y = 0
      End If

      Dim PdfOrgPageArea As New ceTe.DynamicPDF.Merger.ImportedPageArea(PdfOrgPage, PrzesunieciePP_X - ImpositionHelper.SheetLeftMm / 2, (My.Settings.MarginesGorny + ImpositionHelper.MarginTopA - Znaczniki_Marginesy.nud_OdstepDodatkowy.Value) * 2.83464 + Przesuniecie_Y, 1)

      PdfOrgPageArea.Contents.ClipLeft = 0
      PdfOrgPageArea.Contents.ClipRight = 0
      If Razem_W < PdfOrgPage.Height Then
        PdfOrgPageArea.Contents.ClipTop = System.Math.Abs((Razem_W - PdfOrgPage.Height) / 2)
        PdfOrgPageArea.Contents.ClipBottom = System.Math.Abs((Razem_W - PdfOrgPage.Height) / 2)
      Else
        PdfOrgPageArea.Contents.ClipTop = 0
        PdfOrgPageArea.Contents.ClipBottom = 0
      End If

      ImpositionHelper.CurrentPage.Elements.Add(PdfOrgPageArea)
    End If
  End Sub
  ''' <summary>
  ''' Adds the horizontal plate control strip at the bottom of the sheet. It only does so in offset
  ''' mode, when one of the four area options is checked and the control-strip checkbox is on and
  ''' enabled. The doc parameter is not used; the page written to is ImpositionHelper.CurrentPage.
  ''' </summary>
  Public Sub RysujPasekPoziomy(ByVal doc As ceTe.DynamicPDF.Page)
    If Form_Glowna.RB_TrybOffsetowy.Value = True Then
      If Form_Glowna.sb_PoleZadruku.Checked = True Or Form_Glowna.sb_PoleZadrukuChwyt.Checked = True Or Form_Glowna.sb_RozmiarPlyty.Checked = True Or Form_Glowna.sb_RozmiarMakiety.Checked = True Then
        If Form_Glowna.ChB_PasekKontrolnyPlyty_I.Value = True And Form_Glowna.ChB_PasekKontrolnyPlyty_I.Enabled = True Then

          Dim WZX As Single = (My.Settings.MarginesLewy + ImpositionHelper.MarginTopB / 2) * 2.83464

          ' Y is the sheet height in points minus SheetBottomMm, and the page is imported at scale
          ' 1.
          Dim PdfOrgPageArea As New ceTe.DynamicPDF.Merger.ImportedPageArea(SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(118664), 1, WZX - ImpositionHelper.SheetTopMm / 2, SettingsFileWriter.SheetHeight * 2.83464 - ImpositionHelper.SheetBottomMm, 1)
          ImpositionHelper.CurrentPage.Elements.Add(PdfOrgPageArea)
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Draws one row of colour patches starting at the given position. X advances by one patch width
  ''' per code, so a code outside 1 to 12 leaves an empty slot.
  ''' </summary>
  Public Sub RysujSekwencje(ByVal Poczatek_X As Single, ByVal Poczatek_Y As Single)
    Dim n As Integer
    Dim Kolor As Integer

    Dim xrow As Integer = 0
    For n = 1 To ImpositionHelper.RowLineCodes.Length
      Kolor = ImpositionHelper.RowLineCodes(n - 1)
      If Kolor >= 1 And Kolor <= 12 Then
        ' Each code indexes the strip colour tables. Percentages are divided by 100 to give the 0
        ' to 1 fractions that CmykColor takes.
        CyanValue = SettingsFileWriter.StripCyan(ImpositionHelper.RowLineCodes(n - 1)) / 100
        MagentaValue = SettingsFileWriter.StripMagenta(ImpositionHelper.RowLineCodes(n - 1)) / 100
        YellowValue = SettingsFileWriter.StripYellow(ImpositionHelper.RowLineCodes(n - 1)) / 100
        BlackValue = SettingsFileWriter.StripBlack(ImpositionHelper.RowLineCodes(n - 1)) / 100
        IsSpotColor = SettingsFileWriter.StripIsSpot(ImpositionHelper.RowLineCodes(n - 1))
        SpotInkName = SettingsFileWriter.SpotNames(ImpositionHelper.RowLineCodes(n - 1))
        ' CByte throws if the stored tint is not a whole number from 0 to 255.
        SpotTintPercent = CByte(CStr(SettingsFileWriter.StripTint(ImpositionHelper.RowLineCodes(n - 1))))

        Dim BoxColor As ceTe.DynamicPDF.Color = Nothing
        If IsSpotColor = False Then
          BoxColor = New ceTe.DynamicPDF.CmykColor(CyanValue, MagentaValue, YellowValue, BlackValue)
        End If
        If IsSpotColor = True Then
          Dim pmsColor As New ceTe.DynamicPDF.CmykColor(CyanValue, MagentaValue, YellowValue, BlackValue)
          Dim ink As New ceTe.DynamicPDF.SpotColorInk(SpotInkName, pmsColor)
          ' A spot patch uses a named ink with the CMYK values as its alternate colour, printed at
          ' the tint fraction.
          BoxColor = New ceTe.DynamicPDF.SpotColor(SpotTintPercent / 100, ink)
          If SpotInkName <> Resources2.StringTable.LookupText(16958) Then
            ' Removing the name before adding it keeps one entry per ink name, holding the latest
            ' CMYK string joined by the separator text.
            SettingsFileWriter.ResourceMap.Remove(SpotInkName)
            SettingsFileWriter.ResourceMap.Add(SpotInkName, CyanValue * 100 & Resources2.StringTable.LookupText(16998) & MagentaValue * 100 & Resources2.StringTable.LookupText(16998) & YellowValue * 100 & Resources2.StringTable.LookupText(16998) & BlackValue * 100)
          End If
        End If

        ' The patch size comes from the patch width and height controls, converted from
        ' millimetres like the position.
        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(Poczatek_X * 2.83464, Poczatek_Y * 2.83464, Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value * 2.83464, Znaczniki_Paski.nud_Paski_WysokoscKostki.Value * 2.83464, 0, BoxColor))

        xrow += 1
      End If
      Poczatek_X += Znaczniki_Paski.nud_Paski_SzerokoscKostki.Value

    Next
  End Sub
  ''' <summary>
  ''' Draws StripZoneCount copies of the patch row at height poczatek_Y, placed around a centre
  ''' taken from MarginTopB and the left margin, one PaperMarginLeft apart.
  ''' </summary>
  Public Sub RysujPasekPelneSekwencje(ByVal poczatek_Y As Single)
    Dim PozycjaNowegoPrzecieciaMin As Single
    Dim PozycjaNowegoPrzecieciaMax As Single
    ' For an odd count, one copy sits at the centre and pairs step outward on both sides. For
    ' example, count 3, pitch 100 and centre 150 give 150, then 50 and 250.
    If ImpositionHelper.StripZoneCount Mod 2 = 1 Then
      PozycjaNowegoPrzecieciaMin = ImpositionHelper.MarginTopB / 2 - ImpositionHelper.PaperMarginLeft / 2 + My.Settings.MarginesLewy
      PozycjaNowegoPrzecieciaMax = PozycjaNowegoPrzecieciaMin
      RysujSekwencje(PozycjaNowegoPrzecieciaMin, poczatek_Y)
      For i As Integer = 1 To (ImpositionHelper.StripZoneCount - 1) / 2
        PozycjaNowegoPrzecieciaMin = PozycjaNowegoPrzecieciaMin - ImpositionHelper.PaperMarginLeft
        PozycjaNowegoPrzecieciaMax = PozycjaNowegoPrzecieciaMax + ImpositionHelper.PaperMarginLeft
        RysujSekwencje(PozycjaNowegoPrzecieciaMin, poczatek_Y)
        RysujSekwencje(PozycjaNowegoPrzecieciaMax, poczatek_Y)
      Next
    Else
      ' For an even count, Min starts at the centre and Max one pitch below it. Each pass moves
      ' both outward before drawing.
      PozycjaNowegoPrzecieciaMin = ImpositionHelper.MarginTopB / 2 + My.Settings.MarginesLewy
      PozycjaNowegoPrzecieciaMax = ImpositionHelper.MarginTopB / 2 - ImpositionHelper.PaperMarginLeft + My.Settings.MarginesLewy
      ' With StripZoneCount 4, pitch 100 and start 200, copies land at 100, 200, 0 and 300:
      ' from start - n/2 pitches to start + (n/2 - 1) pitches. A count of 0 draws nothing.
      For i As Integer = 1 To ImpositionHelper.StripZoneCount / 2
        PozycjaNowegoPrzecieciaMax = PozycjaNowegoPrzecieciaMax + ImpositionHelper.PaperMarginLeft
        PozycjaNowegoPrzecieciaMin = PozycjaNowegoPrzecieciaMin - ImpositionHelper.PaperMarginLeft
        RysujSekwencje(PozycjaNowegoPrzecieciaMin, poczatek_Y)
        RysujSekwencje(PozycjaNowegoPrzecieciaMax, poczatek_Y)
      Next
    End If
  End Sub

End Class



End Namespace
