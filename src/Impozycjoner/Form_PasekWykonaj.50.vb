' Both routines rebuild page 1 of an existing PDF as a new single-page DynamicPDF document and
' save the result over the source or beside it. One turns the imported page upside down on a page
' of the size the caller gives, optionally adds trim and bleed boxes, writes a .pdf named after
' the input in the same folder, and then deletes the input. The other stretches the imported page
' onto a page sized from ImpositionHelper's stored image size, scaled by an A4 or A3 correction
' ratio. It draws to a temporary file and renames that file back to the original name. Both take
' document metadata from the options form and fall back to a file name.
Imports System.Drawing.Printing
Imports System.IO
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Merger
Imports Imposition
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The output page is exactly Szer_w_pt by Wys_w_pt, with a margin of 0.
    ''' </summary>
    Public Sub Obroc_strone_o_180_stopni(ByVal nazwa_test_solo As String, ByVal Szer_w_pt As Single, ByVal Wys_w_pt As Single)

        Dim doc_wyjsciowy As New Document
        Dim PageObliczoneWyjsciowa As New Page(Szer_w_pt, Wys_w_pt, 0)

        Dim wymiarStron As PageDimensions = PageObliczoneWyjsciowa.Dimensions

        ' Page 1 of the source is imported, and its Width and Height are then forced to the page
        ' size so the content fills the whole page.
        Dim obrobionaStrona As New Merger.ImportedPageArea(nazwa_test_solo, 1, Szer_w_pt, _
                    Wys_w_pt, 1.0!)
        SettingsFileWriter.TryReadPageGeometry(nazwa_test_solo, 1, False)

        obrobionaStrona.Width = (Szer_w_pt)
        obrobionaStrona.Height = (Wys_w_pt)

        ' Only the imported content is turned upside down; the page keeps the width and height it
        ' was given.
        obrobionaStrona.Angle = 180

        ' When the main form's trim-box switch is on, the page dimensions are replaced by extended
        ' ones, built from the current Edge and Body, that carry trim and bleed boxes. Otherwise
        ' the page keeps its plain dimensions.
        If Form_Glowna.SB_DodajTrimBox.Value = True Then
            Dim pageDimen_PageObliczoneWyjsciowa As New ExtendedPageDimensions(wymiarStron.Edge, wymiarStron.Body)

            pageDimen_PageObliczoneWyjsciowa.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            pageDimen_PageObliczoneWyjsciowa.TrimBox.Height = ImpositionHelper.PrintMarginRight

            ' The trim box starts RegistrationOffsetMm from the left and FoldLengthMm from the
            ' top. Right and Bottom add PrintMarginLeft and PrintMarginRight to those origins,
            ' which matches the Width and Height set above.
            pageDimen_PageObliczoneWyjsciowa.TrimBox.Top = ImpositionHelper.FoldLengthMm
            pageDimen_PageObliczoneWyjsciowa.TrimBox.Bottom = pageDimen_PageObliczoneWyjsciowa.TrimBox.Top + ImpositionHelper.PrintMarginRight
            pageDimen_PageObliczoneWyjsciowa.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
            pageDimen_PageObliczoneWyjsciowa.TrimBox.Right = pageDimen_PageObliczoneWyjsciowa.TrimBox.Left + ImpositionHelper.PrintMarginLeft

            ' The bleed box is the media box grown by one unit on every side, so its width and
            ' height each gain 2. For example, a media box from 0 to 595 wide gives a bleed box
            ' from -1 to 596.
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Width = pageDimen_PageObliczoneWyjsciowa.MediaBox.Width + 2
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Height = pageDimen_PageObliczoneWyjsciowa.MediaBox.Height + 2
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Left = pageDimen_PageObliczoneWyjsciowa.MediaBox.Left - 1
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Top = pageDimen_PageObliczoneWyjsciowa.MediaBox.Top - 1
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Right = pageDimen_PageObliczoneWyjsciowa.MediaBox.Right + 1
            pageDimen_PageObliczoneWyjsciowa.BleedBox.Bottom = pageDimen_PageObliczoneWyjsciowa.MediaBox.Bottom + 1

            PageObliczoneWyjsciowa.Dimensions = pageDimen_PageObliczoneWyjsciowa
        End If

        PageObliczoneWyjsciowa.Elements.Add(obrobionaStrona)

        doc_wyjsciowy.Pages.Add(PageObliczoneWyjsciowa)

        doc_wyjsciowy.Producer = My.Settings.docProducer
        doc_wyjsciowy.Creator = My.Settings.docCreator
        ' Each metadata field uses the options form text when it is non-empty; otherwise it uses
        ' the source base name plus ".pdf".
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then doc_wyjsciowy.Author = Form_Opcje.TextBoxX_Autor.Text _
        Else doc_wyjsciowy.Author = System.IO.Path.GetFileNameWithoutExtension(nazwa_test_solo) & ".pdf"
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then doc_wyjsciowy.Title = Form_Opcje.TextBoxX_Tytul.Text _
        Else doc_wyjsciowy.Title = System.IO.Path.GetFileNameWithoutExtension(nazwa_test_solo) & ".pdf"
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then doc_wyjsciowy.Subject = Form_Opcje.TextBoxX_Temat.Text _
        Else doc_wyjsciowy.Subject = System.IO.Path.GetFileNameWithoutExtension(nazwa_test_solo) & ".pdf"
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then doc_wyjsciowy.Keywords = Form_Opcje.TextBoxX_Keywords.Text _
        Else doc_wyjsciowy.Keywords = System.IO.Path.GetFileNameWithoutExtension(nazwa_test_solo) & ".pdf"

        ' The output goes into the source folder under the source base name with a .pdf extension.
        doc_wyjsciowy.Draw(System.IO.Path.GetDirectoryName(nazwa_test_solo) & "\" & System.IO.Path.GetFileNameWithoutExtension(nazwa_test_solo) & ".pdf")

        System.IO.File.Delete(nazwa_test_solo)

    End Sub

    ''' <summary>
    ''' Resizes page 1 of the given PDF in place for printing; the file keeps its path and name.
    ''' </summary>
    Public Sub KorygujROzmiarWDrukuCyfrowym(ByVal plik_pdf As String)
        ' Refresh repaints the form so the status text appears before the blocking PDF work
        ' starts.
        ProgressBarX1.Text = "Korekta rozmiaru PDF"
        Me.Refresh()
        SettingsFileWriter.TryReadPageGeometry(plik_pdf, 1, False)
        Dim doc_wyjsciowy As New Document
        ' Letter portrait is only the starting size, and it stays when neither A4 nor A3
        ' correction is selected.
        Dim Page_wyjsciowa As New Page(PageSize.Letter, PageOrientation.Portrait, 0)
        Dim plik_wejsciowy As Merger.ImportedPageArea = Nothing

        If Form_Glowna.RB_korektaA4.Checked = True Then
            ' The H control always scales the sheet's long side (297 for A4) and the V control its
            ' short side (210). The image orientation decides which image dimension each applies
            ' to. For example, width 300, height 200 and NUD_Korekta_H 290 give a width of 300 ×
            ' 297/290 ≈ 307.2. A control value of zero makes Decimal.Divide throw.
            If ImpositionHelper.ImageWidthMm >= ImpositionHelper.ImageHeightMm Then

                Page_wyjsciowa.Dimensions.Width = (ImpositionHelper.ImageWidthMm * (Decimal.Divide(297, Form_Glowna.NUD_Korekta_H.Value)))
                Page_wyjsciowa.Dimensions.Height = (ImpositionHelper.ImageHeightMm * (Decimal.Divide(210, Form_Glowna.NUD_Korekta_V.Value)))
            Else
                Page_wyjsciowa.Dimensions.Width = (ImpositionHelper.ImageWidthMm * (Decimal.Divide(210, Form_Glowna.NUD_Korekta_V.Value)))
                Page_wyjsciowa.Dimensions.Height = (ImpositionHelper.ImageHeightMm * (Decimal.Divide(297, Form_Glowna.NUD_Korekta_H.Value)))
            End If
        End If
        ' This check is separate from the A4 one, so if both were set, the A3 sizes computed here
        ' would replace the A4 sizes.
        If Form_Glowna.RB_korektaA3.Checked = True Then
            If ImpositionHelper.ImageWidthMm >= ImpositionHelper.ImageHeightMm Then
                Page_wyjsciowa.Dimensions.Width = (ImpositionHelper.ImageWidthMm * (Decimal.Divide(420, Form_Glowna.NUD_Korekta_H.Value)))
                Page_wyjsciowa.Dimensions.Height = (ImpositionHelper.ImageHeightMm * (Decimal.Divide(297, Form_Glowna.NUD_Korekta_V.Value)))
            Else
                Page_wyjsciowa.Dimensions.Width = (ImpositionHelper.ImageWidthMm * (Decimal.Divide(297, Form_Glowna.NUD_Korekta_V.Value)))
                Page_wyjsciowa.Dimensions.Height = (ImpositionHelper.ImageHeightMm * (Decimal.Divide(420, Form_Glowna.NUD_Korekta_H.Value)))
            End If
        End If

        ' The page is imported at 0 by 0 and then stretched to the computed page size, so the
        ' content is scaled unevenly when the horizontal and vertical ratios differ.
        plik_wejsciowy = New Merger.ImportedPageArea(plik_pdf, 1, 0, 0, 1)

        plik_wejsciowy.Width = Page_wyjsciowa.Dimensions.Width
        plik_wejsciowy.Height = Page_wyjsciowa.Dimensions.Height

        Page_wyjsciowa.Elements.Add(plik_wejsciowy)

        doc_wyjsciowy.Pages.Add(Page_wyjsciowa)

        doc_wyjsciowy.Producer = My.Settings.docProducer
        doc_wyjsciowy.Creator = My.Settings.docCreator
        ' Here the fallback metadata comes from ImpositionHelper.ProgressMessage, not from the
        ' input path.
        If Form_Opcje.TextBoxX_Autor.Text <> "" Then doc_wyjsciowy.Author = Form_Opcje.TextBoxX_Autor.Text _
        Else doc_wyjsciowy.Author = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage & ".pdf")
        If Form_Opcje.TextBoxX_Tytul.Text <> "" Then doc_wyjsciowy.Title = Form_Opcje.TextBoxX_Tytul.Text _
        Else doc_wyjsciowy.Title = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage & ".pdf")
        If Form_Opcje.TextBoxX_Temat.Text <> "" Then doc_wyjsciowy.Subject = Form_Opcje.TextBoxX_Temat.Text _
        Else doc_wyjsciowy.Subject = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage & ".pdf")
        If Form_Opcje.TextBoxX_Keywords.Text <> "" Then doc_wyjsciowy.Keywords = Form_Opcje.TextBoxX_Keywords.Text _
        Else doc_wyjsciowy.Keywords = System.IO.Path.GetFileName(ImpositionHelper.ProgressMessage & ".pdf")

        doc_wyjsciowy.Draw(plik_pdf & ".pdf") 'plik tymczasowy do drukarki

        File.Delete(plik_pdf) ' kasujemy poprzedni plik
        ' The delete must come first, because Rename fails when a file with the target name
        ' already exists.
        Rename(plik_pdf & ".pdf", plik_pdf)

    End Sub


End Class
End Namespace
