' Reloads the base PDF page whenever its page spinner changes: it reads that page's geometry into
' slot 0, shows the page unrotated and fitted, and refreshes the size labels. It then empties
' overlay slots 1 to 5, so they must be picked again.
Namespace Impozycjoner
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Dim swidth() As Single


    Dim btns_mirror() As DevComponents.DotNetBar.ButtonX


    Private Sub LoadSelectedPage(sender As Object, e As EventArgs) Handles nud_Filepage0.ValueChanged
        ' Runs only once a base file is chosen; with an empty name nothing changes.
        If _fileNames(0) <> "" Then
            Viewer.Visible = False
            SettingsExport.SettingsFileWriter.TryReadPageGeometry(_fileNames(0), CInt(PageNumberSpinners(0).Value), False)
            swidth(0) = Imposition.ImpositionHelper.ImageWidthMm
            HighlightHeights(0) = Imposition.ImpositionHelper.ImageHeightMm
            PageRotations(0) = SettingsExport.SettingsFileWriter.PageRotation
            ' Annotations are cleared on the page still shown, before PageNumber moves, so old
            ' highlights don't stay behind.
            GetPdfDocument().Pages(Viewer.PageNumber).Annotations.Clear()
            ' The spinner counts from 1 and the viewer from 0, so spinner value 3 shows viewer
            ' page 2.
            Viewer.PageNumber = CInt(PageNumberSpinners(0).Value - 1)
            GetPdfDocument().Pages(Viewer.PageNumber).Rotation = O2S.Components.PDFView4NET.PDFPageRotation.Rotate0
            Viewer.Visible = True
            btn_Fit.PerformClick()
            ButtonX_Wykonaj.Enabled = True
            OffsetX = Imposition.ImpositionHelper.MediaBoxLeft
            OffsetY = Imposition.ImpositionHelper.MediaBoxTop
            tlp_NakladanePDF.Enabled = True
            ' Absolute size times 0.35278, rounded to one decimal: 595 gives 209.9.
            lblHPDF.Text = CStr(Math.Round(Math.Abs(Imposition.ImpositionHelper.ImageWidthMm) * 0.35278, 1))
            lblVPDF.Text = CStr(Math.Round(Math.Abs(Imposition.ImpositionHelper.ImageHeightMm) * 0.35278, 1))
            Dim k As Integer = 0
            For k = 1 To 5
                WidthLabels(k) = CStr(0)
                HeightLabels(k) = CStr(0)
                swidth(k) = 0
                HighlightHeights(k) = 0
                ' Cleared overlays sit at the base page's media box origin, not at zero.
                HighlightXPositions(k) = 0 + OffsetX
                HighlightYPositions(k) = 0 + OffsetY
                PageRotations(k) = 0
                FileNameLabels(k).Text = ""
                SelectButtons(k).Checked = False
                ReplaceButtons(k).Enabled = False
                PageNumberSpinners(k).Enabled = False
                btns_mirror(k).Enabled = False
                _fileNames(k) = ""
                PageNumberSpinners(k).Value = 1
            Next
            Viewer.Visible = True
        End If
    End Sub

End Class
End Namespace
