' Renders one source PDF page onto a new one-page PDF, rotated by SettingsFileWriter.PageRotation,
' writes it to a file named from SettingsFileWriter.BasePath, and returns that path. Two variants
' follow the same steps. One takes the source page number and output page size from a row of the
' main form's grid and reports failures through a dialog, returning an empty string. The other
' takes the page number directly, sizes the page from ImpositionHelper image dimensions and lets
' errors propagate. In both, the page is created and the source page imported; for rotations 0,
' 90, 180 and 270 the trim box is then placed from ImpositionHelper offsets and margins, with the
' bleed box on the page edge; finally the rotated import is added and the document drawn.
Imports DevComponents.DotNetBar
Imports System.IO.File
Imports ceTe.DynamicPDF
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Imports Imposition


Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the source page number from column 1 and the output page size from columns 7 and 8 of
    ''' grid row strona_z_listy, which is 1-based, so row 1 maps to grid index 0. Returns the path
    ''' of the written file, or an empty string when the source page cannot be imported or the
    ''' document cannot be drawn, so callers can test for the empty string to detect failure.
    ''' </summary>
    Function Wykonaj_plik_rotate_z_listy_plikow(ByVal plik_typu_pdf As String, ByVal strona_z_listy As Integer) As String

        ' The wait cursor is set here and is not reset anywhere in this function.
        Cursor.Current = Cursors.WaitCursor


        Dim nazwa_pliku_in As String

        nazwa_pliku_in = plik_typu_pdf

        ' One document holding a single page, drawn to disk at the end.
        Dim doc As New ceTe.DynamicPDF.Document

        ' The page is built outside the Try blocks, so a missing grid row, a strona_z_listy of 0,
        ' or a cell that does not convert to Single raises to the caller instead of reaching the
        ' dialog path. The third argument gives the page a zero margin.
        Dim PAGE As New ceTe.DynamicPDF.Page(CType(Form_Glowna.tabela(7, strona_z_listy - 1).Value, Single), CType(Form_Glowna.tabela(8, strona_z_listy - 1).Value, Single), 0.0F)

        ' Declared outside the Try so the import is still in scope for the placement code below;
        ' it is only assigned when both calls in the Try succeed.
        Dim dane_ArtBox_PDF As ceTe.DynamicPDF.Merger.ImportedPageData
        Try
            ' Its return value is not used; because it sits inside the Try, any exception from it
            ' is handled like a failed import.
            SettingsFileWriter.TryReadPageGeometry(nazwa_pliku_in, CType(Form_Glowna.tabela(1, strona_z_listy - 1).Value, Integer), False)

            ' Imports the page named in column 1 at position 0,0 with scale 1, so the source page
            ' is placed unscaled at the page origin before it is rotated.
            dane_ArtBox_PDF = New ceTe.DynamicPDF.Merger.ImportedPageData(nazwa_pliku_in, CType(Form_Glowna.tabela(1, strona_z_listy - 1).Value, Int32), 0.0F, 0.0F, 1.0F)

        Catch ex As Exception
            ' The dialog labels the failing entry with ImpositionHelper.PageTotalA, not with
            ' strona_z_listy.
            SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " " & ImpositionHelper.PageTotalA & ": " & Messages.txtBlad_wyswietlania1,
                                Messages.txtKomunikat, "", "", "", "!"c)

            ' Clears any existing selection and then selects only the failing row, so the grid
            ' points at the entry that could not be read.
            Form_Glowna.tabela.ClearSelection()
            Form_Glowna.tabela.Rows(strona_z_listy - 1).Selected = True

            ' Sets ImpositionHelper.ShowPreview before returning the empty string that marks
            ' failure; nothing is written to disk on this path.
            ImpositionHelper.ShowPreview = True
            Return ""

        End Try

        ' Captures the page's original dimensions before any rotation branch replaces
        ' PAGE.Dimensions. Each branch builds from this Edge and Body, so the bleed and media
        ' boxes equal the edge of the page as it was created.
        Dim page_dimensions As PageDimensions = PAGE.Dimensions

        ' The four rotation branches are separate If blocks, but PageRotation holds one value, so
        ' at most one runs. They differ only in where the trim box starts and which margin gives
        ' its vertical and horizontal span. A value other than 0, 90, 180 or 270 leaves the page's
        ' default dimensions in place.
        If SettingsFileWriter.PageRotation = 0 Then
            ' A working set of boxes seeded from the page edge and body. Its TrimBox and BleedBox
            ' are filled in and then passed into a fresh ExtendedPageDimensions below.
            Dim DefinedSizeDimensions As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)
            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            ' The trim box spans from its top edge down by PrintMarginRight. For example,
            ' FoldOffsetMm 10 and PrintMarginRight 297 give Bottom 307.
            DefinedSizeDimensions.TrimBox.Bottom = DefinedSizeDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
            ' At 0 degrees the trim box starts RegistrationSizeMm from the left and spans
            ' PrintMarginLeft across. With RegistrationSizeMm 5 and PrintMarginLeft 210, Left is 5
            ' and Right is 215.
            DefinedSizeDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            DefinedSizeDimensions.TrimBox.Right = DefinedSizeDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions.MediaBox.Width = DefinedSizeDimensions.BleedBox.Width
            DefinedSizeDimensions.MediaBox.Height = DefinedSizeDimensions.BleedBox.Height
            DefinedSizeDimensions.MediaBox.Top = DefinedSizeDimensions.BleedBox.Top
            DefinedSizeDimensions.MediaBox.Bottom = DefinedSizeDimensions.BleedBox.Bottom
            DefinedSizeDimensions.MediaBox.Left = DefinedSizeDimensions.BleedBox.Left
            DefinedSizeDimensions.MediaBox.Right = DefinedSizeDimensions.BleedBox.Right
            ' Ustaw następujące elementy dla strony.

            DefinedSizeDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge, DefinedSizeDimensions.BleedBox,
                                                                               DefinedSizeDimensions.TrimBox,
                                                                               DefinedSizeDimensions.TrimBox,
                                                                               page_dimensions.Body)
            ' The rebuilt dimensions take the page edge, the bleed box, the trim box for both the
            ' third and fourth arguments, and the body. Assigning them to PAGE.Dimensions is the
            ' step that applies the boxes to the page.
            PAGE.Dimensions = DefinedSizeDimensions


        End If

        ' At 180 degrees the spans match the 0 degree case, but the offsets come from FoldLengthMm
        ' and RegistrationOffsetMm instead.
        If SettingsFileWriter.PageRotation = 180 Then

            Dim DefinedSizeDimensions_1 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_1.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_1.TrimBox.Height = ImpositionHelper.PrintMarginRight
            ' The trim box starts FoldLengthMm from the top. With FoldLengthMm 12 and
            ' PrintMarginRight 297, Top is 12 and Bottom is 309.
            DefinedSizeDimensions_1.TrimBox.Top = ImpositionHelper.FoldLengthMm
            DefinedSizeDimensions_1.TrimBox.Bottom = DefinedSizeDimensions_1.TrimBox.Top + ImpositionHelper.PrintMarginRight
            ' With RegistrationOffsetMm 8 and PrintMarginLeft 210, Left is 8 and Right is 218.
            DefinedSizeDimensions_1.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
            DefinedSizeDimensions_1.TrimBox.Right = DefinedSizeDimensions_1.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_1.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_1.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_1.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_1.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_1.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_1.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_1.MediaBox.Width = DefinedSizeDimensions_1.BleedBox.Width
            DefinedSizeDimensions_1.MediaBox.Height = DefinedSizeDimensions_1.BleedBox.Height
            DefinedSizeDimensions_1.MediaBox.Top = DefinedSizeDimensions_1.BleedBox.Top
            DefinedSizeDimensions_1.MediaBox.Bottom = DefinedSizeDimensions_1.BleedBox.Bottom
            DefinedSizeDimensions_1.MediaBox.Left = DefinedSizeDimensions_1.BleedBox.Left
            DefinedSizeDimensions_1.MediaBox.Right = DefinedSizeDimensions_1.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_1 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_1.BleedBox,
                                                                                 DefinedSizeDimensions_1.TrimBox,
                                                                                 DefinedSizeDimensions_1.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_1

        End If

        ' At 90 degrees the spans swap relative to 0 degrees. The vertical span uses
        ' PrintMarginLeft and the horizontal span uses PrintMarginRight.
        If SettingsFileWriter.PageRotation = 90 Then

            Dim DefinedSizeDimensions_2 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_2.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_2.TrimBox.Top = ImpositionHelper.RegistrationOffsetMm
            ' With RegistrationOffsetMm 8 and PrintMarginLeft 210, Top is 8 and Bottom is 218.
            DefinedSizeDimensions_2.TrimBox.Bottom = DefinedSizeDimensions_2.TrimBox.Top + ImpositionHelper.PrintMarginLeft
            ' At 90 degrees the left offset is FoldOffsetMm, which is the top offset at 0
            ' degrees.
            DefinedSizeDimensions_2.TrimBox.Left = ImpositionHelper.FoldOffsetMm
            ' With FoldOffsetMm 10 and PrintMarginRight 297, Left is 10 and Right is 307.
            DefinedSizeDimensions_2.TrimBox.Right = DefinedSizeDimensions_2.TrimBox.Left + ImpositionHelper.PrintMarginRight
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_2.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_2.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_2.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_2.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_2.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_2.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_2.MediaBox.Width = DefinedSizeDimensions_2.BleedBox.Width
            DefinedSizeDimensions_2.MediaBox.Height = DefinedSizeDimensions_2.BleedBox.Height
            DefinedSizeDimensions_2.MediaBox.Top = DefinedSizeDimensions_2.BleedBox.Top
            DefinedSizeDimensions_2.MediaBox.Bottom = DefinedSizeDimensions_2.BleedBox.Bottom
            DefinedSizeDimensions_2.MediaBox.Left = DefinedSizeDimensions_2.BleedBox.Left
            DefinedSizeDimensions_2.MediaBox.Right = DefinedSizeDimensions_2.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_2 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_2.BleedBox,
                                                                                 DefinedSizeDimensions_2.TrimBox,
                                                                                 DefinedSizeDimensions_2.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_2

        End If

        ' At 270 degrees the spans swap as they do at 90, with RegistrationSizeMm as the top
        ' offset and FoldLengthMm as the left offset.
        If SettingsFileWriter.PageRotation = 270 Then
            Dim DefinedSizeDimensions_3 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_3.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_3.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_3.TrimBox.Top = ImpositionHelper.RegistrationSizeMm
            ' With RegistrationSizeMm 5 and PrintMarginLeft 210, Top is 5 and Bottom is 215.
            DefinedSizeDimensions_3.TrimBox.Bottom = DefinedSizeDimensions_3.TrimBox.Top + ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_3.TrimBox.Left = ImpositionHelper.FoldLengthMm
            ' With FoldLengthMm 12 and PrintMarginRight 297, Left is 12 and Right is 309.
            DefinedSizeDimensions_3.TrimBox.Right = DefinedSizeDimensions_3.TrimBox.Left + ImpositionHelper.PrintMarginRight
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_3.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_3.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_3.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_3.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_3.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_3.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_3.MediaBox.Width = DefinedSizeDimensions_3.BleedBox.Width
            DefinedSizeDimensions_3.MediaBox.Height = DefinedSizeDimensions_3.BleedBox.Height
            DefinedSizeDimensions_3.MediaBox.Top = DefinedSizeDimensions_3.BleedBox.Top
            DefinedSizeDimensions_3.MediaBox.Bottom = DefinedSizeDimensions_3.BleedBox.Bottom
            DefinedSizeDimensions_3.MediaBox.Left = DefinedSizeDimensions_3.BleedBox.Left
            DefinedSizeDimensions_3.MediaBox.Right = DefinedSizeDimensions_3.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_3 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_3.BleedBox,
                                                                                 DefinedSizeDimensions_3.TrimBox,
                                                                                 DefinedSizeDimensions_3.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_3

        End If

        ' Zero clipping on all four sides leaves the imported content uncropped.
        dane_ArtBox_PDF.Contents.ClipLeft = 0
        dane_ArtBox_PDF.Contents.ClipTop = 0
        dane_ArtBox_PDF.Contents.ClipRight = 0
        dane_ArtBox_PDF.Contents.ClipBottom = 0

        ' The imported page is rotated by the same angle that chose the trim box branch, so the
        ' two stay in step. A rotation outside the four handled values still rotates the content,
        ' but the page keeps its default boxes.
        dane_ArtBox_PDF.Angle = SettingsFileWriter.PageRotation

        ' The import becomes the page's only element, and the page becomes the document's only
        ' page.
        PAGE.Elements.Add(dane_ArtBox_PDF)

        doc.Pages.Add(PAGE)


        Try

            ' The output name joins BasePath, the marker -n- and the grid row number. With
            ' BasePath job and row 3, the file is job-n-3.pdf.
            doc.Draw(SettingsFileWriter.BasePath & "-n-" & strona_z_listy & ".pdf")
            ' Releases the document reference once the file is written. The same path string is
            ' rebuilt for the return value.
            doc = Nothing
            Return SettingsFileWriter.BasePath & "-n-" & strona_z_listy & ".pdf"

        Catch ex As Exception
            ' A failed draw shows the import error text with an extra warning appended. It then
            ' returns an empty string, the same failure marker used for a failed import.
            SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & " " & ImpositionHelper.PageTotalA & ": " & Messages.txtBlad_wyswietlania1 & Messages.txtOstrzezenieWakat,
                                Messages.txtKomunikat, "", "", "", "!"c)
            doc = Nothing
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Does the same rendering as the grid-driven variant, with three differences. Strona is used
    ''' directly as the source page number, the page is sized from ImpositionHelper image
    ''' dimensions, and there are no Try blocks, so import or draw failures propagate to the caller
    ''' instead of showing a dialog. Output uses the same name pattern with strona in place of a row
    ''' number, so a page number equal to a row number used by the other function gives the same
    ''' file name.
    ''' </summary>
    Public Function Wykonaj_plik_rotate(plik_typu_pdf As String, strona As Integer) As String

        Cursor.Current = Cursors.WaitCursor


        Dim nazwa_pliku_in As String

        nazwa_pliku_in = plik_typu_pdf

        Dim doc As New ceTe.DynamicPDF.Document

        Dim dx As Single
        Dim dy As Single

        ' For 0 and 180 degrees the page keeps the image's width and height. For any other
        ' rotation, not only 90 and 270, they are swapped. With ImageWidthMm 210, ImageHeightMm
        ' 297 and rotation 90, the page is 297 wide and 210 high.
        If SettingsFileWriter.PageRotation = 0 Or SettingsFileWriter.PageRotation = 180 Then
            dx = ImpositionHelper.ImageWidthMm
            dy = ImpositionHelper.ImageHeightMm
        Else
            dx = ImpositionHelper.ImageHeightMm
            dy = ImpositionHelper.ImageWidthMm
        End If


        ' Zero margin, as in the grid-driven variant.
        Dim PAGE As New ceTe.DynamicPDF.Page(dx, dy, 0.0F)


        ' Taken after the page size is chosen, so the bleed and media boxes below follow the
        ' swapped sides when the rotation is 90 or 270.
        Dim page_dimensions As PageDimensions = PAGE.Dimensions

        ' Created before the rotation branches and outside any Try, so a bad file name or page
        ' number throws here.
        Dim PdfBox_PDF As New ceTe.DynamicPDF.Merger.ImportedPageData(nazwa_pliku_in, strona, 0.0F, 0.0F, 1.0F)

        ' The four rotation branches place the trim box exactly as the grid-driven variant does,
        ' from the same ImpositionHelper offsets and margins.
        If SettingsFileWriter.PageRotation = 0 Then
            Dim DefinedSizeDimensions As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)
            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions.TrimBox.Top = ImpositionHelper.FoldOffsetMm
            DefinedSizeDimensions.TrimBox.Bottom = DefinedSizeDimensions.TrimBox.Top + ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions.TrimBox.Left = ImpositionHelper.RegistrationSizeMm
            DefinedSizeDimensions.TrimBox.Right = DefinedSizeDimensions.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions.MediaBox.Width = DefinedSizeDimensions.BleedBox.Width
            DefinedSizeDimensions.MediaBox.Height = DefinedSizeDimensions.BleedBox.Height
            DefinedSizeDimensions.MediaBox.Top = DefinedSizeDimensions.BleedBox.Top
            DefinedSizeDimensions.MediaBox.Bottom = DefinedSizeDimensions.BleedBox.Bottom
            DefinedSizeDimensions.MediaBox.Left = DefinedSizeDimensions.BleedBox.Left
            DefinedSizeDimensions.MediaBox.Right = DefinedSizeDimensions.BleedBox.Right
            ' Ustaw następujące elementy dla strony.

            DefinedSizeDimensions = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge, DefinedSizeDimensions.BleedBox,
                                                                               DefinedSizeDimensions.TrimBox,
                                                                               DefinedSizeDimensions.TrimBox,
                                                                               page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions


        End If

        ' Same offsets and spans as the 180 degree branch of the grid-driven variant.
        If SettingsFileWriter.PageRotation = 180 Then

            Dim DefinedSizeDimensions_1 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_1.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_1.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_1.TrimBox.Top = ImpositionHelper.FoldLengthMm
            DefinedSizeDimensions_1.TrimBox.Bottom = DefinedSizeDimensions_1.TrimBox.Top + ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_1.TrimBox.Left = ImpositionHelper.RegistrationOffsetMm
            DefinedSizeDimensions_1.TrimBox.Right = DefinedSizeDimensions_1.TrimBox.Left + ImpositionHelper.PrintMarginLeft
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_1.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_1.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_1.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_1.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_1.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_1.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_1.MediaBox.Width = DefinedSizeDimensions_1.BleedBox.Width
            DefinedSizeDimensions_1.MediaBox.Height = DefinedSizeDimensions_1.BleedBox.Height
            DefinedSizeDimensions_1.MediaBox.Top = DefinedSizeDimensions_1.BleedBox.Top
            DefinedSizeDimensions_1.MediaBox.Bottom = DefinedSizeDimensions_1.BleedBox.Bottom
            DefinedSizeDimensions_1.MediaBox.Left = DefinedSizeDimensions_1.BleedBox.Left
            DefinedSizeDimensions_1.MediaBox.Right = DefinedSizeDimensions_1.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_1 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_1.BleedBox,
                                                                                 DefinedSizeDimensions_1.TrimBox,
                                                                                 DefinedSizeDimensions_1.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_1

        End If

        ' Same offsets and spans as the 90 degree branch of the grid-driven variant, with the
        ' vertical and horizontal spans swapped relative to 0 degrees.
        If SettingsFileWriter.PageRotation = 90 Then

            Dim DefinedSizeDimensions_2 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_2.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_2.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_2.TrimBox.Top = ImpositionHelper.RegistrationOffsetMm
            DefinedSizeDimensions_2.TrimBox.Bottom = DefinedSizeDimensions_2.TrimBox.Top + ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_2.TrimBox.Left = ImpositionHelper.FoldOffsetMm
            DefinedSizeDimensions_2.TrimBox.Right = DefinedSizeDimensions_2.TrimBox.Left + ImpositionHelper.PrintMarginRight
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_2.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_2.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_2.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_2.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_2.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_2.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_2.MediaBox.Width = DefinedSizeDimensions_2.BleedBox.Width
            DefinedSizeDimensions_2.MediaBox.Height = DefinedSizeDimensions_2.BleedBox.Height
            DefinedSizeDimensions_2.MediaBox.Top = DefinedSizeDimensions_2.BleedBox.Top
            DefinedSizeDimensions_2.MediaBox.Bottom = DefinedSizeDimensions_2.BleedBox.Bottom
            DefinedSizeDimensions_2.MediaBox.Left = DefinedSizeDimensions_2.BleedBox.Left
            DefinedSizeDimensions_2.MediaBox.Right = DefinedSizeDimensions_2.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_2 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_2.BleedBox,
                                                                                 DefinedSizeDimensions_2.TrimBox,
                                                                                 DefinedSizeDimensions_2.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_2

        End If

        ' Same offsets and spans as the 270 degree branch of the grid-driven variant.
        If SettingsFileWriter.PageRotation = 270 Then
            Dim DefinedSizeDimensions_3 As New ceTe.DynamicPDF.ExtendedPageDimensions(
                page_dimensions.Edge, page_dimensions.Body)

            ' Ustaw wymiary TrimBox.
            DefinedSizeDimensions_3.TrimBox.Width = ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_3.TrimBox.Height = ImpositionHelper.PrintMarginRight
            DefinedSizeDimensions_3.TrimBox.Top = ImpositionHelper.RegistrationSizeMm
            DefinedSizeDimensions_3.TrimBox.Bottom = DefinedSizeDimensions_3.TrimBox.Top + ImpositionHelper.PrintMarginLeft
            DefinedSizeDimensions_3.TrimBox.Left = ImpositionHelper.FoldLengthMm
            DefinedSizeDimensions_3.TrimBox.Right = DefinedSizeDimensions_3.TrimBox.Left + ImpositionHelper.PrintMarginRight
            ' Ustaw wymiary BleedBox.
            DefinedSizeDimensions_3.BleedBox.Width = page_dimensions.Edge.Width
            DefinedSizeDimensions_3.BleedBox.Height = page_dimensions.Edge.Height
            DefinedSizeDimensions_3.BleedBox.Left = page_dimensions.Edge.Left
            DefinedSizeDimensions_3.BleedBox.Top = page_dimensions.Edge.Top
            DefinedSizeDimensions_3.BleedBox.Right = page_dimensions.Edge.Right
            DefinedSizeDimensions_3.BleedBox.Bottom = page_dimensions.Edge.Bottom
            ' Ustaw wymiary MediaBox.
            DefinedSizeDimensions_3.MediaBox.Width = DefinedSizeDimensions_3.BleedBox.Width
            DefinedSizeDimensions_3.MediaBox.Height = DefinedSizeDimensions_3.BleedBox.Height
            DefinedSizeDimensions_3.MediaBox.Top = DefinedSizeDimensions_3.BleedBox.Top
            DefinedSizeDimensions_3.MediaBox.Bottom = DefinedSizeDimensions_3.BleedBox.Bottom
            DefinedSizeDimensions_3.MediaBox.Left = DefinedSizeDimensions_3.BleedBox.Left
            DefinedSizeDimensions_3.MediaBox.Right = DefinedSizeDimensions_3.BleedBox.Right
            ' Ustaw następujące elementy dla strony.
            DefinedSizeDimensions_3 = New ceTe.DynamicPDF.ExtendedPageDimensions(page_dimensions.Edge,
                                                                                 DefinedSizeDimensions_3.BleedBox,
                                                                                 DefinedSizeDimensions_3.TrimBox,
                                                                                 DefinedSizeDimensions_3.TrimBox,
                                                                                 page_dimensions.Body)
            PAGE.Dimensions = DefinedSizeDimensions_3

        End If

        ' No clipping on any side, so the whole imported page is kept before it is rotated.
        PdfBox_PDF.Contents.ClipLeft = 0
        PdfBox_PDF.Contents.ClipTop = 0
        PdfBox_PDF.Contents.ClipRight = 0
        PdfBox_PDF.Contents.ClipBottom = 0

        ' The same angle that chose the trim box branch rotates the imported page.
        PdfBox_PDF.Angle = SettingsFileWriter.PageRotation


        PAGE.Elements.Add(PdfBox_PDF)

        doc.Pages.Add(PAGE)

        ' There is no Try here, so a failure to write the file propagates and no empty-string
        ' result is returned. With BasePath job and strona 4, the file is job-n-4.pdf.
        doc.Draw(SettingsFileWriter.BasePath & "-n-" & strona & ".pdf")

        ' Returns the path just drawn. Unlike the grid-driven variant, the document reference is
        ' not set to Nothing here.
        Return SettingsFileWriter.BasePath & "-n-" & strona & ".pdf"

    End Function


End Class

End Namespace
