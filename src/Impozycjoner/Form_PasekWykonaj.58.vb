' Adds Uchida cutter marks to the current imposition PDF page, renders a JPEG preview of an
' imposed PDF, and finds the largest mark size and spacing in the layout. Mark drawing picks a
' side-specific routine for each element by comparing Form_Glowna.KP.Symbol with the top, left,
' bottom and right items. It then draws two rectangles from the mark and cut fields as they stand
' after that call. Oblicz_NajdluzszySpad_NajdluzszyZnacznik fills _longestMarkLength and
' _baseOffset from form controls, with the controls chosen by the current open mode.
Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the two elements is handled only when its flag is on for the active settings set, so
    ''' one call can add zero, one or two pairs of rectangles.
    ''' </summary>
    Public Sub RysujZnacznikUchida()

        If Znaczniki_UCHIDA.UCHIDA_1el_rysuj(SettingsExport.SettingsFileWriter.ActiveSetNumber) Then

            ' The four side checks are independent. If KP.Symbol matches none of them, no side
            ' routine runs and the rectangles below use whatever mark and cut values the fields
            ' already hold.
            If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                RysujZnacznikWycinarkiTop_el1()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                RysujZnacznikWycinarkiLeft_el1()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                RysujZnacznikWycinarkiBottom_el1()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                RysujZnacznikWycinarkiRight_el1()
            End If

            ' Millimetre values become PDF points through 2.83464 (72/25.4), so a 5 mm length
            ' becomes about 14.17 pt. The KZUchida_podklad rectangle is added before the KZUchida
            ' one, so the cut rectangle is drawn over it.
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(MarkOriginX * 2.83464, MarkOriginY * 2.83464, MarkLengthX * 2.83464, MarkLengthY * 2.83464, 0, KZUchida_podklad))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CutOriginX * 2.83464, CutOriginY * 2.83464, CutLengthX * 2.83464, CutLengthY * 2.83464, 0, KZUchida))

        End If

        ' The second element follows the same steps as the first, but uses the _el2 side routines.
        If Znaczniki_UCHIDA.UCHIDA_2el_rysuj(SettingsExport.SettingsFileWriter.ActiveSetNumber) Then

            If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                RysujZnacznikWycinarkiTop_el2()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                RysujZnacznikWycinarkiLeft_el2()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                RysujZnacznikWycinarkiBottom_el2()
            End If

            If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                RysujZnacznikWycinarkiRight_el2()
            End If

            Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(MarkOriginX * 2.83464, MarkOriginY * 2.83464, MarkLengthX * 2.83464, MarkLengthY * 2.83464, 0, KZUchida_podklad))
            Imposition.ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Rectangle(CutOriginX * 2.83464, CutOriginY * 2.83464, CutLengthX * 2.83464, CutLengthY * 2.83464, 0, KZUchida))

        End If

    End Sub
    ''' <summary>
    ''' Only the first page is rendered, at 72 dpi. The JPEG goes into sciezka_jpg under the PDF's
    ''' base name, so job.pdf with folder C:\prev gives C:\prev\job.jpg.
    ''' </summary>
    Public Sub GenerujPreviewJPG(ByVal nazwa_pdf_impozycyjny As String, ByVal sciezka_jpg As String)


        Dim plik_jpg As String = sciezka_jpg & "\" & System.IO.Path.GetFileNameWithoutExtension(nazwa_pdf_impozycyjny) & ".jpg"


        ' Create a new instance of the PDFFile class and open a file
        Dim pdf As O2S.Components.PDFRender4NET.PDFFile = O2S.Components.PDFRender4NET.PDFFile.Open(nazwa_pdf_impozycyjny)
        pdf.SerialNumber = "XXXX-XXXX-XXXX-XXXX"

        'Render the selected page  for a specified dpi value
        Dim pageImage = pdf.GetPageImage(0, 72.0)


        ' Polls CanCreateOutputFile until it allows writing. If FileLocked is set during a poll,
        ' the image and the PDF are both disposed and no preview is written.
        While Not Imposition.ImpositionHelper.CanCreateOutputFile(plik_jpg)
            If Imposition.ImpositionHelper.FileLocked Then
                pageImage.Dispose()
                pdf.Dispose()
                Exit Sub
            End If
        End While

        ' FileLocked is read again because the loop can end while it is still set. The PDF is
        ' disposed on both branches, and the page image is disposed after them.
        If Imposition.ImpositionHelper.FileLocked = False Then

            'Save the image to a file using JPEG format
            pageImage.Save(plik_jpg.Replace("\", System.IO.Path.DirectorySeparatorChar), System.Drawing.Imaging.ImageFormat.Jpeg)

            'Destroy the object
            pdf.Dispose()
        Else
            pdf.Dispose()
        End If
        pageImage.Dispose()
    End Sub


    ''' <summary>
    ''' Both blocks reset and recompute the same two fields. In any other open mode neither block
    ''' runs, and the fields keep their earlier values.
    ''' </summary>
    Public Sub Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
        If SettingsExport.SettingsFileWriter.CurrentOpenMode =
                Resources2.StringTable.LookupText(104850) Then
            ' _longestMarkLength becomes the largest of the enabled net mark length, gross mark
            ' length and register mark diameter, or 0 if none of them is enabled.
            _longestMarkLength = 0

            If Znaczniki_Netto.sb_NETTO.Value Then
                If _longestMarkLength <
                          CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) Then
                    _longestMarkLength = CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                End If

            End If
            If Znaczniki_Brutto.sb_BRUTTO.Value Then
                If _longestMarkLength < CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value
                  ) Then
                    _longestMarkLength = CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                End If

            End If

            If Znaczniki_Pasery.sb_PASERY.Value Then
                If _longestMarkLength < CSng(Znaczniki_Pasery.nud_PaserySrednica.Value) Then
                    _longestMarkLength = CSng(Znaczniki_Pasery.nud_PaserySrednica.Value)
                End If
            End If

            ' _baseOffset becomes the largest of the four spacing inputs, but never less than 0.
            ' For inputs 3, 5, 2 and 4 it ends as 5.
            _baseOffset = 0

            If _baseOffset <
                                                  CSng(Form_Glowna.SpacingInput.Value) Then _baseOffset =
                                                  CSng(Form_Glowna.SpacingInput.Value)
            If _baseOffset <
                                                  CSng(Form_Glowna.NUD_Sp_i.Value) Then _baseOffset =
                                                  CSng(Form_Glowna.NUD_Sp_i.Value)
            If _baseOffset <
                                                  CSng(Form_Glowna.NUD_Sg_i.Value) Then _baseOffset =
                                                  CSng(Form_Glowna.NUD_Sg_i.Value)
            If _baseOffset <
                                                  CSng(Form_Glowna.NUD_Sd_i.Value) Then _baseOffset =
                                                  CSng(Form_Glowna.NUD_Sd_i.Value)
        End If

        ' This mode reads the _m spacing controls in place of the _i ones, and the mark-length
        ' rule stays the same.
        If SettingsExport.SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            _longestMarkLength = 0

            If Znaczniki_Netto.sb_NETTO.Value Then
                If _longestMarkLength <
                         CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value) Then
                    _longestMarkLength = CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugosc.Value)
                End If

            End If
            If Znaczniki_Brutto.sb_BRUTTO.Value Then
                If _longestMarkLength < CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value
                 ) Then
                    _longestMarkLength = CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugosc.Value)
                End If

            End If

            If Znaczniki_Pasery.sb_PASERY.Value Then
                If _longestMarkLength < CSng(Znaczniki_Pasery.nud_PaserySrednica.Value) Then
                    _longestMarkLength = CSng(Znaczniki_Pasery.nud_PaserySrednica.Value)
                End If
            End If

            _baseOffset = 0

            If _baseOffset <
                                                           CSng(Form_Glowna.NUD_Sw_m.Value) Then _baseOffset =
                                                           CSng(Form_Glowna.NUD_Sw_m.Value)
            If _baseOffset <
                                                          CSng(Form_Glowna.NUD_Sz_m.Value) Then _baseOffset =
                                                          CSng(Form_Glowna.NUD_Sz_m.Value)
            If _baseOffset <
                                                          CSng(Form_Glowna.NUD_Sg_m.Value) Then _baseOffset =
                                                          CSng(Form_Glowna.NUD_Sg_m.Value)
            If _baseOffset <
                                                          CSng(Form_Glowna.NUD_Sd_m.Value) Then _baseOffset =
                                                          CSng(Form_Glowna.NUD_Sd_m.Value)
        End If

    End Sub




End Class
End Namespace
