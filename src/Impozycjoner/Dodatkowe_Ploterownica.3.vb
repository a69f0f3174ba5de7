' Two form event handlers keep the size label and preview in step with the inputs, and both finish
' by calling Narysuj_podglad. Changing the page number re-reads that page's dimensions. Changing
' any marker or margin control re-derives control limits.
Namespace Impozycjoner
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form


    Private Sub UpdatePageSizeDisplay(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_Filepage.ValueChanged
        If _filePath <> "" Then
            ' The size fields change only when a file path is set and ProcessInputFile returns a
            ' non-empty result for the chosen page.
            If Imposition.ImpositionHelper.ProcessInputFile(_filePath, CInt(nud_Filepage.Value), False) <> "" Then
                ' Abs makes negative dimensions positive, and each is rounded to one decimal, so
                ' 595 × 0.35278 gives 209.9.
                _cropWidth = CSng(Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageWidthMm) * 0.35278), 1))
                _cropHeight = CSng(Math.Round((Math.Abs(Imposition.ImpositionHelper.ImageHeightMm) * 0.35278), 1))
                _isLandscape = False
                GP_RozmiarNettoStrony.Text = Resources2.StringTable.LookupText(18720) & _cropWidth & " X " & _cropHeight & " mm"
                Narysuj_podglad()
            End If
        End If
    End Sub

    Private Sub OnMarkerStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud_LMBottom.ValueChanged, nud_LMTop.ValueChanged, nud_GruboscMarkera.ValueChanged, nud_DlugoscMarkera.ValueChanged, nud_MarginesCzolowy.ValueChanged, nud_MarginesTylny.ValueChanged, nud_MarginesLP.ValueChanged, nud_MM_X.ValueChanged, nud_MM_Y.ValueChanged
        _initialized = False
        nud_GruboscMarkera.Maximum = nud_DlugoscMarkera.Value
        If btn_MarkerB.Checked = True Then
            ' Margins must cover half the marker thickness rounded up, so a thickness of 5 makes
            ' every minimum 3.
            nud_MarginesCzolowy.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2D)
            nud_MarginesLP.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2D)
            nud_MarginesTylny.Minimum = Math.Ceiling(nud_GruboscMarkera.Value / 2D)
        Else
            nud_MarginesCzolowy.Minimum = 0
            nud_MarginesLP.Minimum = 0
            nud_MarginesTylny.Minimum = 0
        End If
        ' Raising a Minimum above a value raises that value, firing this handler again while
        ' _initialized is False.
        _initialized = True
        Narysuj_podglad()
    End Sub

End Class
End Namespace
