' Holds the shared imposition state as public module fields, plus helpers that prepare input files
' and derive sheet margins from the main and options forms. ProcessInputFile turns a non-PDF image
' into a one-page PDF beside the source, using CanCreateOutputFile to clear the target path. It
' then opens the PDF to fill the source name, page count and PdfXCompliant fields.
' ApplyMarginSettings calls ComputeGripMargin first, so GripMarginValue is current before it
' writes the four margins in My.Settings or the odd and even page margins in SettingsFileWriter.
' InitializeLayoutControls binds form buttons into the button arrays and resets the usage grid to
' one row and one column. Because the fields are global, a value one method sets, such as
' FileLocked or GripMarginValue, is read back by another right after the call.
Imports System.IO
Imports ceTe.DynamicPDF.Imaging
Imports ceTe.DynamicPDF.Merger
Imports Impozycjoner
Imports SettingsExport
Imports PrintLayout

Namespace Imposition
''' <summary>
''' Module members are implicitly Shared and visible project-wide without qualification, so each
''' field below is one process-wide value that any form or module can change between calls.
''' </summary>
Module ImpositionHelper
    ''' <summary>
    ''' ProcessInputFile clears this and sets it True only when three things hold: the file's
    ''' producer differs from My.Settings.docProducer, PdfXVersion is 3, 4, 6 or 7, and PdfVersion
    ''' lies from 13 to 14 inclusive. A file converted by that method gets that producer, so it
    ''' stays False.
    ''' </summary>
    Public PdfXCompliant As Boolean = False
    Public SheetIndex As Integer = 0
    ''' <summary>
    ''' Working value of ComputeGripMargin. It is reset to 0 on each call and raised to the largest
    ''' margin input of the active open mode. With the new grip option on, it may then be lowered to
    ''' the smallest input that the current edge placements use.
    ''' </summary>
    Public MinimumMarginValue As Single = 0
    ''' <summary>
    ''' Result of ComputeGripMargin: GripOffsetB plus MinimumMarginValue when the SB_ChwytNew option
    ''' is on, otherwise 0. In offset mode, ApplyMarginSettings subtracts it from the bottom margin
    ''' and adds it to the top margin.
    ''' </summary>
    Public GripMarginValue As Single = 0
    Public PageNameList() As String
    Public DefaultDpi As Integer = 8
    ''' <summary>
    ''' When True, ComputeGripMargin takes SpacingInput alone instead of scanning the edge
    ''' placements. ApplyMarginSettings then sets all four SettingsFileWriter minimum limits to
    ''' SpacingInput instead of calling ComputeMinimumMargins.
    ''' </summary>
    Public SingleCutMode As Boolean = False
    Public LastInputPath As String = ""
    Public LastOutputPath As String = ""
    Public ProducerText As String
    Public CreatorText As String
    ''' <summary>
    ''' An array declared with (1, 1, 1) has upper bound 1 in each dimension, so it holds 2 × 2 × 2
    ''' elements until it is reallocated.
    ''' </summary>
    Public PlacementCodes(1, 1, 1) As Integer
    Public ButtonNameCache(0) As String
    Public CutColumnCount As Integer = 0
    Public AuxNameList(0) As String
    Public CutRowCount As Integer = 0
    Public SheetFlags(15) As Boolean
    ''' <summary>
    ''' Third index into CutPlacementA when ComputeGripMargin reads the edge placements; starts at
    ''' 1.
    ''' </summary>
    Public ActiveSheetColumn As Integer = 1
    ''' <summary>
    ''' Field initializers in a module run in declaration order, so this color must stay above
    ''' RegistrationSpotInk, which is built from it, and that ink must stay above
    ''' RegistrationSpotColor. All four CMYK components are set to 1.
    ''' </summary>
    Public RegistrationCmyk As New ceTe.DynamicPDF.CmykColor(1, 1, 1, 1)
    Public RegistrationSpotInk As New ceTe.DynamicPDF.SpotColorInk("", RegistrationCmyk)
    ''' <summary>
    ''' Wraps RegistrationSpotInk at a tint of 1.
    ''' </summary>
    Public RegistrationSpotColor As New ceTe.DynamicPDF.SpotColor(1, RegistrationSpotInk)
    Public CurrentTemplateName As String = ""
    Public ProgressMessage As String
    Public ErrorMessage As String
    Public ShowPreview As Boolean = False
    Public OffsetModeEnabled As Boolean = False
    Public SavedPdfPath As String = ""
    Public OutputFolderText As String
    Public SourceFileText As String
    Public RowCount As Integer
    Public ColumnCount As Integer
    Public CopiesPerSheet As Integer
    Public GripOffset As Single = 0
    Public ExtendedPageSize As ceTe.DynamicPDF.ExtendedPageDimensions
    Public ProcessEnabled As Boolean = True
    ''' <summary>
    ''' Signal from CanCreateOutputFile to its caller. True means the path is used by a row of the
    ''' job table or the user cancelled, and the caller abandons the file. It is cleared at the
    ''' start of each check.
    ''' </summary>
    Public FileLocked As Boolean = False
    Public TemplateLabelsA(0) As String
    Public TemplateLabelsB(0) As String
    Public TemplateLabelsC(0) As String
    Public TemplateLabelsD(0) As String
    ''' <summary>
    ''' Template sizes are kept as text and parsed with CDbl where used. ApplyMarginSettings reads
    ''' TemplateHeightsPt and TemplateHeightsMm at CB_template_I.SelectedIndex + 1, so index 0 is
    ''' skipped by that lookup and the upper bound must reach SelectedIndex + 1.
    ''' </summary>
    Public TemplateWidthsMm(0) As String
    Public TemplateHeightsMm(0) As String
    Public TemplateHeightsPt(0) As String
    Public TemplateWidthsPt(0) As String
    Public TemplateEnabledFlags(0) As Boolean
    Public TemplateNotesA(0) As String
    Public TemplateNotesB(0) As String
    Public TemplateNotesC(0) As String
    Public TemplateNotesD(0) As String
    Public TemplateVisibleFlags(0) As Boolean
    Public ActiveTemplateKey As String
    Public SheetWidthMm As Single
    Public SheetHeightMm As Single
    Public BleedLeftMm As Single
    Public BleedRightMm As Single
    Public BleedTopMm As Single
    Public BleedBottomMm As Single
    Public TrimOffsetMm As Single
    Public GutterMm As Single
    Public CutCountX As Integer
    Public CutCountY As Integer
    Public UseSpotColors As Boolean = False
    Public SelectedTemplateIndex As Integer = 0
    Public MonoFileCount As Integer = 1
    Public MultiFileCount As Integer = 1
    Public FileNameList As New List(Of String)
    Public RotationButtons(2) As DevComponents.DotNetBar.ButtonX
    Public RotationButtonLabels(2) As String
    ''' <summary>
    ''' InitializeLayoutControls stores button i and that button's Name at the same index i in the
    ''' array pairs, so a button array and its name array stay aligned only if they are filled
    ''' together.
    ''' </summary>
    Public RotationOptionButtons(1) As DevComponents.DotNetBar.ButtonX
    Public RotationOptionNames(1) As String
    Public LayoutModeButtons(4) As DevComponents.DotNetBar.ButtonX
    Public LayoutModeNames(4) As String
    Public SheetModeButtons(3) As DevComponents.DotNetBar.ButtonX
    Public SheetModeNames(3) As String
    Public MarkCheckBoxes(10) As DevComponents.DotNetBar.Controls.CheckBoxX
    Public MarkCheckedFlags(10) As Boolean
    Public MarkCheckNames(10) As String
    Public ShowCropMarks As Boolean = False
    Public ShowBleedMarks As Boolean = False
    Public ShowRegistrationMarks As Boolean = False
    Public ShowFoldMarks As Boolean = False
    Public SheetLeftMm As Single
    Public SheetRightMm As Single
    Public SheetTopMm As Single
    Public SheetBottomMm As Single
    ''' <summary>
    ''' ApplyMarginSettings multiplies this by 0.35278 and rounds to five places before adding it to
    ''' a paper width in millimetres, so there it is treated as points; 100 becomes 35.278.
    ''' </summary>
    Public PaperWidthMm As Single
    Public PaperHeightMm As Single
    Public OutputIsPdf As Boolean = False
    Public DocTitle As String
    Public DocAuthor As String
    Public DocSubject As String
    Public DocKeywords As String
    Public CurrentPage As ceTe.DynamicPDF.Page
    Public BlankPageWidth As Single
    Public BlankPageHeight As Single
    Public ImageWidthMm As Single
    Public ImageHeightMm As Single
    Public FirstPageWidth As Single
    Public FirstPageHeight As Single
    Public FirstPageWidthInkjet As Single
    Public FirstPageHeightInkjet As Single
    Public MediaBoxLeft As Single
    Public MediaBoxTop As Single
    Public CutOffsetX As Single
    Public CutOffsetY As Single
    Public PrintMarginLeft As Single
    Public PrintMarginRight As Single
    Public MarkLengthMm As Single
    Public MarkOffsetMm As Single
    Public MarkWidthMm As Single
    Public MarkThicknessMm As Single
    Public RegistrationSizeMm As Single
    Public RegistrationOffsetMm As Single
    Public FoldLengthMm As Single
    Public FoldOffsetMm As Single
    ''' <summary>
    ''' Page count of the last file opened by ProcessInputFile, kept as text; PageTotal holds the
    ''' same count as an integer.
    ''' </summary>
    Public PageCountText As String
    Public ClipLeftMm As Single
    Public ClipRightMm As Single
    Public ClipTopMm As Single
    Public ClipBottomMm As Single
    Public LoopIndex As Integer
    Public ColumnSpacing As Integer
    Public UsageRows As Integer
    Public UsageColumns As Integer
    Public PageRepeatCount As Integer
    Public TotalPlacedCount As Integer
    Public TileRotation As Integer
    Public ProcessName As String
    Public ModeName As String
    Public LayoutName As String
    Public ColumnLineCodes(16) As Integer
    Public RowLineCodes(12) As Integer
    ''' <summary>
    ''' InitializeLayoutControls reallocates this and the two color arrays below from the column and
    ''' row spinners, which discards their old contents.
    ''' </summary>
    Public CellLabels(1, 1, 1) As String
    Public CellRgbColors(1, 1, 1) As ceTe.DynamicPDF.RgbColor
    Public CellDrawColors(1, 1, 1) As Color
    Public CellWidths(1, 1) As Single
    Public CellHeights(1, 1) As Single
    Public CellSelectedFlags(1, 1) As Boolean
    Public CellEnabledFlags(1, 1) As Boolean
    Public CellOffsetsX(1, 1) As Single
    Public CellOffsetsY(1, 1) As Single
    Public StripZoneCount As Integer
    Public StepsA(4) As Single
    Public StepsB(8) As Single
    Public StepsC(8) As Single
    Public StepsD(8) As Single
    Public ScaleStepsA(4) As Single
    Public ScaleStepsB(8) As Single
    Public ScaleStepsC(8) As Single
    Public ScaleStepsD(8) As Single
    Public OffsetStepsA(4) As Single
    Public OffsetStepsB(8) As Single
    Public OffsetStepsC(8) As Single
    Public OffsetStepsD(8) As Single
    Public GridCellWidths(8, 8) As Single
    Public GridCellHeights(8, 8) As Single
    Public GridOffsetsX(8, 8) As Single
    Public GridOffsetsY(8, 8) As Single
    Public ScaleFactorA As Single
    Public ScaleFactorB As Single
    Public CountA As Integer
    Public CountB As Integer
    Public CountC As Integer
    Public CountD As Integer
    Public ShiftA As Single
    Public ShiftB As Single
    Public ReverseOrder As Boolean = False
    Public MirrorPages As Boolean = False
    Public AlternateOrder As Boolean = False
    Public SpacingA As Single
    Public SpacingB As Single
    Public SpacingC As Single
    Public SpacingD As Single
    Public SpacingE As Single
    Public SpacingF As Single
    Public SpacingG As Single
    Public SpacingH As Single
    Public SourceDirectory As String = ""
    Public SourceFileName As String = ""
    Public SourceBaseName As String = ""
    Public PageTotalA As Integer
    Public PageTotal As Integer
    Public PageIndexA As Integer
    Public PageIndexB As Integer
    Public PageIndexC As Integer
    Public OutputFileName As String
    Public OutputDirectory As String
    Public SheetCountA As Integer
    Public SheetCountB As Integer
    ''' <summary>
    ''' InitializeLayoutControls fills slots 1 to 25; slot 0 keeps the default Color value.
    ''' </summary>
    Public PaletteColors(25) As Color
    ''' <summary>
    ''' ComputeGripMargin reads entries (column, row count, ActiveSheetColumn, 0) and maps the
    ''' values 0, 180, 90 and 270 to four margin inputs. It indexes up to the current column and row
    ''' spinner values, so the first two bounds must cover them before that code runs.
    ''' </summary>
    Public CutPlacementA(1, 1, 15, 1) As Integer
    Public CutPlacementB(1, 1, 15, 1) As Integer
    Public CutLabels(1, 1, 15, 1) As String
    Public CutPlacementC(1, 1, 15, 1) As Integer
    Public CutPlacementD(1, 1, 15, 1) As Integer
    Public CutLabelsB(1, 1, 15, 1) As String
    Public CutPlacementE(1, 1, 15, 1) As Integer
    Public CutPlacementF(1, 1, 15, 1) As Integer
    Public CutPlacementG(1, 1, 15, 1) As Integer
    Public CutPlacementH(1, 1, 15, 1) As Integer
    Public CutPlacedFlags(1, 1, 1) As Boolean
    Public CutMarginX As Single
    Public CutMarginY As Single
    Public CutIndex As Integer = 0
    Public PaperMarginLeft As Single
    Public PaperMarginRight As Single
    Public PaperMarginTop As Single
    Public PaperSizeName As String
    Public GripOffsetA As Single
    ''' <summary>
    ''' Added to MinimumMarginValue to form GripMarginValue.
    ''' </summary>
    Public GripOffsetB As Single
    ''' <summary>
    ''' In ApplyMarginSettings, MarginTopB is subtracted from a sheet width and MarginBottomA from a
    ''' sheet height before halving, so each acts as the content extent on that axis.
    ''' </summary>
    Public MarginTopA As Single
    Public MarginTopB As Single
    Public MarginBottomA As Single
    Public MarginBottomB As Single
    Public MarginLeftA As Single
    Public MarginLeftB As Single
    Public MarginRightA As Single
    Public MarginRightB As Single
    ''' <summary>
    ''' Subtracted from the digital paper width when the left and right last-cut offsets are
    ''' computed.
    ''' </summary>
    Public LeftGutterMm As Single
    Public TopGutterMm As Single
    Public BottomGutterMm As Single
    Public RightGutterMm As Single
    Public SheetOffsetA As Single
    Public SheetOffsetB As Single
    Public SheetOffsetC As Single
    Public SheetOffsetD As Single
    Public ColumnGapMm As Single
    Public RowGapMm As Single
    Public ColumnCountA As Single
    Public RowCountA As Single
    Public InnerMarginMm As Single
    Public OuterMarginMm As Single
    Public SheetPaddingMm As Single
    Public ImageRotationMm As Single
    Public LabelWidthMm As Single
    Public LabelHeightMm As Single
    Public LabelGapMm As Single
    Public ScaleLimitMm As Single
    Public OffsetLimitMm As Single
    Public CropTolerance As Single
    Public TrimTolerance As Single
    Public BleedTolerance As Single
    Public SafeTolerance As Single
    Public DefaultRotation As Single
    Public DefaultScale As Single
    Public DefaultOffset As Single
    Public DefaultGap As Single
    Public DefaultGutter As Single
    Public DefaultBleed As Single
    Public DefaultMargin As Single
    Public ExtraGapSide As Integer = 0
    Public ExtraGapTop As Integer = 0
    Public ExtraGapBottom As Integer = 0
    Public RegistrationDiameter As Integer = 0
    Public RegistrationLongSideBand As Integer = 0
    Public RegistrationShortSideBand As Integer = 0
    ''' <summary>
    ''' Added to the odd-page offset when the last-cut edge is top or bottom; MarkBandSide is added
    ''' instead for left or right edges.
    ''' </summary>
    Public MarkBandTopBottom As Integer
    Public MarkBandSide As Integer
    Public FoldTolerance As Single
    Public FoldOffset As Single = 0
    Public PreviewRed As Integer
    Public PreviewGreen As Integer
    Public PreviewBlue As Integer
    Public ScanCountA As Integer
    Public ScanCountB As Integer
    Public ScanCountC As Integer
    Public ScanCountD As Integer
    Public ScanEnabled As Boolean
    Public ScanLabel As String
    Public ScanByteCode As Byte
    Public ScanOutputPath As String
    Public ScanPageIndex As Integer
    Public ScanSheetIndex As Integer
    Public CaptionSpaceMm As Single = 2
    ''' <summary>
    ''' In a declaration like this one, the As clause at the end applies to every name on the line,
    ''' so all of these are Single.
    ''' </summary>
    Public TrimTop, RealPosY, gTrimBoxMargin, str_margin_top, BrakMarginesu, PDFS_MarginesGorny, gorny_margines_impozycji, TrimBoxTop As Single
    Public CropY, Y_L_Przycinania, OdstepMiedzy_spadowA_CropBox, rozmiar_Y_Page_cal_mm, PrintMarginTop, MarginVt, cMarginesGora, AktFormatMargines_Top, PDF_IN_PAGE_T As Single
    Public PaddingSpareWidth, PaddingSpareHeight, TrimWidthMm, TrimHeightMm, DlWidthMm, DlHeightMm, RightMarginTotal, MarginBottom As Single
    Public MirrorPagesInkjet, zmiana_arkusza_bylo, IsUpdating As Boolean
    Public SingleDocTitle, GluedDocTitle, ImpositionTitle, Rozmiar_strony_od_M, PLIK_DO_WCZYTANIA_TYMCZASOWEGO As String
    ''' <summary>
    ''' Each name keeps its own bounds, and all of them share the Boolean type.
    ''' </summary>
    Public MirrorFlags(1, 1, 1), moznaDzielicRownosc(1, 1, 1) As Boolean
    Public Pozycja_Zablokowana(1, 1, 1), SharedAcrossSheets(1, 1, 1), ClearOnAllSheets(1, 1, 1), CekinyI(1, 1, 1), ARK_ZAPAMIETANY(1, 1, 1), Podkreslenie(1, 1, 1), kolor_n_xy(1, 1, 1) As Boolean
    Public natemat(0), InfoArkusz(0) As String
    Public NumerZleceniaMaleArrayList As New ArrayList
    Public ListaWszystkichAdresowdopliku As New List(Of String), Nazwa_wyjs_tmpl As New List(Of String), kol_pliki As New List(Of String)

    ''' <summary>
    ''' Splits on the colon and returns the first piece; text without a colon comes back whole. For
    ''' "A:B:C" the result is "A". A null text throws when Split is called.
    ''' </summary>
    Public Function ReadFirstToken(ByVal text As String) As String
        Dim parts() As String = text.Split(":")
        Return parts(parts.GetLowerBound(0))
    End Function
    ''' <summary>
    ''' Same split, but returns the last piece: "A:B:C" gives "C", and text without a colon comes
    ''' back whole.
    ''' </summary>
    Public Function ReadLastToken(ByVal text As String) As String
        Dim parts() As String = text.Split(":")
        Return parts(parts.GetUpperBound(0))
    End Function
    ''' <summary>
    ''' Resets the main form to its starting layout. It sets the palette, checks rotation 0 and the
    ''' first layout mode, makes the usage grid one by one, hides the table-mode buttons and selects
    ''' the first sheet row. It reaches Form_Glowna through its default instance, so it must run
    ''' after that form's controls exist.
    ''' </summary>
    Public Sub InitializeLayoutControls()
        PaletteColors(1) = Color.Gold
        PaletteColors(2) = Color.Tan
        PaletteColors(3) = Color.SkyBlue
        PaletteColors(4) = Color.YellowGreen
        PaletteColors(5) = Color.DarkKhaki
        PaletteColors(6) = Color.RoyalBlue
        PaletteColors(7) = Color.Chocolate
        PaletteColors(8) = Color.LightSteelBlue
        PaletteColors(9) = Color.Orchid
        PaletteColors(10) = Color.MediumPurple
        PaletteColors(11) = Color.Thistle
        PaletteColors(12) = Color.Tomato
        PaletteColors(13) = Color.ForestGreen
        PaletteColors(14) = Color.DarkTurquoise
        PaletteColors(15) = Color.LightSalmon
        PaletteColors(16) = Color.Plum
        PaletteColors(17) = Color.RosyBrown
        PaletteColors(18) = Color.Peru
        PaletteColors(19) = Color.PaleVioletRed
        PaletteColors(20) = Color.Khaki
        PaletteColors(21) = Color.SandyBrown
        PaletteColors(22) = Color.Goldenrod
        PaletteColors(23) = Color.SlateGray
        PaletteColors(24) = Color.OliveDrab
        PaletteColors(25) = Color.Salmon

        RotationOptionButtons(0) = Form_Glowna.ButtonX_Obrot_0
        RotationOptionButtons(1) = Form_Glowna.ButtonX_Obrot_90
        ' Rotation 0 is the starting choice; only button 0 is set here.
        RotationOptionButtons(0).Checked = True
        RotationOptionNames(0) = Form_Glowna.ButtonX_Obrot_0.Name
        RotationOptionNames(1) = Form_Glowna.ButtonX_Obrot_90.Name

        LayoutModeButtons(0) = Form_Glowna.ButtonX_Jednostronny
        LayoutModeButtons(1) = Form_Glowna.ButtonX_DwustronnyNiepelnyB
        LayoutModeButtons(2) = Form_Glowna.ButtonX_DwustronnyNiepelnyC
        LayoutModeButtons(3) = Form_Glowna.ButtonX_DwustronnyPelnyB
        LayoutModeButtons(4) = Form_Glowna.ButtonX_DwustronnyPelnyC
        LayoutModeNames(0) = Form_Glowna.ButtonX_Jednostronny.Name
        LayoutModeNames(1) = Form_Glowna.ButtonX_DwustronnyNiepelnyB.Name
        LayoutModeNames(2) = Form_Glowna.ButtonX_DwustronnyNiepelnyC.Name
        LayoutModeNames(3) = Form_Glowna.ButtonX_DwustronnyPelnyB.Name
        LayoutModeNames(4) = Form_Glowna.ButtonX_DwustronnyPelnyC.Name
        LayoutModeButtons(0).Checked = True
        ' PerformClick raises the button's Click event, so its handler runs just as for a user
        ' click. The other mode buttons are unchecked afterwards, so only mode 0 is left checked.
        LayoutModeButtons(0).PerformClick()
        LayoutModeButtons(1).Checked = False
        LayoutModeButtons(2).Checked = False
        LayoutModeButtons(3).Checked = False
        LayoutModeButtons(4).Checked = False

        ' The spinners and UsageRows and UsageColumns all get the same value 1, so the array sizes
        ' below and these fields agree.
        Form_Glowna.NUD_UzytkiWiersze.Value = 1
        Form_Glowna.NUD_UzytkiKolumny.Value = 1

        UsageRows = 1
        UsageColumns = 1

        ProcessName = ""

        Form_Glowna.Button_WykonajImpozycje_TrybTabelaKolejno.Visible = False
        Form_Glowna.Button_WykonajImpozycje_TrybTabelaStos.Visible = False

        ' The upper bounds come from the spinners just set to 1, giving indices 0 to 1 in each
        ' dimension; any earlier labels and colors are lost.
        CellLabels = New String(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1) {}
        CellRgbColors = New ceTe.DynamicPDF.RgbColor(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1) {}
        CellDrawColors = New Color(CInt(Form_Glowna.NUD_UzytkiKolumny.Value), CInt(Form_Glowna.NUD_UzytkiWiersze.Value), 1) {}

        Form_Glowna.Podsumuj_skladke_I_KreatorFalse()
        ' Selects the first cell of DGW_Arkusze; the indexer throws if the grid has no rows or
        ' columns.
        Form_Glowna.DGW_Arkusze(0, 0).Selected = True
    End Sub

    ''' <summary>
    ''' Decides whether filePath may be written, and clears it if so. The path is free, or the old
    ''' file was deleted: True with FileLocked False. The path already appears in column 6 of the
    ''' tabela grid: False with FileLocked True. A failed delete ends in the Retry or Cancel pairs
    ''' described below.
    ''' </summary>
    Public Function CanCreateOutputFile(ByVal filePath As String) As Boolean
        Dim canCreate As Boolean = True
        FileLocked = False
        Dim x As Integer = 0
        ' This check needs the same path text as stored in the grid. It runs before any file
        ' access, so a path used by a table row is refused even if no file exists yet.
        For x = 0 To Form_Glowna.tabela.Rows.Count - 1
            If Form_Glowna.tabela.Item(6, x).Value = filePath Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtProgram_probuje_utworzyc_plik & vbNewLine & filePath & vbNewLine & Messages.txtProgram_probuje_utworzyc_plik_2 & vbNewLine & Messages.txtZmien_rdzen, Messages.txtKomunikat, "", "", "", "?"c)
                canCreate = False
                FileLocked = True
                Return canCreate
            End If
        Next
        Dim fileInfo As New FileInfo(filePath)
        Try
            If File.Exists(filePath) Then
                fileInfo.Delete()
            End If
            FileLocked = False
            canCreate = True
        Catch ex As Exception
            ' Branches on the exception's exact type name. A type derived from IOException has a
            ' different Name and matches neither case. It then falls to the final Return with
            ' canCreate True and FileLocked False, and no dialog is shown.
            Select Case ex.GetType.Name
                Case "IOException"
                    ' In the dialog, answer 1 is Retry. It returns False with FileLocked still
                    ' False, so the caller loops and tries the delete again. Any other answer
                    ' returns True with FileLocked set, so the caller gives up.
                    Dim answer As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_utworzyc_pliku & vbNewLine & filePath & vbNewLine & Messages.txtPlik_zajety_inna_aplikacja & vbNewLine & Messages.txtZwolnij_plik_iponow, Messages.txtKomunikat, Messages.txtPonow, Messages.txtAnuluj, "", "!"c)
                    If answer = 1 Then
                        canCreate = False
                        Return canCreate
                    Else
                        canCreate = True
                        FileLocked = True
                        Return canCreate
                    End If
                ' Same answer contract as the IOException branch, with a message about access.
                Case "UnauthorizedAccessException"
                    Dim answer As Integer = SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_uzyskac_dostepu & vbNewLine & filePath & vbNewLine & Messages.txtPrawdopodobnie_only_read, Messages.txtKomunikat, Messages.txtPonow, Messages.txtAnuluj, "", "!"c)
                    If answer = 1 Then
                        canCreate = False
                        Return canCreate
                    Else
                        canCreate = True
                        FileLocked = True
                        Return canCreate
                    End If
            End Select
        End Try
        Return canCreate
    End Function

    ''' <summary>
    ''' Returns a PDF path ready for imposition, or "" when the user cancels or the file cannot be
    ''' converted or opened. A non-PDF input becomes a one-page PDF with the same full path and a
    ''' .pdf extension, and that PDF is then opened like any other. When pageNumber is above 0,
    ''' ImageWidthMm and ImageHeightMm must also be positive after TryReadPageGeometry.
    ''' </summary>
    Public Function ProcessInputFile(ByVal filePath As String, ByVal pageNumber As Integer, ByVal quiet As Boolean) As String
        Cursor.Current = Cursors.WaitCursor
        Dim result As String = filePath
        ' Lower-casing the extension lets .PDF pass as a PDF. Each later use of the sibling path
        ' rebuilds it with the same Replace expression, so for C:\scans\photo.jpg each one names
        ' C:\scans\photo.pdf.
        If Path.GetExtension(filePath).ToLower <> ".pdf" Then
            Try
                If File.Exists(Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf") Then
                    ' With the option on, a PDF left from an earlier run is deleted so the image
                    ' is converted again. With it off, the Else branch below reuses the existing
                    ' PDF.
                    If Form_Opcje.SwitchButton_UsuwajPdfy.Value = True Then
                        File.Delete(Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf")
                    End If
                End If
                If Not File.Exists(Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf") Then
                    Dim outDocument As New ceTe.DynamicPDF.Document
                    Dim outPage As New ceTe.DynamicPDF.Page
                    Dim bitmapImage As New ceTe.DynamicPDF.PageElements.Image(ImageData.GetImage(filePath), 0, 0)
                    Dim dpiX As Integer = 300
                    Dim dpiY As Integer = 300
                    ' Automatic sizing makes the page the image size divided by dpi, times
                    ' 72.281143, with dpi taken from the options or from the file. A width of 2480
                    ' at 300 dpi gives 2480 / 300 × 72.281143 ≈ 597.52.
                    If Form_Opcje.SB_ObliczAutomatycznie.Value Then
                        If Not Form_Opcje.SB_RozdzielczoscWPliku.Value Then
                            dpiX = Form_Opcje.II_Rozdzielczosc.Value
                            dpiY = Form_Opcje.II_Rozdzielczosc.Value
                        Else
                            dpiX = CInt(bitmapImage.HorizontalDpi)
                            dpiY = CInt(bitmapImage.VerticalDpi)
                        End If
                        bitmapImage.ScaleX = 1
                        bitmapImage.ScaleY = 1
                        outPage = New ceTe.DynamicPDF.Page((bitmapImage.Width / dpiX) * 72.281143, (bitmapImage.Height / dpiY) * 72.281143, 0)
                    End If
                    ' Manual sizing prefills the conversion dialog with the size at 300 dpi in
                    ' millimetres, rounded to one decimal (2480 / 300 × 25.4 = 209.97, shown as
                    ' 210.0). It also sets a 3 mm bleed and a trim label of that size less twice
                    ' the bleed.
                    If Not Form_Opcje.SB_ObliczAutomatycznie.Value Then
                        bitmapImage.ScaleX = 1
                        bitmapImage.ScaleY = 1
                        Form_KonwersjaBitmap.SourceWidth = bitmapImage.Width : Form_KonwersjaBitmap.SourceHeight = bitmapImage.Height
                        Form_KonwersjaBitmap.HorizontalSize.Value = CDec(Math.Round(bitmapImage.Width / 300 * 25.4, 1))
                        Form_KonwersjaBitmap.VerticalSize.Value = CDec(Math.Round(bitmapImage.Height / 300 * 25.4, 1))
                        Form_KonwersjaBitmap.HorizontalDpi.Value = 300
                        Form_KonwersjaBitmap.VerticalDpi.Text = 300
                        Form_KonwersjaBitmap.LabelX_Nazwa.Text = SettingsFileWriter.ShortenMiddle(filePath, 45)
                        Form_KonwersjaBitmap.di_Spad.Value = 3
                        Form_KonwersjaBitmap.LabelX_TrimBox.Text = Messages.txtRozmiar_TrimBoks & (Form_KonwersjaBitmap.HorizontalSize.Value - (2 * Form_KonwersjaBitmap.di_Spad.Value)) & Messages.txtx & (Form_KonwersjaBitmap.VerticalSize.Value - (2 * Form_KonwersjaBitmap.di_Spad.Value)) & Messages.txtmm
                        ' On OK, the page is built from the dialog's HW_wartosc and VW_wartosc in
                        ' millimetres, times 2.83464 points per millimetre, so 210 becomes about
                        ' 595.27; for 90 or 270 the two are swapped. Cancel returns "" and no PDF
                        ' is written.
                        If Form_KonwersjaBitmap.ShowDialog() = DialogResult.OK Then
                            If Val(Form_KonwersjaBitmap.BitObrot) = 0 Or Val(Form_KonwersjaBitmap.BitObrot) = 180 Then
                                outPage = New ceTe.DynamicPDF.Page(Form_KonwersjaBitmap.HW_wartosc * 2.83464, Form_KonwersjaBitmap.VW_wartosc * 2.83464, 0)
                            End If
                            If Val(Form_KonwersjaBitmap.BitObrot) = 90 Or Val(Form_KonwersjaBitmap.BitObrot) = 270 Then
                                outPage = New ceTe.DynamicPDF.Page(Form_KonwersjaBitmap.VW_wartosc * 2.83464, Form_KonwersjaBitmap.HW_wartosc * 2.83464, 0)
                            End If
                        Else
                            Return ""
                        End If
                    End If
                    ' In automatic mode the dialog is not shown, so from here on the angle is
                    ' whatever BitObrot the conversion form already holds. The image is stretched
                    ' to the page; for 90 and 270 its width and height take the page's height and
                    ' width, since rotation turns them.
                    If Val(Form_KonwersjaBitmap.BitObrot) = 0 Or Val(Form_KonwersjaBitmap.BitObrot) = 180 Then
                        bitmapImage.Width = outPage.Dimensions.Width
                        bitmapImage.Height = outPage.Dimensions.Height
                    Else
                        bitmapImage.Width = outPage.Dimensions.Height
                        bitmapImage.Height = outPage.Dimensions.Width
                    End If
                    ' Each angle shifts the anchor by the image's rotated extent, so the turned
                    ' image lands back on the page. For example, a 600 × 400 page at 90 gives an
                    ' image 400 wide and 600 tall, anchored at X = 600.
                    If Val(Form_KonwersjaBitmap.BitObrot) = 0 Then bitmapImage.X = 0 : bitmapImage.Y = 0
                    If Val(Form_KonwersjaBitmap.BitObrot) = 90 Then bitmapImage.X = bitmapImage.Height : bitmapImage.Y = 0
                    If Val(Form_KonwersjaBitmap.BitObrot) = 180 Then bitmapImage.X = bitmapImage.Width : bitmapImage.Y = bitmapImage.Height
                    If Val(Form_KonwersjaBitmap.BitObrot) = 270 Then bitmapImage.X = 0 : bitmapImage.Y = bitmapImage.Width
                    bitmapImage.Angle = Val(Form_KonwersjaBitmap.BitObrot)
                    outPage.Elements.Add(bitmapImage)
                    ' With the trim option on, the TrimBox is inset on each side by the bleed
                    ' converted at 72 / 25.4 points per millimetre, so 3 mm gives about 8.50
                    ' points. The BleedBox is set one point beyond the MediaBox on every side.
                    If Form_KonwersjaBitmap.sb_Trim.Value Then
                        Dim trimDims As New ceTe.DynamicPDF.ExtendedPageDimensions(outPage.Dimensions.Edge, outPage.Dimensions.Body)
                        trimDims.TrimBox.Width = outPage.Dimensions.Width
                        trimDims.TrimBox.Height = outPage.Dimensions.Height
                        trimDims.TrimBox.Top = Form_KonwersjaBitmap.di_Spad.Value * 2.8346456692913384
                        trimDims.TrimBox.Bottom = outPage.Dimensions.Height - (Form_KonwersjaBitmap.di_Spad.Value * 2.8346456692913384)
                        trimDims.TrimBox.Left = Form_KonwersjaBitmap.di_Spad.Value * 2.8346456692913384
                        trimDims.TrimBox.Right = outPage.Dimensions.Width - (Form_KonwersjaBitmap.di_Spad.Value * 2.8346456692913384)
                        trimDims.BleedBox.Width = trimDims.MediaBox.Width + 2
                        trimDims.BleedBox.Height = trimDims.MediaBox.Height + 2
                        trimDims.BleedBox.Left = trimDims.MediaBox.Left - 1
                        trimDims.BleedBox.Top = trimDims.MediaBox.Top - 1
                        trimDims.BleedBox.Right = trimDims.MediaBox.Right + 1
                        trimDims.BleedBox.Bottom = trimDims.MediaBox.Bottom + 1
                        outPage.Dimensions = trimDims
                    End If
                    outDocument.Pages.Add(outPage)
                    Do
                        ' This loop relies on the contract of CanCreateOutputFile. A False result
                        ' with FileLocked cleared means "retry", and the file check runs again. A
                        ' result with FileLocked set abandons the conversion and returns "". Any
                        ' other True result leaves the loop and the PDF is drawn.
                        If CanCreateOutputFile(Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf") = False Then
                            If FileLocked = True Then
                                Return ""
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                    ' The loop leaves on any True result, including the cancel answer that sets
                    ' FileLocked, so that case is caught here after the loop.
                    If FileLocked = True Then
                        Return ""
                    End If
                    ' Producer is set to docProducer, which the PDF/X check below compares
                    ' against. Each metadata field left empty in the options falls back to the
                    ' generated PDF path.
                    outDocument.Producer = My.Settings.docProducer
                    outDocument.Creator = My.Settings.docCreator
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        outDocument.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        outDocument.Author = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    End If
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        outDocument.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        outDocument.Title = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    End If
                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        outDocument.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        outDocument.Subject = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    End If
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        outDocument.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        outDocument.Keywords = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    End If
                    ' After drawing, filePath is switched to the new PDF so the second stage opens
                    ' it.
                    outDocument.Draw(Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf")
                    filePath = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    result = filePath
                Else
                    ' An existing PDF that was not deleted is used as it is, with no new
                    ' conversion of the image.
                    filePath = Replace(Path.GetFullPath(filePath), Path.GetExtension(filePath), "") & ".pdf"
                    result = filePath
                End If
            Catch ex As Exception
                ' Only a file with a lower-case .png extension and that exact error description
                ' gets the separate PNG message. Any other failure during conversion gets the
                ' general one, and both return "".
                If Path.GetExtension(filePath) = ".png" And Err.Description = "Val dwuwymiarowa nie jest prawidłowa." Then
                    SettingsFileWriter.ShowMessageDialog(Messages.txtPlik & """" & Path.GetFileName(filePath) & """" & Messages.txtPNG_przeplot1, Messages.txtKomunikat, "", "", "", "i"c)
                Else
                    SettingsFileWriter.ShowMessageDialog(Messages.txtPlik & """" & Path.GetFileName(filePath) & """" & Messages.txtWystapil_blad1, Messages.txtKomunikat, "", "", "", "?"c)
                End If
                result = ""
                Return result
            End Try
        End If
        ' Second stage for each input that reaches here: the original PDF, a freshly drawn PDF or
        ' a reused one.
        Try
            ' MergeDocument supplies the page count, PdfXVersion and PdfVersion; PdfDocument
            ' supplies the Producer for the check below.
            Dim mergeDoc As ceTe.DynamicPDF.Document = New MergeDocument(filePath)
            PageCountText = CStr(mergeDoc.Pages.Count)
            ' The source name fields are updated before the PDF/X and page checks, so they change
            ' even if a later step fails.
            SourceFileName = Path.GetFileName(filePath)
            SourceDirectory = Path.GetDirectoryName(filePath)
            SourceBaseName = Path.GetFileNameWithoutExtension(filePath)
            PageTotal = CInt(PageCountText)
            Dim sourceDoc As New PdfDocument(filePath)
            PdfXCompliant = False
            ' The PDF/X check is skipped for files whose producer equals docProducer, which
            ' includes every PDF this method converts, so those keep PdfXCompliant False.
            ' PdfXVersion values other than 3, 4, 6 and 7 also leave it False.
            If sourceDoc.Producer <> My.Settings.docProducer Then
                Select Case mergeDoc.PdfXVersion
                    Case 0
                        PdfXCompliant = False
                    Case 1
                        PdfXCompliant = False
                    Case 2
                        PdfXCompliant = False
                    Case 3
                        PdfXCompliant = True
                        If mergeDoc.PdfVersion < 13 Or mergeDoc.PdfVersion > 14 Then PdfXCompliant = False
                    Case 4
                        PdfXCompliant = True
                        If mergeDoc.PdfVersion < 13 Or mergeDoc.PdfVersion > 14 Then PdfXCompliant = False
                    Case 5
                        PdfXCompliant = False
                    Case 6
                        PdfXCompliant = True
                        If mergeDoc.PdfVersion < 13 Or mergeDoc.PdfVersion > 14 Then PdfXCompliant = False
                    Case 7
                        PdfXCompliant = True
                        If mergeDoc.PdfVersion < 13 Or mergeDoc.PdfVersion > 14 Then PdfXCompliant = False
                End Select
                mergeDoc = Nothing
            End If
            ' With a page number, the result also depends on ImageWidthMm and ImageHeightMm as
            ' read after TryReadPageGeometry: if both are above zero the path is kept, otherwise
            ' "" is returned. A pageNumber of 0 or less skips this check.
            If pageNumber > 0 Then
                SettingsFileWriter.TryReadPageGeometry(filePath, pageNumber, True)
                If ImageWidthMm > 0 And ImageHeightMm > 0 Then
                    result = filePath
                Else
                    result = ""
                End If
            End If
            mergeDoc = Nothing
        Catch ex As Exception
            ' That exact message text gets its own dialog; any other exception while opening the
            ' file gets the general one, and both return "".
            If ex.Message = "From PDFSharp: Given stream does not start with PDF signature ('%PDF-')." Then
                SettingsFileWriter.ShowMessageDialog(Messages.txtPlik & """" & filePath & """" & Messages.txtJest_zabezpieczony_haslem & vbNewLine, Messages.txtKomunikat, "", "", "", "!"c)
            Else
                SettingsFileWriter.ShowMessageDialog(Messages.txtPlik & """" & filePath & """" & Messages.txtJest_uszkodzony1, Messages.txtKomunikat, "", "", "", "!"c)
            End If
            result = ""
            Return result
        End Try
        Cursor.Current = Cursors.Default
        Return result
    End Function

    ''' <summary>
    ''' Finds the grip margin in two steps. MinimumMarginValue first takes the largest of the four
    ''' margin inputs for the open mode matched through Resources2.StringTable. With SB_ChwytNew on,
    ''' it is lowered to the smallest input the edge placements use, and GripOffsetB is added.
    ''' Example: Sd 3, Sg 5, SpacingInput 2 and Sp 4 start at 5; a last row with codes 0 and 90
    ''' lowers it to 3, and 4 does not lower it; GripOffsetB 10 gives 13.
    ''' </summary>
    Public Sub ComputeGripMargin()
        MinimumMarginValue = 0
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
            MinimumMarginValue = CSng(Form_Glowna.NUD_Sd_i.Value)
            If CSng(Form_Glowna.NUD_Sg_i.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.NUD_Sg_i.Value)
            If CSng(Form_Glowna.SpacingInput.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.SpacingInput.Value)
            If CSng(Form_Glowna.NUD_Sp_i.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.NUD_Sp_i.Value)
        End If
        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
            MinimumMarginValue = CSng(Form_Glowna.NUD_Sd_m.Value)
            If CSng(Form_Glowna.NUD_Sg_m.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.NUD_Sg_m.Value)
            If CSng(Form_Glowna.NUD_Sw_m.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.NUD_Sw_m.Value)
            If CSng(Form_Glowna.NUD_Sz_m.Value) > MinimumMarginValue Then MinimumMarginValue = CSng(Form_Glowna.NUD_Sz_m.Value)
        End If
        ' If CurrentOpenMode matched neither mode, MinimumMarginValue is still 0 here, and the
        ' lowering tests below fire only for negative inputs.
        If Form_Opcje.SB_ChwytNew.Value Then
            Dim col As Integer
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                If Not SingleCutMode Then
                    For col = 1 To CInt(Form_Glowna.NUD_UzytkiKolumny.Value)
                        ' Only the last row is scanned, because the row index is the row count
                        ' itself. Each of the codes 0, 180, 90 and 270 selects one margin input,
                        ' and other codes change nothing.
                        If CutPlacementA(col, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetColumn, 0) = 0 AndAlso CSng(Form_Glowna.NUD_Sd_i.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sd_i.Value)
                        End If
                        If CutPlacementA(col, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetColumn, 0) = 180 AndAlso CSng(Form_Glowna.NUD_Sg_i.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sg_i.Value)
                        End If
                        If CutPlacementA(col, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetColumn, 0) = 90 AndAlso CSng(Form_Glowna.NUD_Sp_i.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sp_i.Value)
                        End If
                        If CutPlacementA(col, CInt(Form_Glowna.NUD_UzytkiWiersze.Value), ActiveSheetColumn, 0) = 270 AndAlso CSng(Form_Glowna.SpacingInput.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.SpacingInput.Value)
                        End If
                    Next
                End If
                ' Single-cut mode replaces the scanned result with SpacingInput outright.
                If SingleCutMode Then
                    MinimumMarginValue = CSng(Form_Glowna.SpacingInput.Value)
                End If
            End If
            If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                ' Scans the second quarter of the signature entries: SignatureSize 16 gives
                ' entries 5 to 8. CInt rounds halves to even, so a size of 10 gives entries 4 to
                ' 5.
                For col = CInt(SheetLayout.SignatureSize / 4 + 1) To CInt(SheetLayout.SignatureSize / 2)
                    If SheetLayout.GroupTotals(col) = 0 AndAlso CSng(Form_Glowna.NUD_Sd_m.Value) < MinimumMarginValue Then
                        MinimumMarginValue = CSng(Form_Glowna.NUD_Sd_m.Value)
                    End If
                    If SheetLayout.GroupTotals(col) = 18 AndAlso CSng(Form_Glowna.NUD_Sg_m.Value) < MinimumMarginValue Then
                        MinimumMarginValue = CSng(Form_Glowna.NUD_Sg_m.Value)
                    End If
                    ' For codes 91 and 27, the parity of ColorIndexes chooses between Sw and Sz,
                    ' in opposite order for the two codes.
                    If SheetLayout.GroupTotals(col) = 91 Then
                        If SheetLayout.ColorIndexes(col) Mod 2 = 0 AndAlso CSng(Form_Glowna.NUD_Sw_m.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sw_m.Value)
                        End If
                        If SheetLayout.ColorIndexes(col) Mod 2 = 1 AndAlso CSng(Form_Glowna.NUD_Sz_m.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sz_m.Value)
                        End If
                    End If
                    If SheetLayout.GroupTotals(col) = 27 Then
                        If SheetLayout.ColorIndexes(col) Mod 2 = 0 AndAlso CSng(Form_Glowna.NUD_Sz_m.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sz_m.Value)
                        End If
                        If SheetLayout.ColorIndexes(col) Mod 2 = 1 AndAlso CSng(Form_Glowna.NUD_Sw_m.Value) < MinimumMarginValue Then
                            MinimumMarginValue = CSng(Form_Glowna.NUD_Sw_m.Value)
                        End If
                    End If
                Next
            End If
            ' Computed only when SB_ChwytNew is on; the next block zeroes it otherwise.
            GripMarginValue = GripOffsetB + MinimumMarginValue
        End If
        If Not Form_Opcje.SB_ChwytNew.Value Then
            GripMarginValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Writes the margins the layout uses, running ComputeGripMargin first so GripMarginValue is
    ''' current. In offset mode, the four My.Settings margins come from whichever print-area toggle
    ''' is checked. The blocks are tested in order, so if several are checked the last one wins, and
    ''' if none is, the settings keep their old values. In the other mode, the odd and even page
    ''' margins in SettingsFileWriter come from the paper size and the odd and even offsets.
    ''' </summary>
    Public Sub ApplyMarginSettings()
        Call ComputeGripMargin()
        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = False Then
                If SettingsFileWriter.IsLoaded = True Then
                    ' When a settings file is loaded, the bottom margin is the grip margin
                    ' negated, so a grip of 13 gives −13; otherwise it is 0.
                    My.Settings.MarginesDolny = -GripMarginValue
                Else
                    My.Settings.MarginesDolny = 0
                End If
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = 0
                My.Settings.MarginesPrawy = 0
            End If
            If Form_Glowna.sb_PoleZadruku.Checked = True And Form_Glowna.sb_PoleZadruku_ZMB.Value = True Then
                If SettingsFileWriter.IsLoaded = True Then
                    My.Settings.MarginesDolny = -GripMarginValue
                Else
                    My.Settings.MarginesDolny = 0
                End If
                My.Settings.MarginesGorny = 0
                ' The side margins centre the content width MarginTopB on the paper width plus
                ' PaperWidthMm converted from points. Paper 700, PaperWidthMm 0 and MarginTopB 650
                ' give (700 − 650) / 2 = 25 on each side.
                My.Settings.MarginesLewy = ((CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(PaperWidthMm * 0.35278, 5)) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = False Then
                ' The bottom margin is the entered bottom margin, less the grip, plus GripOffset:
                ' 20 − 13 + 2 = 9.
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = 0
                My.Settings.MarginesPrawy = 0
            End If
            If Form_Glowna.sb_PoleZadrukuChwyt.Checked = True And Form_Glowna.sb_PoleZadrukuChwyt_ZMB.Value = True Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + GripOffset - GripMarginValue
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesLewy = ((CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(PaperWidthMm * 0.35278, 5)) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = False Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                ' Plate height and the entered bottom margin each appear once with each sign, so
                ' the terms cancel to paper height − MarginBottomA − NUD_Lapki_I + GripMarginValue
                ' − GripOffset. With paper 720, MarginBottomA 650, NUD_Lapki_I 10, grip 13 and
                ' GripOffset 2, the top margin is 71.
                My.Settings.MarginesGorny = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) + GripMarginValue - GripOffset - CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + CSng(Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                ' Without the ZMB switch, the PaperWidthMm term is left out of the width.
                My.Settings.MarginesLewy = (CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            If Form_Glowna.sb_RozmiarPapieru.Checked = True And Form_Glowna.sb_RozmiarPapieru_ZMB.Value = True Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                My.Settings.MarginesGorny = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) + GripMarginValue - GripOffset - CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + CSng(Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = ((CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(PaperWidthMm * 0.35278, 5)) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = False Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                My.Settings.MarginesGorny = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) + GripMarginValue - GripOffset - CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + CSng(Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = (CSng(Form_Glowna.NUD_RPapieru_Szer_I.Value) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            If Form_Glowna.sb_RozmiarPapieruChwyt.Checked = True And Form_Glowna.sb_RozmiarPapieruChwyt_ZMB.Value = True Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                My.Settings.MarginesGorny = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) + GripMarginValue - GripOffset - CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value - Form_Glowna.NUD_RPapieru_Wys_I.Value) + CSng(Form_Glowna.NUD_MarginesDolny_I.Value - Form_Glowna.NUD_Lapki_I.Value)
                My.Settings.MarginesLewy = ((CDbl(Form_Glowna.NUD_RPapieru_Szer_I.Value) + Math.Round(PaperWidthMm * 0.35278, 5)) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            ' Plate mode uses the selected index of NUD_KorektaRozmiaruPlyty itself as a
            ' correction in millimetres: the whole value comes off the top and half of it off each
            ' side. Plate width 1030, MarginTopB 1000 and index 4 give 15 − 2 = 13 per side.
            If Form_Glowna.sb_RozmiarPlyty.Checked = True Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) - GripMarginValue + GripOffset
                My.Settings.MarginesGorny = CSng(Form_Glowna.NUD_RPlyty_Wys_I.Value) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) - CSng(Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex.ToString) + GripMarginValue - GripOffset
                My.Settings.MarginesLewy = ((CSng(Form_Glowna.NUD_RPlyty_Szer_I.Value) - MarginTopB) / 2) - CSng(Form_Glowna.NUD_KorektaRozmiaruPlyty.SelectedIndex.ToString) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
            ' Template mode converts the stored template size from points with 0.35278 and rounds
            ' to one decimal, so 2551.18 becomes 900.0.
            If Form_Glowna.sb_RozmiarMakiety.Checked = True Then
                My.Settings.MarginesDolny = CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + GripOffset - GripMarginValue
                My.Settings.MarginesGorny = Math.Round(CSng(CDbl(TemplateHeightsPt(Form_Glowna.CB_template_I.SelectedIndex + 1)) * 0.35278), 1) - (CSng(Form_Glowna.NUD_MarginesDolny_I.Value) + MarginBottomA) + GripMarginValue
                My.Settings.MarginesLewy = (Math.Round(CSng(CDbl(TemplateHeightsMm(Form_Glowna.CB_template_I.SelectedIndex + 1)) * 0.35278), 1) - MarginTopB) / 2
                My.Settings.MarginesPrawy = My.Settings.MarginesLewy
            End If
        End If
        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
            ' With SB_PZ_CyfraPapier off, each margin, in My.Settings and for odd and even pages,
            ' is zero.
            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                My.Settings.MarginesDolny = 0
                My.Settings.MarginesGorny = 0
                My.Settings.MarginesPrawy = 0
                My.Settings.MarginesLewy = 0
                SettingsFileWriter.OddPageLeftMargin = 0
                SettingsFileWriter.OddPageRightMargin = 0
                SettingsFileWriter.OddPageTopMargin = 0
                SettingsFileWriter.OddPageBottomMargin = 0
                SettingsFileWriter.EvenPageLeftMargin = 0
                SettingsFileWriter.EvenPageRightMargin = 0
                SettingsFileWriter.EvenPageTopMargin = 0
                SettingsFileWriter.EvenPageBottomMargin = 0
            End If
            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                ' Last-cut mode takes cutMargin from the cutter-mark inputs or from the
                ' SettingsFileWriter minimum limits, then adds it into the odd-page offset for
                ' edge KP.
                If Form_Glowna.sb_OstatniaScinka.Value = True Then
                    Dim cutMargin As Single = 0
                    ' With cutter marks on, a top or bottom edge takes Sg at rotation 0 and
                    ' SpacingInput at 90, and left and right swap the two. If neither rotation
                    ' button is checked, cutMargin stays 0.
                    If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = True Then
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Or Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                            If Form_Glowna.ButtonX_Obrot_0.Checked = True Then cutMargin = CSng(Form_Glowna.NUD_Sg_i.Value)
                            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then cutMargin = CSng(Form_Glowna.SpacingInput.Value)
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Or Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                            If Form_Glowna.ButtonX_Obrot_0.Checked = True Then cutMargin = CSng(Form_Glowna.SpacingInput.Value)
                            If Form_Glowna.ButtonX_Obrot_90.Checked = True Then cutMargin = CSng(Form_Glowna.NUD_Sg_i.Value)
                        End If
                    End If
                    ' Without cutter marks, the minimum limits are first refreshed for the open
                    ' mode, and then the edge picks one: top MinRightMargin, bottom
                    ' MinFirstColumnLimit, left MinBottomLimit, right MinLeftMargin.
                    If Form_Glowna.ButtonX_ZnacznikiWycinarek.Checked = False Then
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(104850) Then
                            If SingleCutMode = False Then Call SettingsFileWriter.ComputeMinimumMargins(0)
                            If SingleCutMode = True Then
                                SettingsFileWriter.MinRightMargin = CSng(Form_Glowna.SpacingInput.Value)
                                SettingsFileWriter.MinFirstColumnLimit = CSng(Form_Glowna.SpacingInput.Value)
                                SettingsFileWriter.MinBottomLimit = CSng(Form_Glowna.SpacingInput.Value)
                                SettingsFileWriter.MinLeftMargin = CSng(Form_Glowna.SpacingInput.Value)
                            End If
                        End If
                        If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then Call SettingsFileWriter.CalculateBoundaryLimits()
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                            cutMargin = SettingsFileWriter.MinRightMargin
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                            cutMargin = SettingsFileWriter.MinFirstColumnLimit
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                            cutMargin = SettingsFileWriter.MinBottomLimit
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                            cutMargin = SettingsFileWriter.MinLeftMargin
                        End If
                    End If
                    ' The strip offset applies only to top and bottom edges, and for both it
                    ' depends on SB_PasekNaGorze together with the strips button.
                    Dim stripOffset As Single = 0
                    Dim extraGap As Single = 0
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaGorze.Value Then
                            stripOffset = SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                        Else
                            stripOffset = 0
                        End If
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            extraGap = CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        Else
                            extraGap = 0
                        End If
                        ' Turning off independent even pages here makes the mirror block below run
                        ' for this edge.
                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        ' The odd-page offset is half the spare height, minus the last-cut
                        ' distance, plus MarkBandTopBottom, the cut margin, the extra gap and the
                        ' strip offset. For example, (487 − 450) / 2 − 5 + 0 + 3 = 16.5.
                        Form_Glowna.DI_Y_Nieparzysta.Value = CDec(((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) - CSng(Form_Glowna.nud_OstatniaScinka.Value) + MarkBandTopBottom + cutMargin + extraGap + stripOffset)
                        Form_Glowna.DI_X_Nieparzysta.Value = 0
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiPaski.Checked And Znaczniki_Paski.SB_PasekNaGorze.Value Then
                            stripOffset = SettingsFileWriter.StripWidth + CSng(Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
                        Else
                            stripOffset = 0
                        End If
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            extraGap = CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        Else
                            extraGap = 0
                        End If
                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        ' Same magnitude as the top case, but negated: the earlier example gives
                        ' −16.5.
                        Form_Glowna.DI_Y_Nieparzysta.Value = CDec(-(((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) - CSng(Form_Glowna.nud_OstatniaScinka.Value) + MarkBandTopBottom + cutMargin + stripOffset + extraGap))
                        Form_Glowna.DI_X_Nieparzysta.Value = 0
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            extraGap = CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        Else
                            extraGap = 0
                        End If
                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        ' Side edges use the paper width, LeftGutterMm and MarkBandSide, with no
                        ' strip offset. Width 330, LeftGutterMm 300, last cut 5, MarkBandSide 2,
                        ' cutMargin 1 and no extra gap give 15 − 5 + 2 + 1 = 13.
                        Form_Glowna.DI_X_Nieparzysta.Value = CDec(((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - LeftGutterMm) / 2) - CSng(Form_Glowna.nud_OstatniaScinka.Value) + MarkBandSide + cutMargin + extraGap)
                        Form_Glowna.DI_Y_Nieparzysta.Value = 0
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                        If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then
                            extraGap = CSng(Znaczniki_Marginesy.nud_OdstepDodatkowy.Value)
                        Else
                            extraGap = 0
                        End If
                        Form_Glowna.sb_ParzystaNiezaleznie.Value = False
                        Form_Glowna.DI_X_Nieparzysta.Value = CDec(-(((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - LeftGutterMm) / 2) - CSng(Form_Glowna.nud_OstatniaScinka.Value) + MarkBandSide + cutMargin + extraGap))
                        Form_Glowna.DI_Y_Nieparzysta.Value = 0
                    End If
                    ' Even pages mirror the odd offset. Left and right edges flip X and keep Y;
                    ' top and bottom flip Y and keep X. A top offset of 16.5 gives an even Y of
                    ' −16.5.
                    If Form_Glowna.sb_ParzystaNiezaleznie.Value = False Then
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                        If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                            Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                            Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                        End If
                    End If
                End If
                ' Without last cut, the same mirroring applies to the odd offsets the user
                ' entered. The exception is when even pages are set independent: then the even
                ' values stay as entered.
                If Form_Glowna.sb_OstatniaScinka.Value = False AndAlso Form_Glowna.sb_ParzystaNiezaleznie.Value = False Then
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemLeft.Symbol Then
                        Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                        Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemRight.Symbol Then
                        Form_Glowna.DI_X_Parzysta.Value = -Form_Glowna.DI_X_Nieparzysta.Value
                        Form_Glowna.DI_Y_Parzysta.Value = Form_Glowna.DI_Y_Nieparzysta.Value
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemTop.Symbol Then
                        Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                        Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                    End If
                    If Form_Glowna.KP.Symbol = Form_Glowna.itemBottom.Symbol Then
                        Form_Glowna.DI_X_Parzysta.Value = Form_Glowna.DI_X_Nieparzysta.Value
                        Form_Glowna.DI_Y_Parzysta.Value = -Form_Glowna.DI_Y_Nieparzysta.Value
                    End If
                End If
                ' Top and bottom share the spare height equally, and the Y offset moves the split.
                ' A height of 487, MarginBottomA 450 and Y 16.5 give a top of 18.5 + 16.5 = 35 and
                ' a bottom of 18.5 − 16.5 = 2, still summing to the 37 spare.
                SettingsFileWriter.OddPageTopMargin = ((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) + CSng(Form_Glowna.DI_Y_Nieparzysta.Value)
                SettingsFileWriter.OddPageBottomMargin = ((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) - CSng(Form_Glowna.DI_Y_Nieparzysta.Value)
                SettingsFileWriter.EvenPageTopMargin = ((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) + CSng(Form_Glowna.DI_Y_Parzysta.Value)
                SettingsFileWriter.EvenPageBottomMargin = ((CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value) - MarginBottomA) / 2) - CSng(Form_Glowna.DI_Y_Parzysta.Value)
                ' Left and right split the spare width around MarginTopB the same way, moved by
                ' the X offset; a positive X widens the left margin and narrows the right.
                SettingsFileWriter.OddPageLeftMargin = ((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - MarginTopB) / 2) + CSng(Form_Glowna.DI_X_Nieparzysta.Value)
                SettingsFileWriter.OddPageRightMargin = ((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - MarginTopB) / 2) - CSng(Form_Glowna.DI_X_Nieparzysta.Value)
                SettingsFileWriter.EvenPageLeftMargin = ((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - MarginTopB) / 2) + CSng(Form_Glowna.DI_X_Parzysta.Value)
                SettingsFileWriter.EvenPageRightMargin = ((CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value) - MarginTopB) / 2) - CSng(Form_Glowna.DI_X_Parzysta.Value)
            End If
        End If
    End Sub

End Module
End Namespace
