' Builds imposed PDF sheets from the rows of Form_Glowna.DataGridView_Skladka_M whose
' ccsRealizacja cell is True, or just from the first such row when SettingsFileWriter.IsLoaded is
' set. Each processed row gets one pass, or two for a "WAT" row when even pages are added outside
' offset mode. A pass sizes the sheet, may copy odd or even margins into My.MySettings, builds a
' space-padded output file name, and draws mock-ups, imposition, marks and description onto
' ImpositionHelper.CurrentPage in a fixed order. The page then gets optional trim and bleed boxes
' and metadata, is written with DynamicPDF, and its path goes into
' ImpositionHelper.ButtonNameCache at a 1-based slot counted by CutColumnCount. Helper calls share
' state through ImpositionHelper, SheetLayout and SettingsFileWriter members and the fields
' _columnCountFirst and _currentIndex, so they depend on values set just before them.
Imports System.IO
Imports Imposition
Imports PrintLayout
Imports SettingsExport

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ButtonNameCache must already hold one slot per expected output file plus slot 0, because its
    ''' length is reused below both for the progress bar maximum and for the file slots. A locked
    ''' output file, a preview request or a failed write returns early and skips all remaining rows
    ''' and passes.
    ''' </summary>
    Sub GenerujSkladke_Multi()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ImpositionHelper.UseSpotColors = False
        ImpositionHelper.ApplyMarginSettings()
        Dim mL As System.Single
        Dim mR As System.Single
        Dim mT As System.Single
        Dim mB As System.Single
        mL = My.MySettings.Default.MarginesLewy
        mR = My.MySettings.Default.MarginesPrawy
        mT = My.MySettings.Default.MarginesGorny
        mB = My.MySettings.Default.MarginesDolny
        ' Resetting this before the loop means the preview exit further down can only fire if a
        ' call made during this run sets ShowPreview again.
        ImpositionHelper.ShowPreview = False
        ' ReDim without Preserve discards the contents, so after these lines the array keeps its
        ' old length but every slot is Nothing. For example, an old length of 5 gives liczbaPlikow
        ' = 4, and ReDim(4) again yields 5 empty slots.
        Dim liczbaPlikow As Integer = ImpositionHelper.ButtonNameCache.Length - 1
        ReDim ImpositionHelper.ButtonNameCache(0)
        ReDim ImpositionHelper.ButtonNameCache(liczbaPlikow)
        ' The spacing is recalculated only for these three binding options. The other options keep
        ' whatever spacing SheetLayout already holds.
        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked Or Form_Glowna.ButtonItem_ZeszytowaANA.Checked Or Form_Glowna.ButtonItem_KartyPowielone.Checked Then
            SheetLayout.RecalculateSpacing()
        End If
        ' VB upper bounds are inclusive, so each grid gets (RowCount + 1) × (ColumnCount + 1)
        ' cleared cells. This happens once, before any row loads its own values through
        ' LoadColumnValues and LoadAngles.
        ReDim SheetLayout.AngleGrid(SheetLayout.RowCount, SheetLayout.ColumnCount)
        ReDim SheetLayout.AlternatePairTable(SheetLayout.RowCount, SheetLayout.ColumnCount)
        ReDim SheetLayout.ColumnValues(SheetLayout.RowCount, SheetLayout.ColumnCount)
        Me.Refresh()
        ' CutColumnCount counts files written in this run. It is incremented before each cache
        ' store, so the first file lands in ButtonNameCache(1) and slot 0 stays Nothing.
        ImpositionHelper.CutColumnCount = 0
        Dim strona1 As Integer = 0
        If SettingsFileWriter.IsLoaded Then
            _lastStepIndex = 1
        End If
        ' The maximum is Length - 1, which matches the number of 1-based file slots left after the
        ' reset above.
        ProgressBarX2.Maximum = ImpositionHelper.ButtonNameCache.Length - 1
        ProgressBarX2.Value = 0
        Dim rowA As Integer = 0
        ' With a loaded settings file, strona1 and rowA both point at the first checked row, so
        ' the loop below covers that single row. If no row is checked, both stay 0, and row 0 then
        ' fails the check inside the loop.
        If SettingsFileWriter.IsLoaded = True Then
            For _columnCountFirst = 0 To Form_Glowna.DataGridView_Skladka_M.RowCount - 1
                If Form_Glowna.DataGridView_Skladka_M.Item(ccsRealizacja, _columnCountFirst).Value = True Then
                    strona1 = _columnCountFirst
                    rowA = _columnCountFirst
                    Exit For
                End If
            Next
        Else
            ' Without a loaded settings file, every row is visited. An empty grid gives rowA = -1,
            ' so the loop does not run.
            strona1 = 0
            rowA = Form_Glowna.DataGridView_Skladka_M.RowCount - 1
        End If
        ' The row index is kept in the field _columnCountFirst rather than a local, and it is
        ' passed explicitly to the row-dependent helpers below.
        For _columnCountFirst = strona1 To rowA
            If Form_Glowna.DataGridView_Skladka_M.Item(ccsRealizacja, _columnCountFirst).Value = True Then
                ' Pass count for this row: a "WAT" row gets 2 passes (odd, then even) only when
                ' the add-even option is enabled and checked and offset mode is off. Every other
                ' case gets 1. A loaded settings file forces 1 regardless.
                _lastStepIndex = 0
                _currentIndex = 1
                If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "WAT" Then
                        _lastStepIndex = 2
                    Else
                        _lastStepIndex = 1
                    End If
                Else
                    _lastStepIndex = 1
                End If
                If SettingsFileWriter.IsLoaded Then
                    _lastStepIndex = 1
                End If
                ' _currentIndex is a field, so the helpers called inside the loop can see which
                ' pass is running. Pass 2 switches to the even-page margins and axis offsets.
                For _currentIndex = 1 To _lastStepIndex
                    ProgressBarX2.Value = ProgressBarX2.Value + 1
                    ProgressBarX2.Text = Messages.txtPlik & " " & ProgressBarX2.Value & " " & ProgressBarX2.Maximum & " " & Messages.txtESC
                    ' The percentage is rounded by CInt, which uses banker's rounding. For
                    ' example, pass 3 of 8 gives 37.5, which becomes 38.
                    LabelX1.Text = CInt((ProgressBarX2.Value / ProgressBarX2.Maximum) * 100) & " %"
                    Me.Refresh()
                    If _currentIndex = 1 Then
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            ' SheetWidth and SheetHeight are the sheet width and height in mm. In
                            ' offset mode, or on digital without custom paper, they are built from
                            ' the layout size plus both margins. Because of that they pick up any
                            ' margins written by an earlier pass or row.
                            SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.MySettings.Default.MarginesPrawy + My.MySettings.Default.MarginesLewy
                            SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.MySettings.Default.MarginesDolny + My.MySettings.Default.MarginesGorny
                        End If
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.MySettings.Default.MarginesPrawy + My.MySettings.Default.MarginesLewy
                                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.MySettings.Default.MarginesDolny + My.MySettings.Default.MarginesGorny
                            End If
                            ' With custom digital paper, the sheet size comes straight from the
                            ' two numeric fields, so margins are not added here.
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                SettingsFileWriter.SheetWidth = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                                SettingsFileWriter.SheetHeight = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
                            End If
                        End If
                        ' This is computed after the sheet size, and it writes the odd-page
                        ' margins into My.MySettings.Default. Later steps read them back: the trim
                        ' box calculation does, and so does the sheet size of a later pass or row
                        ' in the non-custom cases.
                        If (CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "W" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "WAT") AndAlso Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                            My.MySettings.Default.MarginesPrawy = SettingsFileWriter.OddPageRightMargin
                            My.MySettings.Default.MarginesLewy = SettingsFileWriter.OddPageLeftMargin
                            My.MySettings.Default.MarginesGorny = SettingsFileWriter.OddPageTopMargin
                            My.MySettings.Default.MarginesDolny = SettingsFileWriter.OddPageBottomMargin
                        End If
                        ' "W\P" rows are the even side, so they take the even-page margins
                        ' instead.
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "W\P" AndAlso Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                            My.MySettings.Default.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                            My.MySettings.Default.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                            My.MySettings.Default.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                            My.MySettings.Default.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                        End If
                    End If
                    ' Pass 2 only happens for "WAT" rows. It repeats the sizing rules of pass 1
                    ' and then loads the even-page margins.
                    If _currentIndex = 2 Then
                        If Form_Glowna.RB_TrybOffsetowy.Value = True Then
                            SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.MySettings.Default.MarginesPrawy + My.MySettings.Default.MarginesLewy
                            SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.MySettings.Default.MarginesDolny + My.MySettings.Default.MarginesGorny
                        End If
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = False Then
                                SettingsFileWriter.SheetWidth = ImpositionHelper.MarginTopB + My.MySettings.Default.MarginesPrawy + My.MySettings.Default.MarginesLewy
                                SettingsFileWriter.SheetHeight = ImpositionHelper.MarginBottomA + My.MySettings.Default.MarginesDolny + My.MySettings.Default.MarginesGorny
                            End If
                            If Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                                SettingsFileWriter.SheetWidth = CSng(Form_Glowna.NUD_RPapieru_Szer_Cyfra.Value)
                                SettingsFileWriter.SheetHeight = CSng(Form_Glowna.NUD_RPapieru_Wys_Cyfra.Value)
                            End If
                        End If
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "WAT" AndAlso Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso Form_Glowna.SB_PZ_CyfraPapier.Value = True Then
                            My.MySettings.Default.MarginesPrawy = SettingsFileWriter.EvenPageRightMargin
                            My.MySettings.Default.MarginesLewy = SettingsFileWriter.EvenPageLeftMargin
                            My.MySettings.Default.MarginesGorny = SettingsFileWriter.EvenPageTopMargin
                            My.MySettings.Default.MarginesDolny = SettingsFileWriter.EvenPageBottomMargin
                        End If
                    End If
                    ' SheetWidth and SheetHeight are in millimetres. Multiplying by 72 / 25.4
                    ' turns them into PDF points, so a 210 mm width becomes about 595.28 pt.
                    Dim gw_strony As Single = CSng(SettingsFileWriter.SheetWidth * 2.8346456692913384)
                    Dim gh_strony As Single = CSng(SettingsFileWriter.SheetHeight * 2.8346456692913384)
                    ' Val reads the leading number and CInt rounds it, so "16.6" becomes "17".
                    ' This string is later passed to the SG mark helpers.
                    Dim szer_wytw As String = CStr(CInt(Val(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolWysokaStrona, _columnCountFirst).Value)))
                    ' Saddla and Colh both read the kolReal column. Saddla is compared as text,
                    ' while Colh is padded and converted to a number below.
                    Dim Saddla As String = CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolReal, _columnCountFirst).Value)
                    Dim Nazwa_Colh As String = CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value)
                    Dim Colh As String = CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolReal, _columnCountFirst).Value)
                    ' Each checked binding option appends its symbol to the netto value, so
                    ' checking two options appends two symbols. The first three characters of this
                    ' combined string are later passed to RysujZnacznikSG_na_niepelnych.
                    Dim ColhORG As String = CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolnetto, _columnCountFirst).Value)
                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_SK
                    End If
                    If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_K
                    End If
                    If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_Z
                    End If
                    If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_K
                    End If
                    If Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_Z
                    End If
                    If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_K
                    End If
                    If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_Z
                    End If
                    If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_K
                    End If
                    If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                        ColhORG = ColhORG & Messages.txtSymbol_SK
                    End If
                    Dim fraza As String = ""
                    If Form_Opcje.SB_fraza.Value = True Then
                        fraza = " " & Messages.txtFraza_impozycja
                    Else
                        fraza = ""
                    End If
                    ' Only the two saddle-and-glue options put the WysokaStrona value into the
                    ' file name, prefixed with " i ".
                    Dim ColhSaddla As String = ""
                    If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Or Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                        ColhSaddla = CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolWysokaStrona, _columnCountFirst).Value)
                        ' The value is left-padded with spaces to the digit width of the last grid
                        ' row's value. For example, "8" against a last value of "112" gets two
                        ' spaces. With equal widths, ordinal order of the names matches numeric
                        ' order. A value wider than the last row's is left unpadded.
                        If Len(CStr(Val(ColhSaddla))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolWysokaStrona, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                            Dim p_a As Integer = 0
                            Dim dopelnienie As String = ""
                            For p_a = 1 To Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolWysokaStrona, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(ColhSaddla)))
                                dopelnienie = dopelnienie & " "
                            Next
                            ColhSaddla = dopelnienie & ColhSaddla
                        End If
                        ColhSaddla = " i " & ColhSaddla
                    Else
                        ColhSaddla = ""
                    End If
                    ' fraza_pliku is built the same way as fraza, but it is used only in
                    ' _outputPathFirst, while fraza goes into the per-pass file name.
                    Dim fraza_pliku As String = ""
                    If Form_Opcje.SB_fraza.Value = True Then
                        fraza_pliku = " " & Messages.txtFraza_impozycja
                    Else
                        fraza_pliku = ""
                    End If
                    ' Only in the MULTI open mode. If several binding options are checked, the
                    ' last matching If decides the path.
                    If SettingsFileWriter.CurrentOpenMode = Resources2.StringTable.LookupText(96570) Then
                        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
                            ' Each variant is the output directory plus the base file name,
                            ' SignatureSize, a mode suffix and the optional phrase. The two SK
                            ' variants also append SettingsFileWriter.RetryCount or Counter.
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtK_AOA & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_KlejonaANA.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtK_ANA & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtZ_AWA & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_ZeszytowaANA.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtZ_ANA & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtSymbol_SK & SettingsFileWriter.RetryCount & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_StronyPowielone.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtK_SP & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_KartyPowieloneK.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtK_KP & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_KartyPowielone.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtZ_KP & fraza_pliku & ".pdf"
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True Then
                            _outputPathFirst = Path.GetDirectoryName(ImpositionHelper.OutputFileName) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & SheetLayout.SignatureSize & Messages.txtSymbol_SK & SettingsFileWriter.Counter & fraza_pliku & ".pdf"
                        End If
                    End If
                    ' ImpositionHelper.ErrorMessage is used here as a holder for the kolReal
                    ' value, padded like ColhSaddla to the width of the last row's value. For
                    ' example, "5" against "24" becomes " 5" before it goes into the file name.
                    ImpositionHelper.ErrorMessage = Colh
                    If Len(CStr(Val(ImpositionHelper.ErrorMessage))) < Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolReal, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) Then
                        Dim p_a As Integer = 0
                        Dim dopelnienie As String = ""
                        For p_a = 1 To Len(CStr(Val(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolReal, Form_Glowna.DataGridView_Skladka_M.RowCount - 1).Value))) - Len(CStr(Val(ImpositionHelper.ErrorMessage)))
                            dopelnienie = dopelnienie & " "
                        Next
                        ImpositionHelper.ErrorMessage = dopelnienie & ImpositionHelper.ErrorMessage
                    End If
                    Dim TrimBOX As String = ""
                    ' TrimBOX holds an output directory here, not a PDF box. BasePath is used only
                    ' when the UsunAll option is both checked and enabled. Every other combination
                    ' falls back to the directory of OutputFileName.
                    If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = True Then
                        TrimBOX = SettingsFileWriter.BasePath & gap_katalog
                    End If
                    If Form_Glowna.ChB_UsunAll.Value = True And Form_Glowna.ChB_UsunAll.Enabled = False Then
                        TrimBOX = Path.GetDirectoryName(ImpositionHelper.OutputFileName)
                    End If
                    If Form_Glowna.ChB_UsunAll.Value = False Then
                        TrimBOX = Path.GetDirectoryName(ImpositionHelper.OutputFileName)
                    End If
                    ' The name ends with the lowercased txtS and the row name. A "WAT" row instead
                    ' ends with the pass number when the add-even option is on, or with nothing
                    ' when it is off.
                    If Nazwa_Colh <> "WAT" Then
                        ImpositionHelper.ProgressMessage = TrimBOX & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & ColhORG & " " & ColhSaddla & ImpositionHelper.ErrorMessage & Messages.txtS.ToLower & Nazwa_Colh & fraza & ".pdf"
                    Else
                        ' Unlike the pass-count check, this test ignores offset mode. In offset
                        ' mode a "WAT" row runs a single pass, yet its name still ends in "1" if
                        ' the option is on.
                        If Form_Glowna.ChB_Cyfra_DodajParzysta.Enabled = True And Form_Glowna.ChB_Cyfra_DodajParzysta.Value = True Then
                            ImpositionHelper.ProgressMessage = TrimBOX & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & ColhORG & " " & ColhSaddla & ImpositionHelper.ErrorMessage & Messages.txtS.ToLower & _currentIndex & fraza & ".pdf"
                        Else
                            ImpositionHelper.ProgressMessage = TrimBOX & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.OutputFileName) & " " & ColhORG & " " & ColhSaddla & ImpositionHelper.ErrorMessage & Messages.txtS.ToLower & "" & fraza & ".pdf"
                        End If
                    End If
                    ' gc_katalog is the directory passed to GenerujPreviewJPG, independent of
                    ' TrimBOX.
                    Dim gc_katalog = Path.GetDirectoryName(ImpositionHelper.OutputFileName)
                    ' The empty loop keeps calling CanCreateOutputFile on the target path until it
                    ' returns True. The method does not continue until then.
                    Do
                    Loop Until ImpositionHelper.CanCreateOutputFile(ImpositionHelper.ProgressMessage)
                    ' If the target file is locked, the folder holding it is opened and the form
                    ' closes. Files already written stay listed in ButtonNameCache, and the
                    ' remaining rows are not processed.
                    If ImpositionHelper.FileLocked Then
                        Process.Start(Path.GetDirectoryName(ImpositionHelper.ProgressMessage), TopMost)
                        Me.Close()
                        Return
                    End If
                    ' A new document and page are made for every pass, so every pass produces its
                    ' own single-page PDF. CurrentPage is set before any drawing helper runs, and
                    ' the size is in points with a zero margin.
                    Dim document As New ceTe.DynamicPDF.Document()
                    ImpositionHelper.CurrentPage = New ceTe.DynamicPDF.Page(gw_strony, gh_strony, 0)
                    Dim cp1 As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
                    Dim cp2 As New ceTe.DynamicPDF.CmykColor(0, 1, 1, 0)
                    Dim kolorLiniiSrodkowych As New ceTe.DynamicPDF.CmykColor(0, 0, 0.25, 0)
                    ' With a loaded settings file on custom digital paper, two 0.5 pt lines in a
                    ' 25% yellow tint cross at the sheet centre.
                    If SettingsFileWriter.IsLoaded And Form_Glowna.SB_PZ_CyfraPapier.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2, 0, gw_strony / 2, gh_strony, 0.5, kolorLiniiSrodkowych))
                        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2, gw_strony, gh_strony / 2, 0.5, kolorLiniiSrodkowych))
                    End If
                    ' The row's values, angles and offsets are loaded into SheetLayout before the
                    ' mock-up and imposition calls that follow.
                    SheetLayout.LoadColumnValues(_columnCountFirst)
                    SheetLayout.LoadAngles(_columnCountFirst)
                    SheetLayout.ComputeOffsets()
                    ' DynamicPDF paints elements in the order they are added. When the "topmost"
                    ' option is off, the mock-up is added here so later content covers it;
                    ' otherwise it is added after the marks. CInt needs the last character of the
                    ' row name to be a digit.
                    If Form_Glowna.RB_TrybOffsetowy.Value = True AndAlso (Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True) AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = False Then
                        RysujMakiete(CInt(Strings.Right(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value), 1)))
                    End If
                    If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso (Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True) AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = False Then
                        RysujMakiete_cyfra(CInt(Strings.Right(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value), 1)))
                    End If
                    ' Positioning axes are drawn only on custom digital paper with the axes option
                    ' on. Each axis is the sheet centre shifted by the odd or even X/Y offset,
                    ' converted from mm to points.
                    If (Form_Glowna.RB_TrybOffsetowy.Value = False And Form_Glowna.SB_PZ_CyfraPapier.Value = True) AndAlso Form_Glowna.sb_OsiePapieru.Value = True Then
                        Dim cd As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.25)
                        If Nazwa_Colh = "W" Then
                            ' Odd offsets apply to "W" rows and to pass 1 of "WAT". For example, a
                            ' 3 mm X offset on a 595.28 pt sheet puts the vertical line at 297.64
                            ' + 8.50 = 306.14 pt.
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464), 0, gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464), gh_strony, 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464), gw_strony, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464), 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                        End If
                        If Nazwa_Colh = "WAT" And _currentIndex = 1 Then
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464), 0, gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Nieparzysta.Value) * 2.83464), gh_strony, 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464), gw_strony, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Nieparzysta.Value) * 2.83464), 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                        End If
                        ' Even offsets apply to "W\P" rows and to pass 2 of "WAT".
                        If Nazwa_Colh = "W\P" Then
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464), 0, gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464), gh_strony, 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464), gw_strony, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464), 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                        End If
                        If Nazwa_Colh = "WAT" And _currentIndex = 2 Then
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464), 0, gw_strony / 2 + (CDbl(Form_Glowna.DI_X_Parzysta.Value) * 2.83464), gh_strony, 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                            ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464), gw_strony, gh_strony / 2 + (CDbl(Form_Glowna.DI_Y_Parzysta.Value) * 2.83464), 0.5, cd, ceTe.DynamicPDF.LineStyle.Solid))
                        End If
                        ' After the shifted axes, the unshifted centre lines are added as dashed
                        ' 50% black lines, followed by the positioning marks.
                        Dim cb As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.5)
                        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(gw_strony / 2, 0, gw_strony / 2, gh_strony, 0.5, cb, ceTe.DynamicPDF.LineStyle.DashLarge))
                        ImpositionHelper.CurrentPage.Elements.Add(New ceTe.DynamicPDF.PageElements.Line(0, gh_strony / 2, gw_strony, gh_strony / 2, 0.5, cb, ceTe.DynamicPDF.LineStyle.DashLarge))
                        RysujPozycjonowanie()
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then
                        RysujPapier()
                    End If
                    ' The imposition itself is skipped while SheetLayout.IsDirty is True. The
                    ' marks below are still drawn and the file is still written.
                    If SheetLayout.IsDirty = False Then
                        WykonajImpozycje_Multi(_columnCountFirst)
                    End If
                    ' A preview request stops here. The page is dropped without being written, and
                    ' all remaining passes and rows are skipped.
                    If ImpositionHelper.ShowPreview Then
                        document = Nothing
                        ImpositionHelper.CurrentPage = Nothing
                        Return
                    End If
                    ' The two bleed-strip helpers are exclusive, chosen by whether the
                    ' external-strips switch is on.
                    If Form_Glowna.ButtonX_ZnacznikiPaski.Checked = True Then
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = False Then
                            RysujBrodzikiDefiniowane()
                        End If
                        If Znaczniki_Paski.sb_PaskiZewnetrzne.Value = True Then
                            RysujBrodzikiZewnetrzne()
                        End If
                    End If
                    ' This calculation runs before the registration marks and all of the mark
                    ' helpers that follow.
                    Oblicz_NajdluzszySpad_NajdluzszyZnacznik()
                    RysujPasery()
                    ' The cutting option controls both the vertical strip here and the cut marks
                    ' drawn after the gross and net marks.
                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                        RysujPasekPionowy(_columnCountFirst)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True Then
                        RysujZnacznikiBrutto(_columnCountFirst)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True Then
                        RysujZnacznikiNetto(_columnCountFirst)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiWycinka.Checked = True Then
                        RysujZnacznikiWycinki(_columnCountFirst)
                    End If
                    If Form_Glowna.ButtonX_ZnacznikiSygnaturaG.Checked = True Then
                        ' The SG helper and its argument depend on the binding option and the row
                        ' name. Glued rows pass Colh (converted with Val for "WAT"), while
                        ' saddle-and-glue rows pass szer_wytw, and only when Saddla is "W" or "W"
                        ' followed by txtNnawias.
                        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And Nazwa_Colh = "W" Then
                            RysujZnacznikSG_na_nieparzystych(CInt(Colh))
                        End If
                        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And Nazwa_Colh = "W\P" Then
                            RysujZnacznikSG_na_parzystych(CInt(Colh))
                        End If
                        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True And Nazwa_Colh = "WAT" Then
                            ' For "WAT", Val lets Colh contain text after the number, whereas
                            ' CInt(Colh) on "W" and "W\P" rows requires a plain number.
                            RysujZnacznikSG_na_niepelnych(CInt(Val(Colh)), Strings.Left(ColhORG, 3))
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And (Saddla = "W" Or Saddla = "W" & Messages.txtNnawias) And Nazwa_Colh = "W" Then
                            RysujZnacznikSG_na_nieparzystych(CInt(szer_wytw))
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True And (Saddla = "W" Or Saddla = "W" & Messages.txtNnawias) And Nazwa_Colh = "WAT" Then
                            RysujZnacznikSG_na_niepelnych(CInt(szer_wytw), Strings.Left(ColhORG, 3))
                        End If
                        ' This cut-mark helper runs for any binding other than the three duplicate
                        ' options and the two ANA options, but only while the SG marks switch is
                        ' on.
                        If Form_Glowna.ButtonItem_KartyPowielone.Checked = False And Form_Glowna.ButtonItem_KartyPowieloneK.Checked = False And Form_Glowna.ButtonItem_StronyPowielone.Checked = False And Form_Glowna.ButtonItem_KlejonaANA.Checked = False And Form_Glowna.ButtonItem_ZeszytowaANA.Checked = False Then
                            RysujZnacznikiWycinki_na12(_columnCountFirst)
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejonaCyfra.Checked = True And Saddla = "W" And Nazwa_Colh = "W" Then
                            RysujZnacznikSG_na_nieparzystych(CInt(szer_wytw))
                        End If
                    End If
                    ' Each matching option makes its own call, so several checked options draw the
                    ' cross-fold marks more than once.
                    If Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked = True Then
                        If Form_Glowna.ButtonItem_KlejonaAOA.Checked = True Then
                            RysujZnacznikiLamaniaKrzyzowego(Nazwa_Colh)
                        End If
                        If Form_Glowna.ButtonItem_SzytoKlejona.Checked = True Then
                            RysujZnacznikiLamaniaKrzyzowego(Nazwa_Colh)
                        End If
                        If Form_Glowna.ButtonItem_ZeszytowaAWA.Checked = True Then
                            RysujZnacznikiLamaniaKrzyzowego(Nazwa_Colh)
                        End If
                    End If
                    ' PrzygotujOpis fills CurrentPageText from the row's page, real and name
                    ' cells. DodajOpis runs only when that text is not empty.
                    If Form_Glowna.ButtonX_ZnacznikiOpis.Checked = True Then
                        PrzygotujOpis(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolWysokaStrona, _columnCountFirst).Value), CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolReal, _columnCountFirst).Value), CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value))
                        If CurrentPageText <> "" Then
                            DodajOpis()
                        End If
                    End If
                    ' This is the "topmost" placement of the mock-up. It is added after all marks,
                    ' so it paints over them.
                    If Form_Glowna.RB_TrybOffsetowy.Value = True AndAlso (Form_Glowna.sb_RozmiarMakiety.Checked = True And Form_Glowna.sb_RozmiarMakiety.Enabled = True) AndAlso Form_Glowna.RB_MakietaNajwyzej.Value = True Then
                        RysujMakiete(CInt(Strings.Right(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value), 1)))
                    End If
                    If Form_Glowna.RB_TrybOffsetowy.Value = False AndAlso (Form_Glowna.SB_DodajMakieteCyfra.Value = True And Form_Glowna.SB_DodajMakieteCyfra.Enabled = True) AndAlso Form_Glowna.RB_MakietaCyfraNajwyzej.Value = True Then
                        RysujMakiete_cyfra(CInt(Strings.Right(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value), 1)))
                    End If
                    ' CInt needs the first character of the row name to be a digit.
                    RysujZnacznikiMarkiBocznej(CInt(Strings.Left(CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value), 1)))
                    RysujPasekPoziomy(ImpositionHelper.CurrentPage)
                    ' The page dimensions are captured before the trim box is built, because the
                    ' extended dimensions below are created from gDim's edge and body.
                    Dim gDim As ceTe.DynamicPDF.PageDimensions
                    gDim = ImpositionHelper.CurrentPage.Dimensions
                    SettingsFileWriter.CalculateBoundaryLimits()
                    ' The trim box is added only when the option is on. wyrownajTrimBox follows
                    ' the same odd and even choice as the positioning axes, and it stays 0 in
                    ' offset mode.
                    If Form_Glowna.SB_DodajTrimBox.Value = True Then
                        Dim wyrownajTrimBox As Single = 0
                        If Form_Glowna.RB_TrybOffsetowy.Value = False Then
                            If _currentIndex = 1 Then
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "W" Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "WAT" Then
                                    wyrownajTrimBox = CSng(Form_Glowna.DI_X_Nieparzysta.Value)
                                End If
                                If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "W\P" Then
                                    wyrownajTrimBox = CSng(Form_Glowna.DI_X_Parzysta.Value)
                                End If
                            End If
                            If _currentIndex = 2 Then
                                wyrownajTrimBox = CSng(Form_Glowna.DI_X_Parzysta.Value)
                            End If
                        Else
                            wyrownajTrimBox = 0
                        End If
                        Dim dim2 As New ceTe.DynamicPDF.ExtendedPageDimensions(gDim.Edge, gDim.Body)
                        ' Every edge is a millimetre inset converted to points: margin plus grip
                        ' offset plus the first or last step entry. StepsB needs entries up to
                        ' RowCount × 2 and StepsA up to ColumnCount × 2. For example, a 595.28 pt
                        ' sheet with 15 mm on each side gives 595.28 − 2 × 42.52 = 510.24 pt.
                        dim2.TrimBox.Width = CSng(gw_strony - ((My.MySettings.Default.MarginesLewy + ImpositionHelper.GripOffsetA + ImpositionHelper.StepsB(1)) * 2.8346456692913384) - ((My.MySettings.Default.MarginesPrawy + ImpositionHelper.GripOffsetA + ImpositionHelper.StepsB(SheetLayout.RowCount * 2)) * 2.8346456692913384))
                        dim2.TrimBox.Height = CSng(gh_strony - ((My.MySettings.Default.MarginesDolny + ImpositionHelper.GripOffsetB + ImpositionHelper.StepsA(SheetLayout.ColumnCount * 2)) * 2.8346456692913384) - ((My.MySettings.Default.MarginesGorny + ImpositionHelper.MarginTopA + ImpositionHelper.StepsA(1)) * 2.8346456692913384))
                        ' Top is set to the bottom inset and Bottom to the page height minus the
                        ' top inset, using the same sums as Height.
                        dim2.TrimBox.Top = CSng(((My.MySettings.Default.MarginesDolny + ImpositionHelper.GripOffsetB + ImpositionHelper.StepsA(SheetLayout.ColumnCount * 2)) * 2.8346456692913384))
                        dim2.TrimBox.Bottom = CSng(gh_strony - ((My.MySettings.Default.MarginesGorny + ImpositionHelper.MarginTopA + ImpositionHelper.StepsA(1)) * 2.8346456692913384))
                        dim2.TrimBox.Left = CSng(((My.MySettings.Default.MarginesPrawy + ImpositionHelper.GripOffsetA + ImpositionHelper.StepsB(1) + wyrownajTrimBox) * 2.8346456692913384))
                        ' wyrownajTrimBox shifts both edges by the axis offset. A 2 mm axis
                        ' offset therefore moves each edge 2 mm (about 5.67 pt).
                        dim2.TrimBox.Right = CSng(gw_strony - ((My.MySettings.Default.MarginesLewy + ImpositionHelper.GripOffsetA + ImpositionHelper.StepsB(SheetLayout.RowCount * 2) - wyrownajTrimBox) * 2.8346456692913384))
                        ' The bleed box extends 1 pt beyond the media box on every side, so its
                        ' width and height grow by 2 pt.
                        dim2.BleedBox.Width = dim2.MediaBox.Width + 2
                        dim2.BleedBox.Height = dim2.MediaBox.Height + 2
                        dim2.BleedBox.Left = dim2.MediaBox.Left - 1
                        dim2.BleedBox.Top = dim2.MediaBox.Top - 1
                        dim2.BleedBox.Right = dim2.MediaBox.Right + 1
                        dim2.BleedBox.Bottom = dim2.MediaBox.Bottom + 1
                        ImpositionHelper.CurrentPage.Dimensions = dim2
                    End If
                    ' The page is added and the metadata is set before Draw. Each empty text field
                    ' in Form_Opcje falls back to the output file name.
                    document.Pages.Add(ImpositionHelper.CurrentPage)
                    document.Producer = My.MySettings.Default.docProducer
                    document.Creator = My.MySettings.Default.docCreator
                    If Form_Opcje.TextBoxX_Autor.Text <> "" Then
                        document.Author = Form_Opcje.TextBoxX_Autor.Text
                    Else
                        document.Author = Path.GetFileName(ImpositionHelper.ProgressMessage)
                    End If
                    If Form_Opcje.TextBoxX_Tytul.Text <> "" Then
                        document.Title = Form_Opcje.TextBoxX_Tytul.Text
                    Else
                        document.Title = Path.GetFileName(ImpositionHelper.ProgressMessage)
                    End If
                    If Form_Opcje.TextBoxX_Temat.Text <> "" Then
                        document.Subject = Form_Opcje.TextBoxX_Temat.Text
                    Else
                        document.Subject = Path.GetFileName(ImpositionHelper.ProgressMessage)
                    End If
                    If Form_Opcje.TextBoxX_Keywords.Text <> "" Then
                        document.Keywords = Form_Opcje.TextBoxX_Keywords.Text
                    Else
                        document.Keywords = Path.GetFileName(ImpositionHelper.ProgressMessage)
                    End If
                    ' In perfector mode, the back side ("W\P" rows or pass 2) is written and then
                    ' rotated 180 degrees. The cache and preview then point to the
                    ' "_odwrocona_o_180.pdf" name.
                    If Form_Glowna.SB_Perfector.Value = True Then
                        If CStr(Form_Glowna.DataGridView_Skladka_M.Item(Skladka_kolNazwa, _columnCountFirst).Value) = "W\P" Or _currentIndex = 2 Then
                            Try
                                document.Draw(ImpositionHelper.ProgressMessage)
                            Catch exc As Exception
                                ' A write failure shows the dialog and returns, so remaining
                                ' passes and rows are skipped and CutColumnCount is not advanced.
                                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & " " & ImpositionHelper.ProgressMessage & ". " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_e & " " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & " " & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "0", "", "", "!"c)
                                Return
                            End Try
                            ' On this branch the preview JPG is made from the rotated file, after
                            ' the counter has been advanced. The other branches make it inside the
                            ' Try, from the file just written.
                            ImpositionHelper.CutColumnCount += 1
                            Obroc_strone_o_180_stopni(ImpositionHelper.ProgressMessage, gw_strony, gh_strony)
                            ImpositionHelper.ProgressMessage = Path.GetDirectoryName(ImpositionHelper.ProgressMessage) & gap_katalog & Path.GetFileNameWithoutExtension(ImpositionHelper.ProgressMessage) & "_odwrocona_o_180.pdf"
                            If SettingsFileWriter.IsLoaded = False And Form_Glowna.ChB_GenerujPrevJpg.Value Then
                                GenerujPreviewJPG(ImpositionHelper.ProgressMessage, gc_katalog)
                            End If
                            ' The cache slot equals the running file count, so the first file
                            ' written goes into slot 1.
                            ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
                        Else
                            Try
                                document.Draw(ImpositionHelper.ProgressMessage)
                                If SettingsFileWriter.IsLoaded = False And Form_Glowna.ChB_GenerujPrevJpg.Value Then
                                    GenerujPreviewJPG(ImpositionHelper.ProgressMessage, gc_katalog)
                                End If
                            Catch exc As Exception
                                SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & " " & ImpositionHelper.ProgressMessage & ". " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_e & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & " " & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "0", "", "", "!"c)
                                Return
                            End Try
                            ImpositionHelper.CutColumnCount += 1
                            ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
                        End If
                    Else
                        Try
                            document.Draw(ImpositionHelper.ProgressMessage)
                            If SettingsFileWriter.IsLoaded = False And Form_Glowna.ChB_GenerujPrevJpg.Value Then
                                GenerujPreviewJPG(ImpositionHelper.ProgressMessage, gc_katalog)
                            End If
                        Catch exc As Exception
                            SettingsFileWriter.ShowMessageDialog(Messages.txtNie_mozna_poprawnie_zapisac_pliku & " " & ImpositionHelper.ProgressMessage & ". " & Messages.txtNie_mozna_poprawnie_zapisac_pliku_e & Messages.txtNie_mozna_poprawnie_zapisac_pliku_d & " " & Messages.txtOstrzezenieWakat, Messages.txtKomunikat, "0", "", "", "!"c)
                            Return
                        End Try
                        ImpositionHelper.CutColumnCount += 1
                        ImpositionHelper.ButtonNameCache(ImpositionHelper.CutColumnCount) = ImpositionHelper.ProgressMessage
                    End If
                    ' On digital runs with size correction on, the correction is applied to the
                    ' path now in ProgressMessage, which is the rotated file on the perfector
                    ' back-side branch.
                    If Form_Glowna.SB_KorektaRozmiaru.Value = True And Form_Glowna.RB_TrybOffsetowy.Value = False Then
                        KorygujROzmiarWDrukuCyfrowym(ImpositionHelper.ProgressMessage)
                    End If
                Next
            End If
        Next
    End Sub

End Class
End Namespace
