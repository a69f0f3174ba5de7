' Places one source PDF page into one grid cell of an imposition sheet. The page is either added
' to ImpositionHelper.CurrentPage as a clipped, rotated ImportedPageArea or passed to
' NarysujSymulacjeI for a simulated view. Page sizes, rotations and margins come from the row of
' Form_Glowna.DGW_ListaPlikowI for the page, and spacing values come from form controls. The work
' goes through shared state: SettingsFileWriter's LineSpacing, CharSpacing and Margin fields;
' ImpositionHelper's SpacingG/SpacingH, Clip*Mm and per-edge spacing tables; and the form fields
' _originX and _originY. The steps run in a fixed order (rotated-file substitution, cell size,
' page orientation and number, per-side spacing, clip amounts, extra edge margins, anchored
' origin, import), and each step reads what the earlier ones wrote, so reordering them changes the
' placement.
Imports ceTe.DynamicPDF.Merger
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFRender4NET
Imports System.Management
Imports ceTe.DynamicPDF
Imports SettingsExport
Imports Imposition

Namespace Impozycjoner
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona is the 1-based page index into DGW_ListaPlikowI, so every grid read uses row Strona -
    ''' 1. Strona_arkusza selects the sheet side (0 or 1 in the tests below), wiersz and kolumna are
    ''' the 1-based cell position, and obrot is the requested rotation in degrees. Strona = 0 or an
    ''' empty plik_pdf means an empty cell: sizes are then taken from the net-size inputs, and only
    ''' NarysujSymulacjeI can still be reached, with Nothing.
    ''' </summary>
    Public Sub Umiesc_Strone_Na_arkuszu_I_Normal(ByVal wywolanie As String, ByVal Strona_arkusza As Int32, ByVal Strona As Integer, ByVal plik_pdf As String, ByVal wiersz As Integer, ByVal kolumna As Integer, ByVal obrot As Integer)
        ' All file-dependent preparation, rotated copies and geometry reads included, is skipped
        ' for an empty cell.
        If Strona <> 0 And plik_pdf <> "" Then
            'Jesli wysokay rozdzielcza i brak rotate w Adobe 8 to Rotate
            If wywolanie = Resources2.StringTable.LookupText(118998) Or wywolanie = Resources2.StringTable.LookupText(118980) Then
                ' Column 18 of the file list holds the page's rotation; a positive value replaces
                ' plik_pdf with the path returned by Wykonaj_plik_rotate_z_listy_plikow for this
                ' page.
                If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) > 0 Then
                    plik_pdf = Wykonaj_plik_rotate_z_listy_plikow(plik_pdf, Strona)
                    ' An empty path from the rotation helper ends the whole placement, so nothing
                    ' is drawn and no shared value below is updated for this cell.
                    If plik_pdf = "" Then Exit Sub
                End If
            End If

            'Jesli Preview w Adobe 8 to Rotate
            If wywolanie = Resources2.StringTable.LookupText(118316) Then
                ' In this call mode the rotated copy is used and the page's own rotation is also
                ' added to obrot.
                If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) > 0 Then
                    plik_pdf = Wykonaj_plik_rotate_z_listy_plikow(plik_pdf, Strona)
                    If plik_pdf = "" Then Exit Sub
                    ' Example: obrot 270 plus a stored rotation of 180 gives 450, which the next
                    ' line wraps once to 90.
                    obrot = obrot + CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value)
                    If obrot >= 360 Then obrot = obrot - 360
                End If
            End If

            'Jesli wysokoródzielcza w Adobe 8 to Rotate
            If wywolanie = Resources2.StringTable.LookupText(118286) Then
                ' For the call mode looked up with key 118286, the first page's geometry is read
                ' from ImpositionHelper.OutputFolderText. When that read fails, none of the
                ' spacing or margin fields below are set here.
                If SettingsFileWriter.TryReadPageGeometry(ImpositionHelper.OutputFolderText, 1, True) Then

                    ' A page that already carries a rotation is first written out as a rotated
                    ' file, and the geometry is read again from that file.
                    If SettingsFileWriter.PageRotation > 0 Then

                        Wykonaj_plik_rotate(ImpositionHelper.OutputFolderText, Strona)

                        ' The path is assembled from SettingsFileWriter.BasePath, a looked-up
                        ' text, the page index and a second looked-up text. Strona then becomes 1,
                        ' so in this mode the imported page number (NumerStronyPlikuPDF = Strona
                        ' further down) is the first page of that file.
                        plik_pdf = SettingsFileWriter.BasePath & Resources2.StringTable.LookupText(42516) & Strona & Resources2.StringTable.LookupText(119090)
                        Strona = 1

                        If SettingsFileWriter.TryReadPageGeometry(plik_pdf, 1, True) Then

                            ' Page footprint including spacing: rounded trim width plus left and
                            ' right spacing, and trim height plus top and bottom spacing. Example:
                            ' a trim width of 210.04 rounds to 210.0, and with spacings 3 and 3
                            ' LineSpacing becomes 216.
                            SettingsFileWriter.LineSpacing = Math.Round(ImpositionHelper.TrimWidthMm, 1) + Form_Glowna.SpacingInput.Value + Form_Glowna.NUD_Sp_i.Value
                            SettingsFileWriter.CharSpacing = Math.Round(ImpositionHelper.TrimHeightMm, 1) + Form_Glowna.NUD_Sg_i.Value + Form_Glowna.NUD_Sd_i.Value

                            ' The mark values read with the geometry are copied into the four
                            ' Margin fields; the clip calculation later subtracts the spacings
                            ' from these.
                            SettingsFileWriter.MarginLeft = ImpositionHelper.MarkLengthMm
                            SettingsFileWriter.MarginTop = ImpositionHelper.MarkOffsetMm
                            SettingsFileWriter.MarginBottom = ImpositionHelper.MarkWidthMm
                            SettingsFileWriter.MarginRight = ImpositionHelper.MarkThicknessMm


                            ' The four tests together cover every combination, so obrot always
                            ' ends up 0 or 90 here. It is 0 when the page footprint (LineSpacing
                            ' against CharSpacing) has the same orientation as the net size
                            ' (NUD_HNetto_i against NUD_VNetto_i), and 90 when they differ.
                            ' Example: 216 x 303 against a net 300 x 200 gives 90.
                            If SettingsFileWriter.LineSpacing <= SettingsFileWriter.CharSpacing And Form_Glowna.NUD_HNetto_i.Value <= Form_Glowna.NUD_VNetto_i.Value Then
                                obrot = 0
                            End If

                            If SettingsFileWriter.LineSpacing > SettingsFileWriter.CharSpacing And Form_Glowna.NUD_HNetto_i.Value > Form_Glowna.NUD_VNetto_i.Value Then
                                obrot = 0
                            End If

                            If SettingsFileWriter.LineSpacing <= SettingsFileWriter.CharSpacing And Form_Glowna.NUD_HNetto_i.Value > Form_Glowna.NUD_VNetto_i.Value Then
                                obrot = 90
                            End If

                            If SettingsFileWriter.LineSpacing > SettingsFileWriter.CharSpacing And Form_Glowna.NUD_HNetto_i.Value <= Form_Glowna.NUD_VNetto_i.Value Then
                                obrot = 90
                            End If

                        End If

                    Else
                        ' A page with no rotation gets the same spacing and margin values, but
                        ' obrot is left as passed in.
                        SettingsFileWriter.LineSpacing = Math.Round(ImpositionHelper.TrimWidthMm, 1) + Form_Glowna.SpacingInput.Value + Form_Glowna.NUD_Sp_i.Value
                        SettingsFileWriter.CharSpacing = Math.Round(ImpositionHelper.TrimHeightMm, 1) + Form_Glowna.NUD_Sg_i.Value + Form_Glowna.NUD_Sd_i.Value

                        SettingsFileWriter.MarginLeft = ImpositionHelper.MarkLengthMm
                        SettingsFileWriter.MarginTop = ImpositionHelper.MarkOffsetMm
                        SettingsFileWriter.MarginBottom = ImpositionHelper.MarkWidthMm
                        SettingsFileWriter.MarginRight = ImpositionHelper.MarkThicknessMm

                    End If
                End If
            End If
        End If


        'Przygotowanie stalych dla wyswietlania NOMALx
        Dim PrzesuniecieX As Single = 0
        Dim PrzesuniecieY As Single = 0
        ' ObrotStrony keeps the requested rotation before the reset below. All later orientation
        ' choices, clip cases and origin cases are keyed on it, not on obrot.
        Dim ObrotStrony As Int32 = obrot


        ' Outside single-cut mode obrot is forced to 0. It therefore stays 0 for the cell-size
        ' branch, for the final angle sum and for the Angle assignments.
        If ImpositionHelper.SingleCutMode = False Then
            obrot = 0
        End If

        ' Grip offset and top margin of the sheet, both in millimetres, shift every origin
        ' computed below.
        PrzesuniecieX = ImpositionHelper.GripOffsetA
        PrzesuniecieY = ImpositionHelper.MarginTopA


        'Tutaj te zmienne beda przechowywac wartosci jaka powinna miec strona formatu po rotacji (niezaleznie od skali)
        Dim SzerokoscKomorki As Single = 0
        Dim WysokoscKomorki As Single = 0

        ' The cell size for this column and row on this sheet side comes from ColumnStepX and
        ' RowStepY and is also stored in SpacingG and SpacingH, which the clip and cut-length
        ' steps compare against. The 90/270 branch makes the same calls. Any other angle sets
        ' neither, so the cell sizes stay 0 and SpacingG/SpacingH keep the values from an earlier
        ' call.
        If obrot = 0 Or obrot = 180 Then
            SzerokoscKomorki = SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza)
            ImpositionHelper.SpacingG = SzerokoscKomorki

            WysokoscKomorki = SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)
            ImpositionHelper.SpacingH = WysokoscKomorki
        End If


        If obrot = 90 Or obrot = 270 Then
            SzerokoscKomorki = SettingsFileWriter.ColumnStepX(kolumna, Strona_arkusza)
            ImpositionHelper.SpacingG = SzerokoscKomorki

            WysokoscKomorki = SettingsFileWriter.RowStepY(wiersz, Strona_arkusza)
            ImpositionHelper.SpacingH = WysokoscKomorki
        End If


        ' In single-cut mode the cell size is read back from SpacingG/SpacingH. These hold the
        ' values just stored when obrot was a right angle, and otherwise whatever an earlier call
        ' left there.
        If ImpositionHelper.SingleCutMode Then
            SzerokoscKomorki = ImpositionHelper.SpacingG
            WysokoscKomorki = ImpositionHelper.SpacingH
        End If

        Dim NumerStronyPlikuPDF As Int32 = 0
        Dim TematStrony As String = ""

        ' For a real page, its orientation label and its page number inside the PDF are determined
        ' here.
        If Strona <> 0 And plik_pdf <> "" Then

            If SettingsFileWriter.DetailLevel <> Resources2.StringTable.LookupText(118286) Then
                ' Grid columns 3 and 4 hold the page's width and height. Width not greater than
                ' height gives the label looked up with key 28476, otherwise the one with key
                ' 17202. The same two keys label OrientacjaNetto below, so the two labels can be
                ' compared.
                If Form_Glowna.DGW_ListaPlikowI.Item(3, Strona - 1).Value <= Form_Glowna.DGW_ListaPlikowI.Item(4, Strona - 1).Value Then
                    TematStrony = Resources2.StringTable.LookupText(28476)
                Else
                    TematStrony = Resources2.StringTable.LookupText(17202)
                End If

            Else

                ' In mode 118286 the orientation comes from the footprint computed above instead
                ' of the grid.
                If SettingsFileWriter.LineSpacing <= SettingsFileWriter.CharSpacing Then
                    TematStrony = Resources2.StringTable.LookupText(28476)
                Else
                    TematStrony = Resources2.StringTable.LookupText(17202)
                End If
            End If


            If SettingsFileWriter.DetailLevel <> Resources2.StringTable.LookupText(118286) Then
                ' Grid column 1 holds the page number inside the PDF, converted with Val; a
                ' non-numeric value gives 0.
                NumerStronyPlikuPDF = Val(Form_Glowna.DGW_ListaPlikowI.Item(1, Strona - 1).Value)
            Else
                NumerStronyPlikuPDF = Strona
            End If

        Else

            ' An empty cell is sized from the net dimensions plus the spacing inputs, with zero
            ' margins. Example: net 90 x 50 with spacings 2 and 2 on each axis gives 94 x 54. The
            ' taller-or-square case gets the key 28476 label.
            SettingsFileWriter.LineSpacing = Form_Glowna.NUD_HNetto_i.Value + Form_Glowna.SpacingInput.Value + Form_Glowna.NUD_Sp_i.Value
            SettingsFileWriter.CharSpacing = Form_Glowna.NUD_VNetto_i.Value + Form_Glowna.NUD_Sg_i.Value + Form_Glowna.NUD_Sd_i.Value

            SettingsFileWriter.MarginLeft = 0
            SettingsFileWriter.MarginTop = 0
            SettingsFileWriter.MarginBottom = 0
            SettingsFileWriter.MarginRight = 0

            If SettingsFileWriter.LineSpacing <= SettingsFileWriter.CharSpacing Then
                TematStrony = Resources2.StringTable.LookupText(28476)
            Else
                TematStrony = Resources2.StringTable.LookupText(17202)
            End If

            NumerStronyPlikuPDF = Strona
        End If


        Dim Sl1 As Single, Sp1 As Single, Sg1 As Single, Sd1 As Single
        Dim SlTab As Single, SpTab As Single, SgTab As Single, SdTab As Single

        ' Single-cut mode uses SpacingInput for all four sides. The member fields NUD_*_Value are
        ' not refreshed in that mode.
        If ImpositionHelper.SingleCutMode Then

            Sl1 = Form_Glowna.SpacingInput.Value
            Sp1 = Form_Glowna.SpacingInput.Value
            Sg1 = Form_Glowna.SpacingInput.Value
            Sd1 = Form_Glowna.SpacingInput.Value
        Else

            ' The form's four spacing inputs are copied into member fields so the symmetric-bleed
            ' rules below can swap left and right without touching the controls.
            NUD_Sl_i_Value = Form_Glowna.SpacingInput.Value
            NUD_Sp_i_Value = Form_Glowna.NUD_Sp_i.Value
            NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
            NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value


            ' Front side with symmetric bleed and the DwustronnyNiepelnyB option: columns from
            ' SheetCountB/2 + 1 onward get left and right spacing swapped. Example: SheetCountB 8
            ' gives 5, so columns 5 to 8 are swapped.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True And Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                If kolumna >= ImpositionHelper.SheetCountB / 2 + 1 Then
                    '5 6 7 8
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.SpacingInput.Value

                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value
                End If
            End If


            ' The same left/right swap, applied to rows from SheetCountA/2 + 1 onward when the
            ' DwustronnyNiepelnyC option is on.
            If Strona_arkusza = 0 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True And Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                If wiersz >= ImpositionHelper.SheetCountA / 2 + 1 Then

                    'W jednym rzedzie z wiersza 1 do Mid - pozostale poza dla wiersza 1 do Mid
                    NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                    NUD_Sp_i_Value = Form_Glowna.SpacingInput.Value

                    NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                    NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value

                End If
            End If


            ' On the back side with symmetric bleed every cell has left and right spacing swapped,
            ' whatever its position.
            If Strona_arkusza = 1 And Form_Glowna.ButtonX_SpadySymetryczne.Checked = True Then
                'rewers

                ' 1 2
                ' 4 3

                NUD_Sl_i_Value = Form_Glowna.NUD_Sp_i.Value
                NUD_Sp_i_Value = Form_Glowna.SpacingInput.Value

                NUD_Sg_i_Value = Form_Glowna.NUD_Sg_i.Value
                NUD_Sd_i_Value = Form_Glowna.NUD_Sd_i.Value


            End If


            ' The orientation of the net size, labelled with the same two looked-up texts as
            ' TematStrony so that the two can be compared directly.
            Dim OrientacjaNetto As String = ""
            If Form_Glowna.NUD_HNetto_i.Value <= Form_Glowna.NUD_VNetto_i.Value Then
                OrientacjaNetto = Resources2.StringTable.LookupText(28476)
            Else
                OrientacjaNetto = Resources2.StringTable.LookupText(17202)
            End If


            ' Sl1..Sd1 are the left, right, top and bottom spacing in the page's own frame, picked
            ' from the four inputs by ObrotStrony and by which rotation button is checked.
            ' SlTab..SdTab are the same values arranged for the sheet-frame tables. If neither
            ' button is checked, Sl1..Sd1 keep their default 0.
            If OrientacjaNetto = TematStrony Then

                If ObrotStrony = 0 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sg_i_Value
                        Sd1 = NUD_Sd_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sg_i_Value
                        Sd1 = NUD_Sd_i_Value
                    End If

                    SlTab = Sl1
                    SpTab = Sp1
                    SgTab = Sg1
                    SdTab = Sd1

                End If

                ' At 180 degrees left swaps with right and top with bottom for both buttons.
                If ObrotStrony = 180 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sp_i_Value
                        Sp1 = NUD_Sl_i_Value
                        Sg1 = NUD_Sd_i_Value
                        Sd1 = NUD_Sg_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sp_i_Value
                        Sp1 = NUD_Sl_i_Value
                        Sg1 = NUD_Sd_i_Value
                        Sd1 = NUD_Sg_i_Value
                    End If

                    SlTab = Sl1
                    SpTab = Sp1
                    SgTab = Sg1
                    SdTab = Sd1
                End If

                ' Example with inputs left 1, right 2, top 3, bottom 4 and Obrot_0 checked: Sl1=3,
                ' Sp1=4, Sg1=2, Sd1=1. The table mapping below turns these back into 1, 2, 3, 4.
                If ObrotStrony = 90 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sg_i_Value
                        Sp1 = NUD_Sd_i_Value
                        Sg1 = NUD_Sp_i_Value
                        Sd1 = NUD_Sl_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sg_i_Value
                        Sd1 = NUD_Sd_i_Value
                    End If

                    SlTab = Sd1
                    SpTab = Sg1
                    SgTab = Sl1
                    SdTab = Sp1
                End If

                ' At 270 degrees with Obrot_0 checked the sides are taken from bottom, top, left
                ' and right in that order. With Obrot_90 checked only top and bottom are
                ' exchanged.
                If ObrotStrony = 270 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sd_i_Value
                        Sp1 = NUD_Sg_i_Value
                        Sg1 = NUD_Sl_i_Value
                        Sd1 = NUD_Sp_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sd_i_Value
                        Sd1 = NUD_Sg_i_Value
                    End If

                    SlTab = Sd1
                    SpTab = Sg1
                    SgTab = Sp1
                    SdTab = Sl1

                End If

            End If


            ' When the net orientation differs from the page's, the two rotation buttons swap
            ' roles compared with the matching case. At 0 degrees, Obrot_90 now takes the rotated
            ' assignment.
            If OrientacjaNetto <> TematStrony Then

                If ObrotStrony = 0 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sg_i_Value
                        Sd1 = NUD_Sd_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sd_i_Value
                        Sp1 = NUD_Sg_i_Value
                        Sg1 = NUD_Sl_i_Value
                        Sd1 = NUD_Sp_i_Value
                    End If

                    SlTab = Sl1
                    SpTab = Sp1
                    SgTab = Sg1
                    SdTab = Sd1
                End If

                If ObrotStrony = 180 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sp_i_Value
                        Sp1 = NUD_Sl_i_Value
                        Sg1 = NUD_Sd_i_Value
                        Sd1 = NUD_Sg_i_Value
                    End If
                    ' At 180 degrees with Obrot_90 checked the sides come from top, bottom, right
                    ' and left respectively.
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sg_i_Value
                        Sp1 = NUD_Sd_i_Value
                        Sg1 = NUD_Sp_i_Value
                        Sd1 = NUD_Sl_i_Value
                    End If
                    SlTab = Sl1
                    SpTab = Sp1
                    SgTab = Sg1
                    SdTab = Sd1
                End If

                If ObrotStrony = 90 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sg_i_Value
                        Sp1 = NUD_Sd_i_Value
                        Sg1 = NUD_Sp_i_Value
                        Sd1 = NUD_Sl_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sg_i_Value
                        Sd1 = NUD_Sd_i_Value
                    End If
                    SlTab = Sd1
                    SpTab = Sg1
                    SgTab = Sl1
                    SdTab = Sp1
                End If

                If ObrotStrony = 270 Then
                    If Form_Glowna.ButtonX_Obrot_0.Checked = True Then
                        Sl1 = NUD_Sd_i_Value
                        Sp1 = NUD_Sg_i_Value
                        Sg1 = NUD_Sl_i_Value
                        Sd1 = NUD_Sp_i_Value
                    End If
                    If Form_Glowna.ButtonX_Obrot_90.Checked = True Then
                        Sl1 = NUD_Sl_i_Value
                        Sp1 = NUD_Sp_i_Value
                        Sg1 = NUD_Sd_i_Value
                        Sd1 = NUD_Sg_i_Value
                    End If

                    SlTab = Sd1
                    SpTab = Sg1
                    SgTab = Sp1
                    SdTab = Sl1

                End If

            End If


            'Aktualizacja Tablic
            If wiersz = 1 Then
                ' The edge tables keep sheet-frame spacing for border cells, two slots per column
                ' or row. Example: kolumna 3 writes slots 5 and 6. In ScaleStepsB/C the odd slot
                ' holds SlTab and the even slot SpTab.
                ImpositionHelper.ScaleStepsB(kolumna * 2 - 1) = SlTab
                ImpositionHelper.ScaleStepsB(kolumna * 2) = SpTab
            End If

            ' The last row is recognised through UsageColumns, used as it stands.
            If wiersz = ImpositionHelper.UsageColumns Then
                ImpositionHelper.ScaleStepsC(kolumna * 2 - 1) = SlTab
                ImpositionHelper.ScaleStepsC(kolumna * 2) = SpTab
            End If

            ' In ScaleStepsA/D the odd slot holds SgTab and the even slot SdTab, indexed by row.
            If kolumna = 1 Then
                ImpositionHelper.ScaleStepsA(wiersz * 2) = SdTab
                ImpositionHelper.ScaleStepsA(wiersz * 2 - 1) = SgTab
            End If

            ' The last column is recognised through UsageRows.
            If kolumna = ImpositionHelper.UsageRows Then
                ImpositionHelper.ScaleStepsD(wiersz * 2) = SdTab
                ImpositionHelper.ScaleStepsD(wiersz * 2 - 1) = SgTab
            End If

            ' Every cell records its four spacings in the two-dimensional tables, indexed the same
            ' way as the edge tables.
            ImpositionHelper.GridCellWidths(kolumna * 2 - 1, wiersz) = SlTab
            ImpositionHelper.GridCellWidths(kolumna * 2, wiersz) = SpTab

            ImpositionHelper.GridCellHeights(wiersz * 2, kolumna) = SdTab
            ImpositionHelper.GridCellHeights(wiersz * 2 - 1, kolumna) = SgTab

        End If

        'Aktualizacja zmiennych Simple
        If Strona <> 0 And plik_pdf <> "" Then
            ' Outside single-cut mode and mode 118286, the margins come from grid columns 12 to
            ' 15. The footprint becomes the grid size plus the page-frame spacings chosen above,
            ' replacing any earlier value. Example: width 210 with Sl1 3 and Sp1 3 gives
            ' LineSpacing 216.
            If ImpositionHelper.SingleCutMode = False And SettingsFileWriter.DetailLevel <> Resources2.StringTable.LookupText(118286) Then
                SettingsFileWriter.MarginLeft = Form_Glowna.DGW_ListaPlikowI.Item(12, Strona - 1).Value
                SettingsFileWriter.MarginTop = Form_Glowna.DGW_ListaPlikowI.Item(13, Strona - 1).Value
                SettingsFileWriter.MarginBottom = Form_Glowna.DGW_ListaPlikowI.Item(14, Strona - 1).Value
                SettingsFileWriter.MarginRight = Form_Glowna.DGW_ListaPlikowI.Item(15, Strona - 1).Value

                SettingsFileWriter.LineSpacing = Form_Glowna.DGW_ListaPlikowI.Item(3, Strona - 1).Value + Sl1 + Sp1
                SettingsFileWriter.CharSpacing = Form_Glowna.DGW_ListaPlikowI.Item(4, Strona - 1).Value + Sg1 + Sd1
            End If
        End If


        Dim descr As String = ""
        If ImpositionHelper.SingleCutMode = False Then
            ' The last two characters of the cell's label select the anchor used for the origin.
            ' In single-cut mode descr stays empty.
            descr = Strings.Right(ImpositionHelper.CellLabels(kolumna, wiersz, 0), 2)
        End If

        Dim ImposerLgDlugoscDoCiecia_A As Single = 0
        Dim ImposerLgDlugoscDoCiecia_B As Single = 0

        ' The clip starts from each page margin minus the spacing on that side. When the footprint
        ' exceeds the cell, half the excess is added on both sides so the overflow is trimmed
        ' evenly. Example: LineSpacing 220, SpacingG 216, MarginLeft 5, Sl1 3 gives ClipLeftMm = 5
        ' + 2 - 3 = 4.
        If ObrotStrony = 0 Then


            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Sl1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Sp1

            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Sg1
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Sd1

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Sl1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Sp1
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Sg1
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Sd1
            End If

            ' The same half excess (2 mm in the example) is kept as the cut length and is used
            ' later to shift the origin back by the trimmed amount.
            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImposerLgDlugoscDoCiecia_A = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2
            Else
                ImposerLgDlugoscDoCiecia_A = 0
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImposerLgDlugoscDoCiecia_B = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2
            Else
                ImposerLgDlugoscDoCiecia_B = 0
            End If

        End If

        ' At 180 degrees the clip pairs each margin with the opposite side's spacing.
        If ObrotStrony = 180 Then

            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Sp1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Sl1

            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Sd1
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Sg1

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Sp1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2 - Sl1
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Sd1
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2 - Sg1
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingG Then
                ImposerLgDlugoscDoCiecia_A = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingG) / 2
            Else
                ImposerLgDlugoscDoCiecia_A = 0
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingH Then
                ImposerLgDlugoscDoCiecia_B = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingH) / 2
            Else
                ImposerLgDlugoscDoCiecia_B = 0
            End If

        End If

        ' At 270 degrees the page lies across, so CharSpacing is compared with the cell width
        ' SpacingG and LineSpacing with the cell height SpacingH. The two cut lengths are derived
        ' from these crossed pairs.
        If ObrotStrony = 270 Then
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Sl1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Sp1
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Sd1
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Sg1

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Sd1
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Sg1
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Sl1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Sp1
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImposerLgDlugoscDoCiecia_B = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                ImposerLgDlugoscDoCiecia_B = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImposerLgDlugoscDoCiecia_A = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                ImposerLgDlugoscDoCiecia_A = 0
            End If
        End If

        ' 90 degrees uses the same crossed comparisons as 270, but pairs top and bottom spacing as
        ' at 0 degrees.
        If ObrotStrony = 90 Then
            ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft - Sl1
            ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop - Sp1
            ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom - Sg1
            ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight - Sd1

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImpositionHelper.ClipTopMm = SettingsFileWriter.MarginBottom + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Sg1
                ImpositionHelper.ClipBottomMm = SettingsFileWriter.MarginRight + (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2 - Sd1
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImpositionHelper.ClipLeftMm = SettingsFileWriter.MarginLeft + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Sl1
                ImpositionHelper.ClipRightMm = SettingsFileWriter.MarginTop + (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2 - Sp1
            End If

            If SettingsFileWriter.CharSpacing > ImpositionHelper.SpacingG Then
                ImposerLgDlugoscDoCiecia_B = (SettingsFileWriter.CharSpacing - ImpositionHelper.SpacingG) / 2
            Else
                ImposerLgDlugoscDoCiecia_B = 0
            End If

            If SettingsFileWriter.LineSpacing > ImpositionHelper.SpacingH Then
                ImposerLgDlugoscDoCiecia_A = (SettingsFileWriter.LineSpacing - ImpositionHelper.SpacingH) / 2
            Else
                ImposerLgDlugoscDoCiecia_A = 0
            End If
        End If

        ' A single subtraction is enough because the sums handled here stay below 720.
        If obrot >= 360 Then
            obrot = obrot - 360
        End If


        ' These hold whole millimetres. Decimal control values are converted on assignment with VB
        ' rounding to even, so a half value of 5 / 2 = 2.5 becomes 2, while 3.5 becomes 4.
        Dim RobMarginesLG As Int32 = 0
        Dim RobMarginesPG As Int32 = 0
        Dim RobMarginesLD As Int32 = 0
        Dim RobMarginesPD As Int32 = 0
        ' Checked_S_zew ends up True only if the extra spacing is above 0 and the outer-bleed switch is
        ' both on and enabled. Each line ANDs with the result of the one before.
        Dim Checked_S_zew As Boolean = True

        'Sprawdzam czy zaznaczyłem obsługę marginesow
        If Checked_S_zew And Znaczniki_Marginesy.nud_OdstepDodatkowy.Value > 0 Then Checked_S_zew = True Else Checked_S_zew = False
        If Checked_S_zew And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Value = True Then Checked_S_zew = True Else Checked_S_zew = False
        If Checked_S_zew And Znaczniki_Marginesy.sb_Spad_Zewnetrzne.Enabled = True Then Checked_S_zew = True Else Checked_S_zew = False


        ' Without the outer-bleed option all four extra margins stay 0, so the clip and origin
        ' formulas reduce to their plain forms.
        If Checked_S_zew = False Then

            RobMarginesLG = 0
            RobMarginesPG = 0
            RobMarginesLD = 0
            RobMarginesPD = 0

        Else

            Dim LiczbaWierszy As Int32 = 0
            Dim LiczbaKolumn As Int32 = 0

            ' The row count comes from UsageColumns and the column count from UsageRows, matching
            ' the edge tests used for the tables above.
            LiczbaWierszy = ImpositionHelper.UsageColumns
            LiczbaKolumn = ImpositionHelper.UsageRows

            If ObrotStrony = 0 Then

                ' At 0 degrees, a cell on a sheet edge gets the extra spacing on that edge only
                ' when the form's spacing for that side is zero.
                If wiersz = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If wiersz = LiczbaWierszy And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If kolumna = 1 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If kolumna = LiczbaKolumn And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value


                ' When IsTrial is set, the two columns beside the middle get half the vertical cut
                ' gap. The division is floating-point, so with 6 columns, columns 3 and 4 match.
                ' With 5 columns the test value is 3.5, which no column equals.
                If SettingsFileWriter.IsTrial Then
                    If kolumna = LiczbaKolumn / 2 + 1 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    If kolumna = LiczbaKolumn / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                End If

                ' When IsExpired is set, the two rows beside the middle get half the horizontal
                ' cut gap, with the same even-count behaviour.
                If SettingsFileWriter.IsExpired Then
                    If wiersz = LiczbaWierszy / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    If wiersz = LiczbaWierszy / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                End If

            End If

            ' At 180 degrees the edges are mirrored: the first row feeds the PG margin and the
            ' last row the LG margin, and likewise for columns.
            If ObrotStrony = 180 Then

                If wiersz = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If wiersz = LiczbaWierszy And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If kolumna = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If kolumna = LiczbaKolumn And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If SettingsFileWriter.IsTrial Then
                    If kolumna = LiczbaKolumn / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    If kolumna = LiczbaKolumn / 2 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = LiczbaWierszy / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    If wiersz = LiczbaWierszy / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                End If
            End If

            ' At 90 degrees rows drive the LD/PD margins and columns drive LG/PG, because the
            ' page's sides are turned relative to the sheet grid.
            If ObrotStrony = 90 Then

                If wiersz = 1 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If wiersz = LiczbaWierszy And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If kolumna = 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If kolumna = LiczbaKolumn And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If SettingsFileWriter.IsTrial Then
                    If kolumna = LiczbaKolumn / 2 + 1 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    If kolumna = LiczbaKolumn / 2 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = LiczbaWierszy / 2 + 1 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    If wiersz = LiczbaWierszy / 2 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                End If
            End If

            ' At 270 degrees the mapping is the 90-degree one with each edge mirrored.
            If ObrotStrony = 270 Then

                If wiersz = 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If wiersz = LiczbaWierszy And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If kolumna = 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value
                If kolumna = LiczbaKolumn And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Marginesy.nud_OdstepDodatkowy.Value

                If SettingsFileWriter.IsTrial Then
                    If kolumna = LiczbaKolumn / 2 + 1 And Form_Glowna.NUD_Sg_i.Value = 0 Then RobMarginesLG = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                    If kolumna = LiczbaKolumn / 2 And Form_Glowna.NUD_Sd_i.Value = 0 Then RobMarginesPG = Znaczniki_Wycinka.NUD_WycinkaPionowa.Value / 2
                End If

                If SettingsFileWriter.IsExpired Then
                    If wiersz = LiczbaWierszy / 2 + 1 And Form_Glowna.NUD_Sp_i.Value = 0 Then RobMarginesPD = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                    If wiersz = LiczbaWierszy / 2 And Form_Glowna.SpacingInput.Value = 0 Then RobMarginesLD = Znaczniki_Wycinka.nud_WycinkaPozioma.Value / 2
                End If

            End If

        End If

        Dim ObrotKoncowy As Int32 = 0

        ' Outside single-cut mode obrot was reset to 0 earlier, so the sum there equals
        ' ObrotStrony.
        If ImpositionHelper.SingleCutMode = False Then
            ObrotKoncowy = ObrotStrony + obrot
        Else
            ObrotKoncowy = ObrotStrony
        End If


        If ObrotKoncowy >= 360 Then ObrotKoncowy = ObrotKoncowy - 360


        ' The anchor decides where the page sits in its cell: CC centres it, LG pins it to the
        ' cell start on both axes, PG to the far x edge, LD to the far y edge and PD to both far
        ' edges. A descr matching none of these leaves _originX/_originY at their previous values.
        If ObrotKoncowy = 0 Then
            ' Example: ColumnStartX 10, no offsets, grip 5, cell 216, LineSpacing 220 and cut
            ' length 2 give 10 + 5 + (-2) + 2 = 15. The overflow is handled by clipping, not by
            ' moving the page.
            If descr = Messages.ResourceStringCC Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + (SzerokoscKomorki - SettingsFileWriter.LineSpacing) / 2 + ImposerLgDlugoscDoCiecia_A - RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + (WysokoscKomorki - SettingsFileWriter.CharSpacing) / 2 + ImposerLgDlugoscDoCiecia_B - RobMarginesLG
            If descr = Messages.ResourceStringLG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX - RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY - RobMarginesLG
            ' The cut length is added twice because the page is pushed to the far edge and the
            ' overflow is trimmed on both sides.
            If descr = Messages.ResourceStringPG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki - SettingsFileWriter.LineSpacing + ImposerLgDlugoscDoCiecia_A + ImposerLgDlugoscDoCiecia_A - RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY - RobMarginesLG
            If descr = Messages.ResourceStringLD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX - RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki - SettingsFileWriter.CharSpacing + ImposerLgDlugoscDoCiecia_B + ImposerLgDlugoscDoCiecia_B - RobMarginesLG
            If descr = Messages.ResourceStringPD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki - SettingsFileWriter.LineSpacing + ImposerLgDlugoscDoCiecia_A + ImposerLgDlugoscDoCiecia_A - RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki - SettingsFileWriter.CharSpacing + ImposerLgDlugoscDoCiecia_B + ImposerLgDlugoscDoCiecia_B - RobMarginesLG
        End If

        ' At 180 degrees the footprint is added to the origin, and the cut lengths and extra
        ' margins change sign compared with the 0-degree cases.
        If ObrotKoncowy = 180 Then
            If descr = Messages.ResourceStringCC Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.LineSpacing + (SzerokoscKomorki - SettingsFileWriter.LineSpacing) / 2 - ImposerLgDlugoscDoCiecia_A + RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.CharSpacing + (WysokoscKomorki - SettingsFileWriter.CharSpacing) / 2 - ImposerLgDlugoscDoCiecia_B + RobMarginesLG
            If descr = Messages.ResourceStringLG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.LineSpacing - ImposerLgDlugoscDoCiecia_A - ImposerLgDlugoscDoCiecia_A + RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.CharSpacing - ImposerLgDlugoscDoCiecia_B - ImposerLgDlugoscDoCiecia_B + RobMarginesLG
            If descr = Messages.ResourceStringPG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki + RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.CharSpacing - ImposerLgDlugoscDoCiecia_B - ImposerLgDlugoscDoCiecia_B + RobMarginesLG
            If descr = Messages.ResourceStringLD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.LineSpacing - ImposerLgDlugoscDoCiecia_A - ImposerLgDlugoscDoCiecia_A + RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki + RobMarginesLG
            If descr = Messages.ResourceStringPD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki + RobMarginesLD : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki + RobMarginesLG
        End If

        ' At 270 degrees x is computed with CharSpacing and y with LineSpacing, since the page's
        ' height runs along the sheet's x axis.
        If ObrotKoncowy = 270 Then
            If descr = Messages.ResourceStringCC Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + (SzerokoscKomorki - SettingsFileWriter.CharSpacing) / 2 + ImposerLgDlugoscDoCiecia_B - RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.LineSpacing + (WysokoscKomorki - SettingsFileWriter.LineSpacing) / 2 - ImposerLgDlugoscDoCiecia_A + RobMarginesLD
            If descr = Messages.ResourceStringLG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX - RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.LineSpacing - ImposerLgDlugoscDoCiecia_A - ImposerLgDlugoscDoCiecia_A + RobMarginesLD
            If descr = Messages.ResourceStringPG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki - SettingsFileWriter.CharSpacing + ImposerLgDlugoscDoCiecia_B + ImposerLgDlugoscDoCiecia_B - RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + SettingsFileWriter.LineSpacing - ImposerLgDlugoscDoCiecia_A - ImposerLgDlugoscDoCiecia_A + RobMarginesLD
            ' This case adds GripOffsetA directly, which equals PrzesuniecieX as assigned above.
            If descr = Messages.ResourceStringLD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + ImpositionHelper.GripOffsetA - RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki + RobMarginesLD
            If descr = Messages.ResourceStringPD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki - SettingsFileWriter.CharSpacing + ImposerLgDlugoscDoCiecia_B + ImposerLgDlugoscDoCiecia_B - RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki + RobMarginesLD
        End If

        ' At 90 degrees the crossed sizes are used as at 270, but CharSpacing is added on x
        ' instead of LineSpacing on y.
        If ObrotKoncowy = 90 Then
            If descr = Messages.ResourceStringCC Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.CharSpacing + (SzerokoscKomorki - SettingsFileWriter.CharSpacing) / 2 - ImposerLgDlugoscDoCiecia_B + RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + (WysokoscKomorki - SettingsFileWriter.LineSpacing) / 2 + ImposerLgDlugoscDoCiecia_A - RobMarginesLD
            If descr = Messages.ResourceStringLG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.CharSpacing - ImposerLgDlugoscDoCiecia_B - ImposerLgDlugoscDoCiecia_B + RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY - RobMarginesLD
            If descr = Messages.ResourceStringPG Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki + RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY - RobMarginesLD
            If descr = Messages.ResourceStringLD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SettingsFileWriter.CharSpacing - ImposerLgDlugoscDoCiecia_B - ImposerLgDlugoscDoCiecia_B + RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki - SettingsFileWriter.LineSpacing + ImposerLgDlugoscDoCiecia_A + ImposerLgDlugoscDoCiecia_A - RobMarginesLD
            If descr = Messages.ResourceStringPD Then _originX = SettingsFileWriter.ColumnStartX(kolumna, Strona_arkusza) + _offsetX + PrzesuniecieX + SzerokoscKomorki + RobMarginesLG : _originY = SettingsFileWriter.RowStartY(wiersz, Strona_arkusza) + _offsetY + PrzesuniecieY + WysokoscKomorki - SettingsFileWriter.LineSpacing + ImposerLgDlugoscDoCiecia_A + ImposerLgDlugoscDoCiecia_A - RobMarginesLD
        End If


        ' The user's sheet margins are added in millimetres, then everything is converted to
        ' points at 72/25.4 per mm. Example: 15 mm gives about 42.52 pt.
        _originX = (_originX + My.Settings.MarginesLewy) * (1 / 25.4 * 72)
        _originY = (_originY + My.Settings.MarginesGorny) * (1 / 25.4 * 72)

        Dim myImportedPage As ImportedPageArea = Nothing

        ' Outside mode 118286 a page is either really imported or only simulated; mode 118286 is
        ' handled in the final block.
        If SettingsFileWriter.DetailLevel <> Resources2.StringTable.LookupText(118286) Then


            ' A real import happens when settings are not loaded, when spot colours are used, or
            ' when the preview-true button is checked. Otherwise the simulation path below runs.
            If SettingsFileWriter.IsLoaded = False Or ImpositionHelper.UseSpotColors = True Or (SettingsFileWriter.IsLoaded = True And Form_Glowna.btn_PreviewTrueI.Checked = True) Then

                If Strona <> 0 And plik_pdf <> "" Then


                    ' A missing file silently leaves the cell empty: nothing is added and
                    ' CurrentPageText is not extended.
                    If IO.File.Exists(plik_pdf) Then


                        Try
                            ' A nonzero rotation in column 18 takes page 1 of plik_pdf, matching
                            ' the single rotated copy substituted at the top in the rotating call
                            ' modes. Otherwise the page number from the grid is used.
                            If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) = 0 Then myImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, NumerStronyPlikuPDF, _originX, _originY, 1)
                            If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) <> 0 Then myImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _originX, _originY, 1)


                            ' The clips are converted to points. The extra edge margins are
                            ' subtracted so the clip opens by the same amount the origin was moved
                            ' outward.
                            myImportedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - RobMarginesLD) * (1 / 25.4 * 72)
                            myImportedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - RobMarginesLG) * (1 / 25.4 * 72)
                            myImportedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - RobMarginesPD) * (1 / 25.4 * 72)
                            myImportedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - RobMarginesPG) * (1 / 25.4 * 72)

                            ' Single-cut mode rotates by ObrotStrony alone; otherwise obrot is
                            ' added, which is 0 in that mode.
                            If ImpositionHelper.SingleCutMode = False Then myImportedPage.Angle = obrot + ObrotStrony
                            If ImpositionHelper.SingleCutMode = True Then myImportedPage.Angle = ObrotStrony

                            If myImportedPage.Angle >= 360 Then myImportedPage.Angle = myImportedPage.Angle - 360

                            ' Once the element is added to the shared current page, the local
                            ' reference is dropped, and the page index is appended to the running
                            ' page text.
                            ImpositionHelper.CurrentPage.Elements.Add(myImportedPage)


                            myImportedPage = Nothing

                            CurrentPageText = CurrentPageText & Strona & Resources2.StringTable.LookupText(17046)

                        Catch ex As Exception
                            ' Any failure building or adding the page shows a dialog. A result of
                            ' 2 sets ShowPreview, selects the failing row in the list and closes
                            ' this form. Any other result just ends the method without placing the
                            ' page.
                            If SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & Resources2.StringTable.LookupText(10486) & Strona & Resources2.StringTable.LookupText(50726) & Messages.txtBlad_wyswietlania1 & Resources2.StringTable.LookupText(17058) & Messages.txtMozesz_pominac_strone, Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c) = 2 Then
                                ImpositionHelper.ShowPreview = True
                                Form_Glowna.DGW_ListaPlikowI.ClearSelection()
                                Form_Glowna.DGW_ListaPlikowI.Rows(Strona - 1).Selected = True
                                Me.Close()
                            End If

                        End Try

                    End If

                End If


            Else
                ' The simulation path builds the same clipped, rotated element but passes it to
                ' NarysujSymulacjeI instead of adding it to the page.
                If Strona <> 0 And plik_pdf <> "" And IO.File.Exists(plik_pdf) Then


                    If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) = 0 Then myImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, NumerStronyPlikuPDF, _originX, _originY, 1)
                    If CInt(Form_Glowna.DGW_ListaPlikowI.Item(18, Strona - 1).Value) <> 0 Then myImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, 1, _originX, _originY, 1)


                    myImportedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - RobMarginesLD) * (1 / 25.4 * 72)
                    myImportedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - RobMarginesLG) * (1 / 25.4 * 72)
                    myImportedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - RobMarginesPD) * (1 / 25.4 * 72)
                    myImportedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - RobMarginesPG) * (1 / 25.4 * 72)

                    If ImpositionHelper.SingleCutMode = False Then myImportedPage.Angle = obrot + ObrotStrony
                    If ImpositionHelper.SingleCutMode = True Then myImportedPage.Angle = ObrotStrony

                    If myImportedPage.Angle >= 360 Then myImportedPage.Angle = myImportedPage.Angle - 360

                    CurrentPageText = CurrentPageText & Strona & Resources2.StringTable.LookupText(17046)

                    ' The angle, already wrapped below 360, is passed on as an integer together
                    ' with the cell and the sheet side.
                    NarysujSymulacjeI(myImportedPage, wiersz, kolumna, CInt(myImportedPage.Angle), Strona_arkusza)
                Else
                    ' An empty cell or missing file is still simulated, with Nothing and the
                    ' unwrapped angle sum.
                    NarysujSymulacjeI(Nothing, wiersz, kolumna, obrot + ObrotStrony, Strona_arkusza)
                End If

                myImportedPage = Nothing

            End If


        End If

        ' In mode 118286 every real page is imported, regardless of the loaded and preview
        ' settings. A missing or unreadable file surfaces through the Catch.
        If SettingsFileWriter.DetailLevel = Resources2.StringTable.LookupText(118286) And Strona <> 0 And plik_pdf <> "" Then

            Try
                ' Here NumerStronyPlikuPDF equals Strona, which is 1 when a rotated copy was
                ' written at the top.
                myImportedPage = New ceTe.DynamicPDF.Merger.ImportedPageArea(plik_pdf, NumerStronyPlikuPDF, _originX, _originY, 1)

                myImportedPage.Contents.ClipLeft = (ImpositionHelper.ClipLeftMm - RobMarginesLD) * (1 / 25.4 * 72)
                myImportedPage.Contents.ClipTop = (ImpositionHelper.ClipTopMm - RobMarginesLG) * (1 / 25.4 * 72)
                myImportedPage.Contents.ClipRight = (ImpositionHelper.ClipRightMm - RobMarginesPD) * (1 / 25.4 * 72)
                myImportedPage.Contents.ClipBottom = (ImpositionHelper.ClipBottomMm - RobMarginesPG) * (1 / 25.4 * 72)

                If ImpositionHelper.SingleCutMode = False Then myImportedPage.Angle = obrot + ObrotStrony
                If ImpositionHelper.SingleCutMode = True Then myImportedPage.Angle = ObrotStrony

                If myImportedPage.Angle >= 360 Then myImportedPage.Angle = myImportedPage.Angle - 360

                ImpositionHelper.CurrentPage.Elements.Add(myImportedPage)
                myImportedPage = Nothing

                CurrentPageText = CurrentPageText & Strona & Resources2.StringTable.LookupText(17046)
            Catch ex As Exception
                ' The same dialog as above, but a result of 2 only sets ShowPreview and closes the
                ' form, without selecting a row.
                If SettingsFileWriter.ShowMessageDialog(Messages.txtWiersz & Resources2.StringTable.LookupText(10486) & Strona & Resources2.StringTable.LookupText(50726) & Messages.txtBlad_wyswietlania1 & Resources2.StringTable.LookupText(17058) & Messages.txtMozesz_pominac_strone, Messages.txtKomunikat, Messages.txtPomin_strone, Messages.txtPrzerwij, "", "!"c) = 2 Then
                    ImpositionHelper.ShowPreview = True
                    Me.Close()
                End If
            End Try
        End If


    End Sub


End Class
End Namespace
